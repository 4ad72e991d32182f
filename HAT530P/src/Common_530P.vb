''' <summary>
''' HAT530P 通用函数；ReadWriteData 也是 ATS 模块（HAT553、HAT553V）共用的 Modbus 读写。
''' </summary>
Public Module Common_530P

    ''' <summary>
    ''' 接收数据超时定时器（每次启动只触发一次，置 Tmr_Rxd_Flag）
    ''' </summary>
    Public WithEvents Tmr_Rxd As New System.Timers.Timer With {.AutoReset = False}

    Private Sub Tmr_Rxd_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Tmr_Rxd.Elapsed
        Tmr_Rxd_Flag = True
    End Sub

    ''' <summary>按当前语言取提示文字</summary>
    Public Function Info(ByVal inftxt As ParaSet_530P.info_Text) As String
        Return SharedFun.GetLanString(inftxt, info_Text_C, info_Text_TW, info_Text_E)
    End Function

    ''' <summary>
    ''' 通讯读写函数（Modbus RTU，串口 COM 或 USB_HID）。
    ''' FunNum 3 读 DataLeng 个寄存器到 InData（超过一帧时分帧读取再拼接，InData 正好 DataLeng 个字）；
    ''' FunNum 5/6 写一个线圈/寄存器，DataLeng 为写入值。ByteNum 不为 0 时为期望应答的总字节数。
    ''' BarStart/BarEnd 为进度条范围（BarStart = -1 不显示）。USB 时地址字节用滚动的 YzCode。
    ''' </summary>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, _
            ByVal StartAddr As UShort, ByVal DataLeng As UShort, _
            Optional ByVal ByteNum As UShort = 0, _
            Optional ByVal BarStart As Integer = -1, _
            Optional ByVal BarEnd As Integer = 100) As Boolean
        ' Starting False means an exception before any valid reply makes the call return False.
        Dim CallOK As Boolean = False
        ' A write is a single exchange. A read of DataLeng words may take several frames.
        Dim Total As Integer = IIf(FunNum = 3, DataLeng, 1)
        Dim Offset As Integer = 0
        Dim Buf() As Byte
        ' Words collects the words of every frame at their final positions. It is published to
        ' InData only at the end.
        Dim Words() As UShort = New UShort(Math.Max(Total, 1) - 1) {}

        ' Com_Hold stays set for the whole exchange. The Catch does not rethrow, so the reset at
        ' the end also runs after an exception.
        Com_Hold = True
        Try
            Do
                '一次读取最大的数据量：USB 93 个，串口 120 个
                Dim OnceLeng As Integer = Math.Min(Total - Offset, IIf(USB_Com, 93, 120))
                Dim Value As UShort = IIf(FunNum = 3, OnceLeng, DataLeng)
                Dim ReplyLen As Integer = IIf(ByteNum <> 0, ByteNum, IIf(FunNum = 3, OnceLeng * 2 + 5, 8))
                CallOK = False
                ' Each frame gets three attempts. Com_Err ends the whole transfer at once, with
                ' CallOK False.
                For Retry As Integer = 1 To 3
                    If Com_Err Then Exit Do
                    If USB_Com Then
                        ' YzCode runs 1 to 255 and wraps (255 goes to 0, then 1), so each USB
                        ' frame carries a new address byte.
                        If YzCode = 255 Then YzCode = 0
                        YzCode += 1
                        Addr = YzCode
                    End If
                    ' The start register moves on with Offset. In the 200-word example from 1000,
                    ' the second frame starts at 1120.
                    Dim Frame() As Byte = {Addr, FunNum, (StartAddr + Offset) >> 8, (StartAddr + Offset) And &HFF, Value >> 8, Value And &HFF, 0, 0}
                    ' Calc_CRC accumulates into the shared CRCH/CRCL, so both must be reset before
                    ' each frame. The low byte goes first in the frame.
                    CRCH = &HFF
                    CRCL = &HFF
                    For k As Integer = 0 To 5
                        Calc_CRC(Frame(k))
                    Next
                    Frame(6) = CRCL
                    Frame(7) = CRCH

                    ' A fresh buffer per attempt keeps bytes from a failed try from being checked
                    ' again.
                    Buf = New Byte(ReplyLen - 1) {}
                    Dim Received As Boolean = False
                    Tmr_Rxd_Flag = False
                    Tmr_Rxd.Interval = 2000
                    If USB_Com Then
                        ' A failed report write counts as one used attempt.
                        If USB_HID.WriteReport(Frame) = 0 Then Continue For
                        Tmr_Rxd.Enabled = True
                        ' DoEvents keeps the UI responsive while polling until a report arrives or
                        ' the 2 s flag is set.
                        Do Until Tmr_Rxd_Flag
                            If USB_HID.ReadReport(Buf) Then
                                Received = True
                                Exit Do
                            End If
                            Application.DoEvents()
                        Loop
                    Else
                        COM.WriteTimeout = 1000
                        COM.ReadTimeout = 2000
                        ' Leftover bytes from an earlier reply would otherwise count toward
                        ' ReplyLen.
                        COM.DiscardOutBuffer()
                        COM.DiscardInBuffer()
                        COM.Write(Frame, 0, 8)
                        Tmr_Rxd.Enabled = True
                        ' A reply shorter than ReplyLen within 2 s counts as a failed attempt.
                        Do While COM.BytesToRead < ReplyLen And Not Tmr_Rxd_Flag
                            Application.DoEvents()
                        Loop
                        If COM.BytesToRead >= ReplyLen Then
                            COM.Read(Buf, 0, ReplyLen)
                            Received = True
                        End If
                    End If
                    Tmr_Rxd.Enabled = False
                    ' A reply whose function byte differs, such as a Modbus exception reply with
                    ' the high bit set, is retried.
                    If Not Received OrElse Buf(1) <> FunNum Then Continue For

                    '校验 CRC（低字节在前）
                    CRCH = &HFF
                    CRCL = &HFF
                    ' The CRC covers everything except the last two bytes, which hold it low byte
                    ' first.
                    For k As Integer = 0 To ReplyLen - 3
                        Calc_CRC(Buf(k))
                    Next
                    If Buf(ReplyLen - 2) <> CRCL Or Buf(ReplyLen - 1) <> CRCH Then Continue For

                    If FunNum = 3 Then
                        '高字节在前
                        For k As Integer = 0 To (ReplyLen - 5) \ 2 - 1
                            If Offset + k < Total Then Words(Offset + k) = (CUShort(Buf(3 + 2 * k)) << 8) Or Buf(4 + 2 * k)
                        Next
                    End If
                    CallOK = True
                    Exit For
                Next
                ' If any frame fails all three attempts, the whole call fails. Later frames are
                ' not sent.
                If Not CallOK Then Exit Do

                Offset += OnceLeng
                If BarStart <> -1 Then
                    ' For example, with the bar from 0 to 100 after 120 of 200 words, it shows 60.
                    ProgressBarShow(BarStart + (BarEnd - BarStart) * Offset \ Total)
                End If
            Loop While Offset < Total
        Catch ex As Exception
            debugPrint("ReadWriteData " & ex.Message)
            CallOK = False
        End Try

        ' InData is replaced only after a complete read. A failed call leaves the previous InData
        ' in place, so callers must check the result.
        If CallOK And FunNum = 3 Then
            InData = Words
        End If
        ' Every call updates ComData_Err. Frm_Monitor greys its rows from it.
        ComData_Err = Not CallOK
        Com_Hold = False
        Return CallOK
    End Function

End Module
