''' <summary>
''' Modbus-TCP 客户端：发送一帧请求（MBAP 头 + 功能码 + 起始地址 + 数量/数值），
''' 连接上的一个后台读者接收应答，应答属于最新的请求时 ReadSuccess = True，ReadData 只含数据字节（无头、无校验）。
''' </summary>
Public Class ModbusTcpClient
    ''' <summary>
    ''' ReadOnly and never recreated, so after DisConnect this object stays disconnected; a new
    ''' ModbusTcpClient is needed to reconnect.
    ''' </summary>
    Private ReadOnly client As New TcpClient
    Private stream As NetworkStream
    Private transaction As UShort
    Private expectedFun As Byte

    Public ReadSuccess As Boolean
    Public ReadData() As Byte

    Public Sub New(ByVal host As String, ByVal port As Integer)
        Try
            ' Waits at most 2 seconds; on timeout stream stays Nothing, so Connected is False and
            ' WriteAsyncData sends nothing.
            If client.ConnectAsync(host, port).Wait(2000) Then
                stream = client.GetStream()
                ' The reader keeps its own reference, so DisConnect clearing the field does not
                ' touch it; it ends when the closed stream fails.
                Dim s As NetworkStream = stream
                Task.Run(Sub() Receive(s))
            End If
        Catch ex As Exception
            Common.debugPrint("ModbusTcpClient " & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property Connected As Boolean
        Get
            Return stream IsNot Nothing AndAlso client.Connected
        End Get
    End Property

    Public Sub DisConnect()
        client.Close()
        stream = Nothing
    End Sub

    ''' <summary>发送请求；功能码 5/6 时 count 为写入的数值</summary>
    Public Sub WriteAsyncData(ByVal start As UShort, ByVal count As UShort, ByVal fun As Byte, ByVal unit As Byte)
        ' Cleared before any check, so a caller polling ReadSuccess sees False for a request that
        ' was never sent.
        ReadSuccess = False
        If Not Connected Then Return
        ' Wraps from 65535 to 0; only replies carrying this number are accepted.
        transaction = CUShort((transaction + 1) And &HFFFF)
        expectedFun = fun
        ' The length field is always 6: unit, function code and four bytes; e.g. transaction 5,
        ' unit 1, function 3, start 100, count 2 gives 00 05 00 00 00 06 01 03 00 64 00 02.
        Dim frame() As Byte = {CByte(transaction >> 8), CByte(transaction And &HFF), 0, 0, 0, 6, unit, fun,
                               CByte(start >> 8), CByte(start And &HFF), CByte(count >> 8), CByte(count And &HFF)}
        Try
            stream.Write(frame, 0, frame.Length)
        Catch ex As Exception
            DisConnect()
        End Try
    End Sub

    ''' <summary>读到连接关闭为止；超时请求迟到的应答（事务号不是最新的）丢掉</summary>
    Private Sub Receive(ByVal s As NetworkStream)
        Try
            Do
                Dim head() As Byte = ReadExactly(s, 7)
                ' The MBAP length counts the unit byte already read as head(6), hence the minus 1.
                Dim pdu() As Byte = ReadExactly(s, (CInt(head(4)) << 8 Or head(5)) - 1)
                ' An exception reply carries function code Or &H80, so it is dropped here too and
                ' ReadSuccess stays False.
                If ((CInt(head(0)) << 8) Or head(1)) <> transaction OrElse pdu(0) <> expectedFun Then Continue Do
                Select Case pdu(0)
                    Case 1, 2, 3, 4, 11
                        ' pdu(1) is the byte count; e.g. 03 04 12 34 56 78 gives ReadData 12 34 56
                        ' 78.
                        ReadData = pdu.Skip(2).Take(pdu(1)).ToArray()
                    Case Else
                        ' Other replies echo address and value; bytes 3 and 4 are the value, e.g.
                        ' 06 00 64 12 34 gives 12 34.
                        ReadData = pdu.Skip(3).Take(2).ToArray()
                End Select
                ' ReadData is set first, so a poller that sees True finds the matching data.
                ReadSuccess = True
            Loop
        Catch ex As Exception
            Common.debugPrint("ModbusTcpClient " & ex.Message)
        End Try
    End Sub

    Private Shared Function ReadExactly(ByVal s As NetworkStream, ByVal n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = s.Read(buf, got, n - got)
            ' A closed connection throws, which ends Receive through its Catch.
            If r = 0 Then Throw New IO.EndOfStreamException()
            got += r
        End While
        Return buf
    End Function
End Class
