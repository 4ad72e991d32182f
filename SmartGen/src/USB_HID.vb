''' <summary>
''' USB-HID 通讯：每个 Modbus 帧作为一个报告写入 HID 设备（hidraw 方式的设备路径），
''' 应答整帧作为报告读回。设备路径由主程序的设置给出（DevicePath）。
''' </summary>
Public Class USB_HID
    ''' <summary>
    ''' Read by Open on every WriteReport, so a new value takes effect with the next report.
    ''' </summary>
    Public Shared DevicePath As String = "/dev/hidraw0"

    Private Shared device As FileStream
    Private Shared ReadOnly received As New List(Of Byte)
    ''' <summary>
    ''' The next read starts only after these bytes are copied into received, so one buffer serves
    ''' every read.
    ''' </summary>
    Private Shared ReadOnly readBuf(255) As Byte

    Private Shared Function Open() As Boolean
        Try
            ' 设备路径换了（设置、测试）就换用新的设备
            If device IsNot Nothing AndAlso device.Name = Path.GetFullPath(DevicePath) Then Return True
            Close()
            ' Opened for asynchronous use; one read is kept pending at all times and ReadDone
            ' collects the bytes.
            device = New FileStream(DevicePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1, True)
            device.BeginRead(readBuf, 0, readBuf.Length, AddressOf ReadDone, device)
            Return True
        Catch ex As Exception
            Common.debugPrint("USB_HID " & ex.Message)
            Close()
            Return False
        End Try
    End Function

    Private Shared Sub Close()
        If device IsNot Nothing Then device.Dispose()
        device = Nothing
    End Sub

    Private Shared Sub ReadDone(ByVal ar As IAsyncResult)
        Dim fs As FileStream = CType(ar.AsyncState, FileStream)
        Try
            Dim n As Integer = fs.EndRead(ar)
            If n = 0 Then Throw New EndOfStreamException()    '设备已拔出
            SyncLock received
                For i As Integer = 0 To n - 1
                    received.Add(readBuf(i))
                Next
            End SyncLock
            fs.BeginRead(readBuf, 0, readBuf.Length, AddressOf ReadDone, fs)
        Catch ex As Exception
            ' A failed read from a device already replaced by Open does not close the new one.
            If fs Is device Then Close()
        End Try
    End Sub

    ''' <summary>发送一个报告，返回写出的字节数，0 = 失败</summary>
    Public Shared Function WriteReport(ByVal report() As Byte) As Integer
        If Not Open() Then Return 0
        Try
            SyncLock received
                ' Leftover bytes of an earlier answer are dropped so they are not taken as the
                ' reply to this report.
                received.Clear()
            End SyncLock
            device.Write(report, 0, report.Length)
            device.Flush()
            Return report.Length
        Catch ex As Exception
            Close()
            Return 0
        End Try
    End Function

    ''' <summary>应答已完整到达时复制到 report 并返回 True；异常应答（功能码 | &amp;H80）5 个字节即完整</summary>
    Public Shared Function ReadReport(ByVal report() As Byte) As Boolean
        SyncLock received
            ' received(1) is the function code; with its high bit set, 5 bytes (address, function,
            ' exception code, CRC) are complete, otherwise it waits for report.Length bytes; e.g.
            ' an 8-byte report and 01 83 02 C0 F1 returns True after 5 bytes and leaves the rest
            ' of report as it was.
            Dim n As Integer = If(received.Count >= 5 AndAlso (received(1) And &H80) <> 0, 5, report.Length)
            If received.Count < n Then Return False
            received.CopyTo(0, report, 0, Math.Min(n, report.Length))
            ' Bytes beyond this reply stay for the next call.
            received.RemoveRange(0, n)
        End SyncLock
        Return True
    End Function
End Class
