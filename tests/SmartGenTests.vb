''' <summary>
''' Checks shared library behaviour against fixed inputs: the Modbus CRC accumulated byte by byte,
''' language-indexed string lookup, password-to-level lookup, and ModbusTcpClient pairing a late
''' reply with the right request. Most tests write process-wide fields on Common, so they rely on
''' parallel tests being disabled for the assembly. The TCP test runs a one-connection loopback
''' server on a background task that stays silent for the first request and answers the second.
''' </summary>
Public Class SmartGenTests

    <Fact>
    Public Sub CrcMatchesKnownModbusFrame()
        ' 01 03 00 00 00 0A 的校验为 C5 CD
        Common.CRCH = &HFF : Common.CRCL = &HFF
        ' Calc_CRC folds each byte into the shared CRCH/CRCL pair, so the FF FF seed above must be
        ' set before the first byte.
        For Each b As Byte In New Byte() {1, 3, 0, 0, 0, 10}
            Common.Calc_CRC(b)
        Next
        ' CRCL is the byte sent first on the wire, hence C5 before CD.
        Assert.Equal(&HC5, CInt(Common.CRCL))
        Assert.Equal(&HCD, CInt(Common.CRCH))
    End Sub

    <Fact>
    Public Sub GetLanStringPicksTableByLanguageAndDefaultsOutOfRange()
        ' Each table has one entry, so index 0 is the only valid one and 1 and -1 exercise the
        ' out-of-range path.
        Dim c() As String = {"开"}, tw() As String = {"開"}, e() As String = {"On"}
        Try
            Common.Language = Common._Language.Chinese
            Assert.Equal("开", SharedFun.GetLanString(0, c, tw, e))
            Common.Language = Common._Language.zh_TW
            Assert.Equal("開", SharedFun.GetLanString(0, c, tw, e))
            Common.Language = Common._Language.English
            Assert.Equal("On", SharedFun.GetLanString(0, c, tw, e))
            ' Out of range with no default argument gives an empty string; with a fifth argument,
            ' that value is returned instead.
            Assert.Equal("", SharedFun.GetLanString(1, c, tw, e))
            Assert.Equal("?", SharedFun.GetLanString(-1, c, tw, e, "?"))
        Finally
            ' Language is shared state; restoring Chinese keeps later tests on the same setting
            ' even when an assertion fails.
            Common.Language = Common._Language.Chinese
        End Try
    End Sub

    <Fact>
    Public Sub PasswordGivesItsLevel()
        Common.OperatePW(0, 0) = "111" : Common.OperatePW(0, 1) = "222" : Common.OperatePW(1, 0) = "333"
        ' Per these assertions, OperatePW(1,0) maps to level 1, (0,0) to 2, (0,1) to 3, and an
        ' unknown password to 0.
        Assert.Equal(1, CInt(InPW.PowerOf("333")))
        Assert.Equal(2, CInt(InPW.PowerOf("111")))
        Assert.Equal(3, CInt(InPW.PowerOf("222")))
        Assert.Equal(0, CInt(InPW.PowerOf("999")))
    End Sub

    <Fact>
    Public Sub TcpClientTakesTheReplyToTheRequestAfterOneThatTimedOut()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        ' Shared with the server task; the second read overwrites the first, so after the wait it
        ' holds the request that got the answer.
        Dim request(11) As Byte
        Dim server = Task.Run(Sub()
                                  Using peer As TcpClient = listener.AcceptTcpClient()
                                      Dim s = peer.GetStream()
                                      For n As Integer = 1 To 2                  '第一个请求不应答
                                          Dim got As Integer = 0
                                          While got < 12
                                              got += s.Read(request, got, 12 - got)
                                          End While
                                      Next
                                      ' 应答：2 个寄存器 0x0102, 0x0304
                                      Dim answer() As Byte = {request(0), request(1), 0, 0, 0, 7, request(6), 3, 4, 1, 2, 3, 4}
                                      ' Echoing bytes 0-1 and 6 makes the transaction id and unit
                                      ' match only the second request; length 7 counts unit,
                                      ' function, byte count and four data bytes.
                                      s.Write(answer, 0, answer.Length)
                                      ' Keeps the connection open long enough for the client to
                                      ' read the reply before disposal closes it.
                                      Threading.Thread.Sleep(200)
                                  End Using
                              End Sub)
        Dim client As New ModbusTcpClient("127.0.0.1", port)
        Assert.True(client.Connected)
        ' The arguments 1000, 2, 3, 5 appear in the captured frame as address 03E8, count 2,
        ' function 3, unit 5.
        client.WriteAsyncData(1000, 2, 3, 5)
        ' Gives the unanswered first request time to lapse before the second is sent.
        Threading.Thread.Sleep(300)
        client.WriteAsyncData(1000, 2, 3, 5)
        Dim until As Date = Now.AddSeconds(5)
        While Not client.ReadSuccess AndAlso Now < until
            Threading.Thread.Sleep(10)
        End While
        server.Wait()
        listener.Stop()
        Assert.Equal(New Byte() {0, 0, 0, 6, 5, 3, &H3, &HE8, 0, 2}, request.Skip(2).ToArray())
        Assert.True(client.ReadSuccess)
        Assert.Equal(New Byte() {1, 2, 3, 4}, client.ReadData)
    End Sub
End Class
