' Carries Modbus-RTU-style request/response exchanges with the controller over USB HID, a serial
' port or a TCP client, and builds the controller reads, writes and decoding on top of them.
' ReadWriteData and ReadWrite_09_10 build and CRC-check frames, split long transfers into chunks
' and retry. They coordinate through shared module-level state: Com_Hold marks the link busy,
' Tmr_Rxd raises Tmr_Rxd_Flag to end each wait, and results land in InData or RealTimeByteData,
' with ComData_Err recording failure. The event-log readers first fetch a two-register header
' (count and newest index), then the record block, decode InData into EventRecord or
' MoreEventRecord, and reorder the array around the newest index. Picture writing drives
' ReadWrite_09_10 through a fixed start, data and finish sequence, while the other helpers pick
' text by Language and format durations.
Imports SmartGen.Communication
Imports SmartGen.Common
Imports SmartGen.SharedFun

Module Common_6100N
    '6100N通用函数
    ''' <summary>
    ''' 通讯读写函数
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="FunNum"></param>
    ''' <param name="StartAddr"></param>
    ''' <param name="DataLeng"></param>
    ''' <param name="ByteNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, _
            ByVal StartAddr As UShort, ByVal DataLeng As UShort, _
            Optional ByVal ByteNum As UShort = 0, _
            Optional ByVal BarValue As Integer = -1) As Boolean
        '*******************************************************************************
        'ByteNum串口数据的字节数，系统内部根据设定的数据长度确定
        '*******************************************************************************
        Dim InBuf(7) As Byte
        ' Read_Data_Num is the payload byte count of the expected reply, the frame length minus
        ' header and CRC; it sizes InData and bounds the copy loops that decode the reply.
        Dim Read_Data_Num As UShort = 0
        Dim OnceLeng As UShort  '每次单独操作的字节数
        Dim CallOK As Boolean
        Dim TmpC As UShort
        ' Number of registers already transferred by earlier chunks; it is added to the register
        ' address sent and to the InData index, so consecutive chunks fill InData end to end.
        Dim StartAddr_offset As UShort = 0

        ' One retry budget covers the whole call, not each chunk: four failed exchanges in total,
        ' counted across all chunks, end the call as failed.
        Dim RetryNum As Short = 4
        ' Header bytes in the reply before the payload: 3 for address, function and byte count; 4
        ' for the echoed address and register of function 5 and 6 replies.
        Dim otherNum As Byte = 3

        Dim OneDataLeng As UShort

        ' Any runtime error, such as a closed port or an index out of range, jumps to Error_Handl,
        ' which reports CallOK as it stood when the error occurred.
        On Error GoTo Error_Handl

        ' Com_Hold is set for the duration of the exchange and cleared again at Error_Handl.
        Com_Hold = True
        Do
            If USB_Com Then
                ' Both branches use 93 registers as the chunk size, and only function 3 requests
                ' longer than that are split; for example, DataLeng 200 goes out as 93, 93 and 14
                ' registers.
                OneDataLeng = 93
                ' Over USB, the address byte is replaced by a rolling counter that runs 1 to 255
                ' and then wraps (255 becomes 0, then 1), so successive USB requests carry
                ' different values.
                If YzCode = 255 Then
                    YzCode = 0
                End If
                YzCode += 1
                Addr = YzCode
            Else
                OneDataLeng = 93
            End If

            '一次读取最大的检测数据量
            If DataLeng > OneDataLeng And FunNum = 3 Then
                OnceLeng = OneDataLeng    '串口缓存最大的接收字节数
            Else
                OnceLeng = DataLeng
            End If

            ' Progress advances by 5 per chunk, only while below 95 and only when the caller
            ' passed BarValue.
            If ((BarValue <> -1) And ProgressBar.Value < 95) Then
                ProgressBar.Value = ProgressBar.Value + 5
            End If

            Do
ReadWrite01:
                ' CallOK is reset at the start of each attempt, so a retry starts out counted as
                ' failed.
                CallOK = False

                ' A link error flagged elsewhere aborts at once, without using a retry.
                If Com_Err Then
                    GoTo Error_Handl
                End If
                ' A TCP client that exists but is disconnected aborts here; a missing client is
                ' caught later, just before the read.
                If ComStyle = _ComType.TcpIp Then
                    If Not TCPClient Is Nothing AndAlso Not TCPClient.Connected Then
                        GoTo Error_Handl
                    End If
                End If

                '发送上位机数据
                If ByteNum = 0 Then '如果没有填写发送字节数
                    ' The expected reply length is worked out only while ByteNum is 0, and the
                    ' outer loop resets it to 0 before each new chunk. For function 1 it is 5
                    ' overhead bytes plus one byte per 8 coils, so OnceLeng 20 gives 20\8=2, plus
                    ' 1 for the remainder 4, giving 3+5=8 bytes and 3 payload bytes.
                    If FunNum = 1 Then
                        If OnceLeng <= 8 Then
                            ByteNum = 6
                        ElseIf (OnceLeng > 8) And (OnceLeng <= 16) Then
                            ByteNum = 7
                        Else
                            ByteNum = (OnceLeng \ 8) + (IIf((OnceLeng Mod 8) <> 0, 1, 0)) + 5
                        End If
                        Read_Data_Num = ByteNum - 5
                        otherNum = 3
                    ElseIf (FunNum = 3) Or (FunNum = 4) Then
                        ' Two bytes per register plus 5 overhead: 10 registers expect a 25-byte
                        ' reply with 20 payload bytes.
                        ByteNum = OnceLeng * 2 + 5
                        Read_Data_Num = ByteNum - 5
                        otherNum = 3
                    ElseIf FunNum = 5 Then
                        ' A function 5 or 6 reply is the 8-byte echo of the request, and its
                        ' 2-byte value follows the 4-byte address and register header.
                        ByteNum = 8
                        Read_Data_Num = ByteNum - 6
                        otherNum = 4
                    ElseIf FunNum = 6 Then
                        ByteNum = 8
                        Read_Data_Num = ByteNum - 6
                        otherNum = 4
                    End If
                Else
                    ' When the caller supplies ByteNum, function 12 is taken to have 2 header
                    ' bytes and 4 bytes of overhead, and every other function 3 and 5.
                    If FunNum = 12 Then
                        Read_Data_Num = ByteNum - 4
                        otherNum = 2
                    Else
                        Read_Data_Num = ByteNum - 5
                        otherNum = 3
                    End If
                End If
                ' The 8-byte request (address, function, start register high/low, count high/low,
                ' CRC low, CRC high) is built only for USB and serial links; the TCP client builds
                ' its own request from the parameters. Start 10002 (0x2712) is sent as 0x27, 0x12.
                If ComStyle <> _ComType.TcpIp Then
                    ReDim InBuf(7)
                    InBuf(0) = Addr
                    InBuf(1) = FunNum
                    InBuf(2) = (StartAddr + StartAddr_offset) \ &H100     '寄存器起始地址-高字节
                    InBuf(3) = (StartAddr + StartAddr_offset) And &HFF    '寄存器起始地址-低字节
                    InBuf(4) = OnceLeng \ &H100
                    InBuf(5) = OnceLeng And &HFF
                    ' The CRC registers are seeded with 0xFF/0xFF, fed each header byte through
                    ' Calc_CRC, and appended low byte first.
                    CRCH = &HFF
                    CRCL = &HFF

                    Calc_CRC(InBuf(0))
                    Calc_CRC(InBuf(1))
                    Calc_CRC(InBuf(2))
                    Calc_CRC(InBuf(3))
                    Calc_CRC(InBuf(4))
                    Calc_CRC(InBuf(5))
                    InBuf(6) = CRCL
                    InBuf(7) = CRCH
                End If

                WorkMain_6100N.debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData" & IIf(USB_Com, "USB", "COM") & "发送数据" & vbTab & WorkMain_6100N.ByteArray2HexString(InBuf), False)


                ' A zero result from WriteReport is treated as a failed send: it is retried once
                ' after 5 ms, and a second failure aborts the call without using RetryNum.
                If USB_Com Then '优先USB通讯
                    If USB_HID_6100N.WriteReport(InBuf) = 0 Then
                        System.Threading.Thread.Sleep(5)
                        If USB_HID_6100N.WriteReport(InBuf) = 0 Then
                            WorkMain_6100N.debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteDataUSB发送数据失败", False)
                            GoTo Error_Handl
                        End If
                    End If
                ElseIf ComStyle <> _ComType.TcpIp Then
                    ' Both buffers are discarded before writing, so stale bytes from an earlier
                    ' exchange cannot be read as this reply.
                    COM.WriteTimeout = 1000
                    COM.ReadTimeout = 2000

                    COM.DiscardOutBuffer()
                    COM.DiscardInBuffer()
                    COM.Write(InBuf, 0, 8)
                End If
                ' ByteNum is still 0 only when the function code matched none of the cases above,
                ' so the call returns CallOK as False without waiting for a reply.
                If ByteNum = 0 Then
                    ReadWriteData = CallOK
                    Exit Function
                Else
                    ' InBuf is resized to the exact reply length, and Tmr_Rxd sets Tmr_Rxd_Flag
                    ' after the interval; every wait loop below polls that flag while DoEvents
                    ' keeps the UI responsive.
                    ReDim InBuf(ByteNum - 1)
                    Tmr_Rxd_Flag = False
                    Tmr_Rxd.Interval = 2000
                    Tmr_Rxd.Enabled = True

                    ' USB polls ReadReport until it succeeds or the timer fires; a timeout is not
                    ' handled separately, so the CRC comparison below decides the attempt.
                    If USB_Com Then
                        Dim success As Boolean
                        Do While Not Tmr_Rxd_Flag
                            success = USB_HID_6100N.ReadReport(InBuf)
                            If success Then
                                Exit Do
                            End If

                            Application.DoEvents()
                        Loop
                        Tmr_Rxd.Enabled = False
                    ElseIf ComStyle = _ComType.TcpIp Then '网口通讯
                        If TCPClient Is Nothing Then
                            GoTo Error_Handl
                        End If

                        Tmr_Rxd.Interval = 5000
                        '发送方法统一
                        System.Threading.Thread.Sleep(100)
                        TCPClient.WriteAsyncData(CType(StartAddr + StartAddr_offset, UShort), OnceLeng, FunNum, Addr)
                        Do While Not Tmr_Rxd_Flag
                            If Not TCPClient Is Nothing Then
                                If TCPClient.ReadSuccess Then
                                    InBuf = TCPClient.ReadData
                                    Exit Do
                                End If
                            End If

                            Application.DoEvents()
                        Loop
                        If Tmr_Rxd_Flag Then
                            RetryNum -= 1
                            If RetryNum <= 0 Then
                                GoTo Error_Handl
                            End If
                            Continue Do
                        End If
                        Tmr_Rxd.Enabled = False
                    Else
                        ' The serial link waits until exactly ByteNum bytes are buffered, and
                        ' reads only if that count is present when the wait ends; otherwise InBuf
                        ' stays zero-filled and the CRC comparison decides.
                        Do While COM.BytesToRead <> ByteNum And Not Tmr_Rxd_Flag
                            Application.DoEvents()
                        Loop
                        Tmr_Rxd.Enabled = False
                        If COM.BytesToRead = ByteNum Then
                            Call COM.Read(InBuf, 0, ByteNum)
                        End If
                    End If
                End If
                ' The CRC is recomputed over every received byte except the trailing two, which
                ' hold the CRC itself; TCP replies are not checked, because their payload is
                ' indexed from 0 with no header or CRC.
                If ComStyle <> _ComType.TcpIp Then
                    CRCH = &HFF
                    CRCL = &HFF
                    For TmpC = 0 To ByteNum - 3
                        Calc_CRC(InBuf(TmpC))
                        Application.DoEvents()
                    Next TmpC
                End If

                WorkMain_6100N.debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData收到数据" & vbTab & WorkMain_6100N.ByteArray2HexString(InBuf), False)
                ' InData grows, keeping earlier chunks, to cover all registers up to this chunk;
                ' for example, a third chunk of 14 registers at offset 186 gives Read_Data_Num 28
                ' and an upper bound of 28/2-1+186=199.
                ReDim Preserve InData(Read_Data_Num / 2 - 1 + StartAddr_offset)
                If ComStyle <> _ComType.TcpIp Then
                    If InBuf(ByteNum - 2) = CRCL And InBuf(ByteNum - 1) = CRCH Then
                        '协议：
                        '    01H取字节（00H or 01H or 02H） 
                        '    03H取高8位+低8位 
                        'InData取数方法为：
                        '    01H  按字节取数
                        '    03H  按WORD取数
                        If FunNum = 1 Then  '读取线圈状态字符串
                            ' Coil bytes are copied raw into RealTimeByteData from index 0,
                            ' whatever the chunk offset.
                            For TmpC = 0 To Read_Data_Num - 1
                                RealTimeByteData(TmpC) = InBuf(TmpC + otherNum)
                            Next
                        ElseIf FunNum <> 6 Then
                            ' Registers are big-endian, high byte first: bytes 0x01, 0x2C give
                            ' 300. The echoed value of a function 5 reply is stored too, while
                            ' function 6 stores nothing.
                            For TmpC = 0 To Read_Data_Num - 1 Step 2
                                InData(TmpC / 2 + StartAddr_offset) = InBuf(TmpC + otherNum)
                                InData(TmpC / 2 + StartAddr_offset) = (InData(TmpC / 2 + StartAddr_offset) << 8) + InBuf(TmpC + otherNum + 1)
                            Next
                        End If
                        CallOK = True
                    End If
                Else
                    If FunNum = 1 Then  '读取线圈状态字符串
                        For TmpC = 0 To Read_Data_Num - 1
                            RealTimeByteData(TmpC) = InBuf(TmpC)
                        Next
                    Else
                        ' TCP decoding matches the serial decoding, but the payload starts at
                        ' index 0 and success is set without a checksum test.
                        For TmpC = 0 To Read_Data_Num - 1 Step 2
                            InData(TmpC \ 2 + StartAddr_offset) = InBuf(TmpC)
                            InData(TmpC \ 2 + StartAddr_offset) = (InData(TmpC \ 2 + StartAddr_offset) << 8) + InBuf(TmpC + 1)
                        Next
                    End If
                    CallOK = True
                End If

                If CallOK Then
                    WorkMain_6100N.debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "校验成功", False)
                Else
                    WorkMain_6100N.debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString &
                        "校验失败#######################################################################################################################", False)
                End If

                If CallOK Then
                    Exit Do
                Else
                    ' A failed attempt uses one retry from the shared budget, and exhausting it
                    ' ends the call as a communication failure.
                    RetryNum -= 1
                    If RetryNum <= 0 Then
                        GoTo Error_Handl    '通信失败
                    End If
                End If
            Loop

            ' After a successful chunk, the next chunk starts 93 registers further on; ByteNum is
            ' cleared so the reply length is worked out again for the smaller remainder.
            If DataLeng > OneDataLeng And FunNum <> 1 And FunNum <> 5 And FunNum <> 6 Then
                '缓存区不够的需反复操作扣除已执行成功的部分，返回失败标志，结束循环
                StartAddr_offset += OneDataLeng
                DataLeng -= OneDataLeng
                ByteNum = 0
            Else
                Exit Do
            End If

        Loop

' Normal completion also arrives here, so ComData_Err mirrors the final CallOK and the busy flag
' is released in both cases.
Error_Handl:
        If Not CallOK Then
            ComData_Err = True
        Else
            ComData_Err = False
        End If
        Com_Hold = False    '通讯解锁
        Return CallOK
    End Function

    ''' <summary>
    ''' 更新/查询程序接收数据
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="FunNum"></param>
    ''' <param name="FunType"></param>
    ''' <param name="StartAddr"></param>
    ''' <param name="DataLeng"></param>
    ''' <param name="ByteNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWrite_09_10(ByVal Addr As Byte, _
            ByVal FunNum As Byte, ByVal FunType As Byte, ByVal StartAddr As ULong, _
            ByVal DataLeng As Integer, Optional ByVal ByteNum As String = "0") As Boolean
        '*******************************************************************************
        'ByteNum串口数据的字节数，系统内部根据设定的数据长度确定
        '*******************************************************************************
        Dim InBuf(0) As Byte
        ' ReadWrite_09_10 exchanges function 9 (control) and function 10 (data block) frames over
        ' USB HID, with the data passed as a hex string in ByteNum (two characters per byte), sent
        ' in chunks of up to 52 bytes, each checked by CRC.
        Dim OnceLeng As UShort  '每次单独操作的字节数
        Dim CallOK As Boolean
        Dim TmpC As UShort
        ' Three failed exchanges, counted across all chunks, end the call.
        Dim RetryNum As Byte = 3
        ' The offset is counted in bytes: it selects where in the hex string the chunk begins and
        ' is sent as the data start address of function 10 frames.
        Dim StartAddr_offset As UShort = 0

        On Error GoTo Error_Handl

        Com_Hold = True
        Do
            ' During picture writes with FunType 0, the bar advances by 4 per chunk and drops back
            ' to 2 once it reaches 97, so long transfers keep moving.
            If ComCmd.WritePicture = True And FunType = 0 Then
                If ProgressBar.Value < 97 Then
                    ProgressBar.Value += 4
                Else
                    ProgressBar.Value = 2
                End If
            End If

            '发送上位机数据
            '*******************************************************************************
            '#09H串口数据定义

            '(1)上位机发送数据格式：

            '地址码  命令码  更新/查询标志  数据起始地址  数据长度  CRC
            '1byte    1byte     1byte        2byte          1byte     2byte

            '更新标志：

            '00H：查询程序
            '01H：更新程序

            '数据长度：

            '更新标志为0时，为恒定值00H

            '(2)下位机接收到完整、有效的数据帧时，执行指令的动作，并且返回以下信息：
            '接收数据

            '地址码  命令码      数据返回标志    CRC
            '1byte    1byte       1byte            2byte
            '说明：数据返回标志=00H否则返回FFH

            '#0AH串口数据定义：

            '上位机发送数据格式：

            '地址码  命令码  更新/查询标志  数据起始地址   数据长度 数据内容  CRC
            '1byte    1byte     1byte         2byte                 1byte       达52byte   2byte

            '说明：
            '更新/查询标志=00H时，表示查询时对应的程序内容
            '数据内容最大长度为52byte

            '下位机接收到完整、有效的数据帧时，执行指令的动作，并且返回以下信息：
            '接收数据

            '地址码  命令码      数据返回标志    CRC
            '1byte    1byte       1byte             2byte
            '说明：更新/查询标志=00H时，数据返回标志=数据长度+数据内容
            '*******************************************************************************
            '*******************************************************************************
            If SmartGen.Common.YzCode = 255 Then
                ' The address byte is replaced by the same rolling 1 to 255 counter that the USB
                ' path of ReadWriteData uses.
                SmartGen.Common.YzCode = 0
            End If
            SmartGen.Common.YzCode += 1
            Addr = SmartGen.Common.YzCode

            '一次读取最大的检测数据量
            Dim OneDataLeng As UShort = 52
            ' Data longer than 52 bytes is sent in pieces: 120 bytes go out as 52, 52 and 16.
            If DataLeng > OneDataLeng Then
                OnceLeng = OneDataLeng '串口缓存最大的接收字节数
            Else
                OnceLeng = DataLeng
            End If

            Do
ReadWrite01:
                CallOK = False

                If Com_Err Then
                    GoTo Error_Handl
                End If

                If FunNum = 9 Then
                    ' The function 9 frame is address, 9, 0, FunType, length high/low and CRC;
                    ' WritePicture uses the length field to pass the values 0, 1 and 2.
                    ReDim InBuf(7)
                    InBuf(0) = Addr
                    InBuf(1) = FunNum
                    InBuf(2) = 0
                    InBuf(3) = FunType
                    InBuf(4) = OnceLeng \ &H100
                    InBuf(5) = OnceLeng And &HFF
                    CRCH = &HFF
                    CRCL = &HFF
                    For TmpC = 0 To 5
                        Calc_CRC(InBuf(TmpC))
                    Next TmpC
                    InBuf(6) = CRCL
                    InBuf(7) = CRCH
                ElseIf FunNum = 10 Then
                    ' The function 10 frame is 8+OnceLeng bytes: six header bytes, the data, then
                    ' two CRC bytes; the length goes into a single byte, which the 52-byte cap
                    ' keeps in range.
                    ReDim InBuf(7 + OnceLeng)
                    InBuf(0) = Addr
                    InBuf(1) = FunNum
                    InBuf(2) = FunType
                    InBuf(3) = StartAddr_offset \ &H100     '寄存器起始地址-高字节
                    InBuf(4) = StartAddr_offset And &HFF    '寄存器起始地址-低字节
                    InBuf(5) = OnceLeng

                    If OnceLeng = 0 Then
                        InBuf(6) = "&h" & ByteNum.Substring(2 * StartAddr_offset, 2)
                    Else
                        If OnceLeng >= 1 Then
                            For TmpC = 0 To OnceLeng - 1
                                ' Each byte is parsed from two hex characters through the "&h"
                                ' string conversion. In the second chunk (offset 52), data byte 0
                                ' comes from characters 104 and 105 of the string.
                                InBuf(6 + TmpC) = "&h" & ByteNum.Substring(2 * TmpC + StartAddr_offset * 2, 2)
                            Next
                        End If
                    End If

                    CRCH = &HFF
                    CRCL = &HFF

                    ' The CRC covers the header and data, indexes 0 to 5+OnceLeng; for a full
                    ' 52-byte chunk that is bytes 0 to 57, with the CRC at 58 and 59.
                    For TmpC = 0 To 7 + OnceLeng - 2
                        Calc_CRC(InBuf(TmpC))
                    Next TmpC
                    InBuf(6 + OnceLeng) = CRCL
                    InBuf(7 + OnceLeng) = CRCH
                End If

                ' Frames are transmitted through USB HID, and the reply below is also read through
                ' USB HID.
                If USB_Com Then '优先USB通讯
                    If USB_HID_6100N.WriteReport(InBuf) = 0 Then
                        GoTo Error_Handl
                    End If
                End If

                '接收下位机数据
                If FunNum = 9 Then
                    ' The reply buffer has the same size as the request buffer for each function.
                    ReDim InBuf(7)
                ElseIf FunNum = 10 Then
                    ReDim InBuf(7 + OnceLeng)
                End If
                Tmr_Rxd_Flag = False
                Tmr_Rxd.Interval = 1000
                Tmr_Rxd.Enabled = True

                ' Polling ends on a successful ReadReport or when the 1-second timer sets
                ' Tmr_Rxd_Flag.
                Do While Not Tmr_Rxd_Flag
                    If USB_HID_6100N.ReadReport(InBuf) Then Exit Do

                    If Tmr_Rxd_Flag Then
                        Exit Do
                    End If
                    Application.DoEvents()
                Loop

                Tmr_Rxd.Enabled = False
                CRCH = &HFF
                CRCL = &HFF

                ' The CRC is recomputed over all but the last two received bytes and compared with
                ' them.
                For TmpC = 0 To (InBuf.Length - 3)
                    Calc_CRC(InBuf(TmpC))
                    Application.DoEvents()
                Next TmpC


                If InBuf(InBuf.Length - 2) = CRCL _
                    And InBuf(InBuf.Length - 1) = CRCH Then

                    CallOK = True

                End If

                If CallOK Then
                    Exit Do
                Else
                    RetryNum -= 1
                    If RetryNum <= 0 Then
                        GoTo Error_Handl    '通信失败
                    End If
                End If
            Loop

            ' After a successful chunk, the byte offset advances by 52 and the remaining length
            ' shrinks by the same amount.
            If DataLeng > OneDataLeng Then
                '缓存区不够的需反复操作扣除已执行成功的部分，返回失败标志，结束循环
                StartAddr_offset += OneDataLeng
                DataLeng -= OneDataLeng
            Else
                Exit Do
            End If

        Loop

' The unqualified ComData_Err and SmartGen.Common.ComData_Err are both assigned the outcome, and
' the busy flag is released.
Error_Handl:
        If Not CallOK Then
            ComData_Err = True
            SmartGen.Common.ComData_Err = True
        Else
            ComData_Err = False
            SmartGen.Common.ComData_Err = False
        End If
        Com_Hold = False    '通讯解锁

        Return CallOK
    End Function

    ''' <summary>
    ''' 接收数据超时定时器
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents Tmr_Rxd As New System.Timers.Timer

    ''' <summary>
    ''' Each time the receive timer elapses it sets the flag polled by the wait loops and disables
    ''' itself, so it fires once per arming.
    ''' </summary>
    Public Sub Tmr_Rxd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr_Rxd.Elapsed
        Tmr_Rxd_Flag = True
        Tmr_Rxd.Enabled = False
    End Sub

    ''' <summary>
    ''' Picks the entry for inftxt from the Simplified Chinese, Traditional Chinese or English
    ''' table; any other Language value falls back to English.
    ''' </summary>
    Public Function Info(ByVal inftxt As ParaSet_6100N.info_Text) As String
        If Language = _Language.zh_CN Then
            Info = ParaSet_6100N.info_Text_C(inftxt)
        ElseIf Language = _Language.zh_TW Then
            Info = ParaSet_6100N.info_Text_TW(inftxt)
        Else
            Info = ParaSet_6100N.info_Text_E(inftxt)
        End If
    End Function

    ''' <summary>
    ''' The combo box is emptied and refilled from the array for the current Language, with the same
    ''' English fallback as Info.
    ''' </summary>
    Public Sub AddComboItem(ByRef Combo As ComboBox, ByVal Str_C() As String, ByVal Str_TW() As String, ByVal Str_E() As String)
        Combo.Items.Clear()
        If Language = _Language.zh_CN Then
            Combo.Items.AddRange(Str_C)
        ElseIf Language = _Language.zh_TW Then
            Combo.Items.AddRange(Str_TW)
        Else
            Combo.Items.AddRange(Str_E)
        End If
    End Sub

    ''' <summary>
    ''' Scales Sec by multiple as a Decimal, so fractional seconds survive in the "s" part, and
    ''' leaves out zero parts below a day: 45 gives "45s", 125 gives "2min 5s", 120 gives "2min ",
    ''' 3605 gives "1h 5s", and 90061 gives "1d 1h 1min 1s", the day form printing all four parts.
    ''' </summary>
    Public Function DisTime(ByVal Sec As UInt32, Optional ByVal multiple As Decimal = 1) As String
        Dim NewSec As Decimal = multiple * Sec
        If NewSec < 60 Then
            DisTime = NewSec & "s"
        ElseIf NewSec < 3600 Then
            If (NewSec Mod 60) = 0 Then
                Return CInt(Int(NewSec) \ 60) & "min "
            Else
                Return CInt(Int(NewSec) \ 60) & "min " & (NewSec Mod 60) & "s"
            End If
        ElseIf NewSec < 86400 Then
            If CInt(Int(NewSec Mod 3600)) \ 60 = 0 Then
                If ((NewSec Mod 3600) Mod 60) = 0 Then
                    Return CInt(Int(NewSec) \ 3600) & "h "
                Else
                    Return CInt(Int(NewSec) \ 3600) & "h " & ((NewSec Mod 3600) Mod 60) & "s"
                End If
            Else
                If ((NewSec Mod 3600) Mod 60) = 0 Then
                    Return CInt(Int(NewSec) \ 3600) & "h " & CInt(Int(NewSec Mod 3600)) \ 60 & "min "
                Else
                    Return CInt(Int(NewSec) \ 3600) & "h " & CInt(Int(NewSec Mod 3600)) \ 60 & "min " & ((NewSec Mod 3600) Mod 60) & "s"
                End If
            End If
        Else
            Return CInt(Int(NewSec) \ 86400) & "d " & CInt(Int(NewSec Mod 86400)) \ 3600 & "h " & CInt(Int(NewSec Mod 86400) Mod 3600) \ 60 & "min " & (NewSec Mod 86400) Mod 3600 Mod 60 & "s"
        End If
    End Function

    ''' <summary>
    ''' Maps a value depending on selected. When selected, 0 becomes 2, 3 becomes 5 and 6 becomes 4;
    ''' when not, 1 and 2 become 0, 4 becomes 6 and 5 becomes 3. Other values pass through
    ''' unchanged, and the result is returned untyped.
    ''' </summary>
    Public Function SetStartValue(ByVal num As UInt16, ByVal selected As Boolean)
        If selected Then
            Select Case num
                Case 0
                    Return 2
                Case 3
                    Return 5
                Case 6
                    Return 4
                Case Else
                    Return num
            End Select
        Else
            Select Case num
                Case 1
                    Return 0
                Case 2
                    Return 0
                Case 4
                    Return 6
                Case 5
                    Return 3
                Case Else
                    Return num
            End Select
        End If
    End Function

    ''' <summary>
    ''' 读取事件记录
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadEventlog() As Boolean
        ' Reads the header at register 10000 (InData(0) is the count, InData(1) the newest index),
        ' then 4 registers per event from 10002. Each record holds type and code in the first
        ' word, then year/month, day/hour and minute/second as high/low byte pairs.
        Dim itemName As String
        Dim itemType As Byte
        Dim Num, EventNo, NewestNo As Short

        Try
            ProgressBar.Value = 40
            If Not ReadWriteData(ModAddr, 3, 10000, 2) Then
                Return False
            End If

            ProgressBar.Value = 60
            Num = InData(0) '总数
            NewestNo = InData(1) '最新事件号

            ' With no records, EventRecord becomes an empty array and the read counts as
            ' successful.
            If Num = 0 Then  '当记录数为0时，直接返回
                ReDim EventRecord(-1)
                Return True
            End If

            ReDim EventRecord(Num - 1)
            ' 4*Num registers are read in one call, which ReadWriteData splits into 93-register
            ' chunks: 50 events make 200 registers in three requests.
            If Not ReadWriteData(ModAddr, 3, 10002, 4 * Num) Then
                Return False
            End If

            ProgressBar.Value = 85
            EventNo = 0
            For I As Int16 = 0 To Num * 4 - 1 Step 4
                ' The high byte of the first word selects the event family and the low byte the
                ' item. Shutdown codes are 1-based, and trip codes start at 0x81, so code 0x83
                ' maps to index 2.
                itemType = InData(I) >> 8
                Select Case itemType
                    Case 0
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.开停机事件)
                        itemName = GetLanString(InData(I) Mod &H100, ParaSet_6100N.StartEvent_C, ParaSet_6100N.StartEvent_TW, ParaSet_6100N.StartEvent_E, "")
                    Case 1
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.停机报警事件)
                        itemName = GetLanString(InData(I) Mod &H100 - 1, ParaSet_6100N.EventShutDown_C, ParaSet_6100N.EventShutDown_TW, ParaSet_6100N.EventShutDown_E, "")
                    Case 2
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.跳闸停机报警)
                        itemName = GetLanString(InData(I) Mod &H100 - &H80 - 1, ParaSet_6100N.EventTripandShutDown_C, ParaSet_6100N.EventTripandShutDown_TW, ParaSet_6100N.EventTripandShutDown_E, "")
                    Case Else
                        EventRecord(EventNo).EventType = " "
                        itemName = " "
                End Select

                ' An empty item name stops decoding; the records after it keep their default
                ' values.
                If (Len(itemName) = 0) Then
                    Exit For
                End If
                EventRecord(EventNo).EventItem = itemName
                ' The year byte is prefixed with "20", and each byte is padded to two digits.
                EventRecord(EventNo).EventDate = "20" & Right(Format(InData(I + 1) >> 8, "00"), 2) & "-" & Right(Format(InData(I + 1) Mod &H100, "00"), 2) & "-" & Right(Format(InData(I + 2) >> 8, "00"), 2)
                EventRecord(EventNo).EventTime = Format(InData(I + 2) Mod &H100, "00") & ":" & Format(InData(I + 3) >> 8, "00") & ":" & Format(InData(I + 3) Mod &H100, "00")

                EventNo += 1

            Next I
            ProgressBar.Value = 95
            ' Below 99 records the array is simply reversed. Otherwise it is split at NewestNo and
            ' each part reversed, so the order runs NewestNo-1 down to 0, then Num-1 down to
            ' NewestNo (Num 99, NewestNo 10 gives 9..0 then 98..10).
            If Num < 99 Then
                Array.Reverse(EventRecord)
            Else
                If NewestNo = 0 Then
                    Array.Reverse(EventRecord)
                Else
                    Array.Reverse(EventRecord, 0, NewestNo)
                    Array.Reverse(EventRecord, NewestNo, Num - NewestNo)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' ReadOverEvent is raised on every exit from the try block, including failures and the
            ' empty case.
            RaiseEvent ReadOverEvent()
        End Try

    End Function

    Public Delegate Sub ReadOverEventEventHandler()
    Public Event ReadOverEvent As ReadOverEventEventHandler

    Public Delegate Sub Clear_EventEventHandler()
    Public Event Clear_Event As Clear_EventEventHandler
    Public Function ClearEvent() As Boolean
        ' With DataLeng 0 the value field of the function 6 request is 0, so this writes 0 to
        ' register 10000 and then to 10001; Clear_Event is raised only if both writes succeed.
        If Not ReadWriteData(0, 6, 10000, 0) Then
            Return False
        End If

        '清除最新事件号
        If Not ReadWriteData(0, 6, 10001, 0) Then
            Return False
        End If
        RaiseEvent Clear_Event()
        Return True
    End Function


    Public Delegate Sub Clear_MoreEventEventHandler()
    Public Event Clear_MoreEvent As Clear_MoreEventEventHandler
    Public Function ClearMoreEvent() As Boolean
        ' Same two-step clear as ClearEvent, applied to registers 20000 and 20001, and it raises
        ' Clear_MoreEvent.
        If Not ReadWriteData(0, 6, 20000, 0) Then
            Return False
        End If

        '清除最新事件号
        If Not ReadWriteData(0, 6, 20001, 0) Then
            Return False
        End If
        RaiseEvent Clear_MoreEvent()
        Return True
    End Function

    Public Structure Item_Info
        ''' <summary>
        ''' Add_Item sets ListviewItem_ID and ArrItem_Index both to the item's position in the list.
        ''' </summary>
        Dim ListviewItem_ID As Byte '该子项是ListView的第几个子项
        Dim ArrItem_Index As UShort '子项索引号
        ''' <summary>
        ''' Add_Item sets this to -1.
        ''' </summary>
        Dim Series_ID As SByte
    End Structure

    ' 定义枚举类型以表示不同的返回结果
    Public Enum ReadPWResult
        通讯失败
        密码正确
        密码错误
    End Enum

    ''' <summary>
    ''' 读取密码的函数
    ''' </summary>
    ''' <returns>返回通讯及密码校验的结果</returns>
    ''' <remarks>通过判断返回值进行处理</remarks>
    Public Function ReadModulePassword() As ReadPWResult
        ' 尝试读取密码, 如果读取失败则返回 通讯失败
        If Not ReadWriteData(ModAddr, 3, Mod_Enum_6100N.Addr_Config_1000 + 73, 1) Then
            Return ReadPWResult.通讯失败
        End If

        ' 成功读取到密码, 进行后续处理
        ModPassword = InData(0)

        ' 密码不匹配, 弹窗提示用户输入密码
        If ModPassword <> ContrPassword Then
            ' On a mismatch, the result is 密码正确 only if the InPW dialog returns OK; any other
            ' dialog result gives 密码错误.
            Using inputPWForm As New InPW()
                If inputPWForm.ShowDialog() = DialogResult.OK Then
                    Return ReadPWResult.密码正确
                End If
            End Using
            Return ReadPWResult.密码错误
        End If

        ' 密码正确
        Return ReadPWResult.密码正确
    End Function

    ''' <summary>
    ''' 图片文件写入函数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function WritePicture() As Boolean
        ' Sends function 9 with length values 0 and then 1, then the whole picture as one function
        ' 10 transfer, which ReadWrite_09_10 splits into 52-byte chunks, and finally function 9
        ' with length 2. Any failing step returns False at once.
        Dim TmpA, TmpB As Integer
        Dim Temp_String As String = ""

        ProgressBar.Value = 0
        If Not ReadWrite_09_10(0, 9, 0, 0, 0, "0") Then
            '程序更新开始
            Return False
        End If

        If Not ReadWrite_09_10(0, 9, 0, 0, 1, "0") Then
            '程序更新开始
            Return False
        End If

        ' PicData is flattened with the first index outermost, and each value is written as two
        ' uppercase hex digits, so bytes 0x0A, 0xFF, 0x01 become "0AFF01", whose length divided by
        ' 2 gives 3 bytes.
        For TmpA = 0 To PicData.GetLength(0) - 1
            For TmpB = 0 To PicData.GetLength(1) - 1
                Temp_String = Temp_String & Right("0" & Hex$(PicData(TmpA, TmpB)), 2)
            Next
        Next

        If Not ReadWrite_09_10(0, 10, 0, 0, Len(Temp_String) / 2, Temp_String) Then
            '数据更新
            Return False
        End If

        ProgressBar.Value = 90
        If Not ReadWrite_09_10(0, 9, 0, 0, 2, "0") Then
            '程序更新完成
            Return False
        End If

        ProgressBar.Value = 100
        Return True
    End Function

    ''' <summary>
    ''' Fills the ListView with the display names for the current Language and tags each item with
    ''' its position.
    ''' </summary>
    Public Sub Add_Item(ByVal Lvw As ListView)
        Lvw.Items.Clear()

        Dim Info_Value(-1) As String

        Dim Item As System.Windows.Forms.ListViewItem
        Dim TmpC As Integer

        If Language = _Language.zh_CN Then
            Info_Value = ParaSet_6100N.Display_Item_C
        ElseIf Language = _Language.zh_TW Then
            Info_Value = ParaSet_6100N.Display_Item_TW
        Else
            Info_Value = ParaSet_6100N.Display_Item_E
        End If

        TmpC = 0
        Dim ObjItem_Info As Item_Info

        For Each str_value As String In Info_Value
            Item = New System.Windows.Forms.ListViewItem(str_value)
            ObjItem_Info.ListviewItem_ID = TmpC
            ObjItem_Info.ArrItem_Index = TmpC
            ObjItem_Info.Series_ID = -1
            ' Item_Info is a structure, so assigning it to Tag stores a boxed copy, and reusing
            ' ObjItem_Info on the next pass does not change items already added.
            Item.Tag = ObjItem_Info

            Lvw.Items.Add(Item)
            TmpC = TmpC + 1
        Next
    End Sub

    ''' <summary>
    ''' On failure these wrappers set WorkNum to 0, clear the matching ComCmd flag, hide the
    ''' progress bar and show a localized message. ReadModConfig clears WConfig and shows the
    ''' write-failure text.
    ''' </summary>
    Public Function ReadConfig(ByRef _BigConfig As BigConfig, ByVal _barValue As Integer) As Boolean
        ProgressBar.Value = _barValue
        If Not _BigConfig.ReadConfig Then
            WorkNum = 0
            ComCmd.RConfig = False
            ProgressBar.Visible = False
            MsgBox(Info(ParaSet_6100N.info_Text.读取数据失败), MsgBoxStyle.Information, Info(ParaSet_6100N.info_Text.提示))
            Return False
        End If
        Return True
    End Function
    Public Function ReadModConfig(ByRef _BigConfig As BigConfig, ByVal _barValue As Integer) As Boolean
        ProgressBar.Value = _barValue
        If Not _BigConfig.ReadModValue Then
            WorkNum = 0
            ComCmd.WConfig = False
            ProgressBar.Visible = False
            MsgBox(Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Info(ParaSet_6100N.info_Text.提示))
            Return False
        End If
        Return True
    End Function
    Public Function WriteConfig(ByRef _BigConfig As BigConfig, ByVal _CurrBarValue As Integer, ByVal _barValue As Integer) As Boolean
        If Not _BigConfig.WriteConfig(_CurrBarValue, _barValue) Then
            WorkNum = 0
            ComCmd.WConfig = False
            ProgressBar.Visible = False
            MsgBox(Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Info(ParaSet_6100N.info_Text.提示))
            Return False
        End If
        Return True
    End Function

    Public Delegate Sub ReadMoreOverEvent_BigEventHandler()
    Public Event ReadMoreOverEvent_Big As ReadMoreOverEvent_BigEventHandler
    ''' <summary>
    ''' Reads the header at register 20000, then 6 registers per event from blocks spaced 0x4B6
    ''' (1206) registers apart from 20002, so event 2 starts at 22414. Words 2 to 5 hold type/code
    ''' and date/time, laid out as in ReadEventlog.
    ''' </summary>
    Public Function ReadMoreEventlog_Big() As Boolean
        Dim itemName As String
        Dim itemType As Byte
        Dim Num, EventNo, NewestNo As Short

        Dim SmallEventNext As Integer = &H4B6
        Try
            ProgressBar.Value = 20
            If Not ReadWriteData(ModAddr, 3, 20000, 2) Then
                Return False
            End If

            ProgressBar.Value = 40
            Num = InData(0) '总数
            NewestNo = InData(1) '最新事件号
            If Num = 0 Then  '当记录数为0时，直接返回
                ReDim EventRecord(-1)
                Return True
            End If

            ReDim EventRecord(Num - 1)
            For EventNo = 0 To Num - 1
                If Not ReadWriteData(ModAddr, 3, 20002 + SmallEventNext * EventNo, 6) Then
                    Return False
                End If
                ProgressBar.Value = 40 + 10 * (EventNo + 1)
                itemType = InData(2) >> 8
                Select Case itemType
                    Case 0
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.开停机事件)
                        itemName = GetLanString(InData(2) Mod &H100, ParaSet_6100N.StartEvent_C, ParaSet_6100N.StartEvent_TW, ParaSet_6100N.StartEvent_E, "")
                    Case 1
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.停机报警事件)
                        itemName = GetLanString(InData(2) Mod &H100 - 1, ParaSet_6100N.EventShutDown_C, ParaSet_6100N.EventShutDown_TW, ParaSet_6100N.EventShutDown_E, "")
                    Case 2
                        EventRecord(EventNo).EventType = Info(ParaSet_6100N.info_Text.跳闸停机报警)
                        itemName = GetLanString(InData(2) Mod &H100 - &H80 - 1, ParaSet_6100N.EventTripandShutDown_C, ParaSet_6100N.EventTripandShutDown_TW, ParaSet_6100N.EventTripandShutDown_E, "")
                    Case Else
                        EventRecord(EventNo).EventType = " "
                        itemName = " "
                End Select

                ' Unlike ReadEventlog, an empty item name does not stop the loop.
                EventRecord(EventNo).EventItem = itemName
                EventRecord(EventNo).EventDate = "20" & Right(Format(InData(3) >> 8, "00"), 2) & "-" & Right(Format(InData(3) Mod &H100, "00"), 2) & "-" & Right(Format(InData(4) >> 8, "00"), 2)
                EventRecord(EventNo).EventTime = Format(InData(4) Mod &H100, "00") & ":" & Format(InData(5) >> 8, "00") & ":" & Format(InData(5) Mod &H100, "00")
                ' The block address of each event is kept so that ReadMoreEventlog_Small can later
                ' read the detail records for that event.
                EventRecord(EventNo).MoreEvent_SmallAddr = 20002 + SmallEventNext * EventNo
            Next

            ProgressBar.Value = 95
            ' Reordering matches ReadEventlog, except that the split around NewestNo applies from
            ' 5 records upward.
            If Num < 5 Then
                Array.Reverse(EventRecord)
            Else
                If NewestNo = 0 Then
                    Array.Reverse(EventRecord)
                Else
                    Array.Reverse(EventRecord, 0, NewestNo)
                    Array.Reverse(EventRecord, NewestNo, Num - NewestNo)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            RaiseEvent ReadMoreOverEvent_Big()
        End Try

    End Function

    ''' <summary>
    ''' 读取小票事件记录
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadMoreEventlog_Small(ByVal startAddr As UInt32) As Boolean
        ' Reads a two-register header at startAddr, then 20 registers per record starting 6
        ' registers further on; passing BarValue lets ReadWriteData advance the bar for each
        ' chunk.
        Dim addr_offset As Integer = 20
        Dim EventNo As Short
        Try
            ProgressBar.Value = 15
            If Not ReadWriteData(ModAddr, 3, startAddr, 2) Then
                Return False
            End If

            Dim Num As Short = InData(0) '总数
            Dim NewestNo As Short = InData(1) '最新事件号
            If Num = 0 Then  '当记录数为0时，直接返回
                ReDim MoreEventRecord(-1)
                Return True
            End If


            ProgressBar.Value = 30
            ReDim MoreEventRecord(Num - 1)

            ' 10 records make 200 registers, which ReadWriteData fetches as 93, 93 and 14.
            If Not ReadWriteData(ModAddr, 3, startAddr + 6, addr_offset * Num, 0, 30) Then
                Return False
            End If
            Dim offset As Integer

            For EventNo = 0 To Num - 1
                ' Each record occupies 20 words of InData, and the addr_ constants give the word
                ' positions inside it.
                offset = EventNo * 20
                MoreEventRecord(EventNo).发电UA = InData(offset + addr_发电UA)
                MoreEventRecord(EventNo).发电UB = InData(offset + addr_发电UB)
                MoreEventRecord(EventNo).发电UC = InData(offset + addr_发电UC)

                MoreEventRecord(EventNo).发电UAB = InData(offset + addr_发电UAB)
                MoreEventRecord(EventNo).发电UBC = InData(offset + addr_发电UBC)
                MoreEventRecord(EventNo).发电UCA = InData(offset + addr_发电UCA)

                ' Values stored in tenths are divided by 10 and formatted with one decimal, so 502
                ' becomes "50.2".
                MoreEventRecord(EventNo).发电频率 = Format(InData(offset + addr_发电频率) / 10, "0.0")

                MoreEventRecord(EventNo).A相电流 = Format(InData(offset + addr_A相电流) / 10, "0.0")
                MoreEventRecord(EventNo).B相电流 = Format(InData(offset + addr_B相电流) / 10, "0.0")
                MoreEventRecord(EventNo).C相电流 = Format(InData(offset + addr_C相电流) / 10, "0.0")

                MoreEventRecord(EventNo).水温温度值 = GetMonitorValue(InData(offset + addr_水温温度值), -1)
                MoreEventRecord(EventNo).油压值 = GetMonitorValue(InData(offset + addr_油压值), -1)
                MoreEventRecord(EventNo).液位值 = GetMonitorValue(InData(offset + addr_液位值), -1)

                MoreEventRecord(EventNo).转速 = GetMonitorValue(InData(offset + addr_转速), -1)
                MoreEventRecord(EventNo).电池电压 = Format(InData(offset + addr_电池电压) / 10, "0.0")

                MoreEventRecord(EventNo).有功功率 = InData(offset + addr_有功功率)
            Next

            ProgressBar.Value = 100
            ' Reordering uses the same NewestNo split as the other readers, applied from 60
            ' records upward, and no completion event is raised here.
            If Num < 60 Then
                Array.Reverse(MoreEventRecord)
            Else
                If NewestNo = 0 Then
                    Array.Reverse(MoreEventRecord)
                Else
                    Array.Reverse(MoreEventRecord, 0, NewestNo)
                    Array.Reverse(MoreEventRecord, NewestNo, Num - NewestNo)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' 票据事件记录地址
    ''' </summary>
    ''' <remarks></remarks>
    Private Const addr_发电UA = 0
    ''' <summary>
    ''' These offsets are word positions inside each 20-register record, added to EventNo * 20;
    ''' words 16 to 19 of a record are not decoded.
    ''' </summary>
    Private Const addr_发电UB = 1
    Private Const addr_发电UC = 2
    Private Const addr_发电UAB = 3
    Private Const addr_发电UBC = 4
    Private Const addr_发电UCA = 5
    Private Const addr_发电频率 = 6

    Private Const addr_A相电流 = 7
    Private Const addr_B相电流 = 8
    Private Const addr_C相电流 = 9

    Private Const addr_水温温度值 = 10
    Private Const addr_油压值 = 11
    Private Const addr_液位值 = 12

    Private Const addr_转速 = 13
    Private Const addr_电池电压 = 14
    Private Const addr_有功功率 = 15
End Module
