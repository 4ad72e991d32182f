' Provides the shared helpers for talking to the controllers over a serial port or a USB HID link
' using Modbus frames with a CRC-16, plus settings persistence, bit tests and text formatting for
' the UI. OpenCom selects the link from InitValue(2). ReadWriteData then builds each request,
' waits on the Tmr_Rxd timeout while pumping UI messages, checks the reply CRC through Calc_CRC
' and unpacks big-endian register pairs into the shared InData array. The event-log and
' configuration readers consume InData straight after each call. ReadMoudleInfo identifies the
' controller and sets ContrMonitorName and HAT560Version, which ReadModConfig branches on, so
' identification has to run first; ReadInitValue and SaveConfig move the same InitValue slot
' layout between My.Settings and memory.
Imports System.IO.Ports
Imports System.Xml
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports SmartGen.Common

Module Common
    ''' <summary>
    ''' Receive timeout shared by ReadWriteData and ReadWriteZiKu: each arms it before waiting and
    ''' disables it afterwards, and the Tick handler only raises Tmr_Rxd_Flag. Being a Forms timer,
    ''' its Tick is delivered through the message loop, which the DoEvents calls in the wait loops
    ''' keep running.
    ''' </summary>
    Public WithEvents Tmr_Rxd As New Timer ''定一个定时器用于接收超时

    ''' <summary>
    ''' 打开本机COM端口
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OpenCom(Optional ByVal debug As String = "") As Boolean
        SmartGen.Common.debugPrint("OpenCom() " & debug & "@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
        ' Any exception from closing or opening the port goes to Err, which closes the port, shows
        ' the message and sets Com_Err.
        On Error GoTo Err:

        ' InitValue(2) holds either the literal "USB" or a port name such as "COM1". Choosing USB
        ' closes any open serial port so only one link is active, and sets USB_Com, which
        ' ReadWriteData checks to pick HID reports over serial writes.
        If InitValue(2) = "USB" Then '如果是USB通讯
            If COM.IsOpen Then COM.Close() '关闭已打开的串口
            USB_Com = True
        Else
            USB_Com = False
            ' An already open port is reused only if it matches the configured name; otherwise it
            ' is closed and reopened under the new name.
            If COM.IsOpen Then
                If COM.PortName <> InitValue(2) Then
                    COM.Close()
                Else
                    Com_Err = False
                    Return True
                End If
            Else
                ' A port that failed to open before is not retried while its name is unchanged:
                ' the call returns False at once until the configured name changes or Com_Err is
                ' reset.
                If Com_Err And COM.PortName = InitValue(2) Then Return False
            End If
            COM.PortName = InitValue(2)
            COM.Open()   '打开串口     
        End If
        Com_Err = False
        Return True
Err:
        COM.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Com_Err = True
        Return False
    End Function
    ''' <summary>
    ''' Int16转换到16位无符号整型
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Cint16(ByVal Data As UInt16) As Int16
        ' Reinterprets the 16-bit pattern as two's complement: 65535 becomes -1 and 32768 becomes
        ' -32768, while values below 32768 pass through unchanged.
        If Data < 32768 Then
            Return CInt(Data)
        Else
            Return CInt(Data - 65536)
        End If
    End Function
    ''' <summary>
    ''' 转换到无符号整型
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Cuint16(ByVal Data As Int16) As UInt16
        ' Inverse of Cint16: -1 maps to 65536 + (-1) = 65535, and non-negative values are kept.
        If Data < 0 Then
            Return CUInt(65536 + Data)
        Else
            Return CUInt(Data)
        End If
    End Function
    ''' <summary>
    ''' 读配置
    ''' </summary>
    ''' <param name="showBar"></param>
    ''' <param name="NowWrite"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadModConfig(Optional ByVal showBar As Boolean = True, _
        Optional ByVal NowWrite As Boolean = False) As Boolean

        Dim ReadConifg As Boolean = False
        Dim HAT560DataNum As UInt16

        ' Nothing is read if the port cannot be opened; Exit Function then returns the default
        ' False.
        If OpenCom() = False Then Exit Function

        ' ContrMonitorName is set by ReadMoudleInfo, so that identification must have run first.
        ' Any name other than HAT560N takes the 520/530 register layout below.
        If ContrMonitorName = "HAT560N" Then

            SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "#####################读取560配置开始")

            ' With NowWrite the bar steps through 10 to 30, leaving room for the write that
            ' follows; a plain read moves it through the 80 to 95 range instead.
            If showBar = True Then
                If NowWrite Then
                    FrmMain.ToolStripProgressBar1.Value = 10
                Else
                    FrmMain.ToolStripProgressBar1.Value = 80
                End If
            End If

            ' First block: 51 registers from HAT560_RConfig_InitAddr, which ReadWriteData stores
            ' from InData index 0 while one of the ComCmd configuration flags is set.
            If ReadWriteData(ModAddr, 3, HAT560_RConfig_InitAddr, 51) Then
                If showBar = True Then
                    If NowWrite Then
                        FrmMain.ToolStripProgressBar1.Value = 20
                    Else
                        FrmMain.ToolStripProgressBar1.Value = 80
                    End If
                End If
                
                ' The length of the second block depends on HAT560Version from ReadMoudleInfo: 8
                ' registers by default, 7 when the version is below 864 or ControllType is False,
                ' and 3 below 544. So version 600 with ControllType True gives 7, and version 500
                ' gives 3.
                HAT560DataNum = 8
                SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "560版本号是：" & HAT560Version)

                If HAT560Version < 864 Or ControllType = False Then
                    HAT560DataNum = 7            '公司555模式
                End If
                If HAT560Version < 544 Then
                    HAT560DataNum = 3
                End If

                ' The second block lands at InData index 51, right after the first block. Its
                ' result only moves the progress bar: ReadConifg becomes True once the first block
                ' succeeds, whether or not this read does.
                If ReadWriteData(ModAddr, 3, HAT560_RConfig_InitAddr + HAT560_WConfig_Addr2, HAT560DataNum) Then
                    If showBar = True Then
                        If NowWrite Then
                            FrmMain.ToolStripProgressBar1.Value = 30
                        Else
                            FrmMain.ToolStripProgressBar1.Value = 90
                        End If
                    End If
                End If
                ReadConifg = True
            End If

        Else

            SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "####################读取520、530配置开始")

            If showBar = True Then
                If NowWrite Then
                    FrmMain.ToolStripProgressBar1.Value = 10
                Else
                    FrmMain.ToolStripProgressBar1.Value = 20
                End If
            End If

            ' The 520/530 blocks start at 1000, 1100, 1500 and 1600. ReadWriteData places them at
            ' the PY_Timers, PY_System, PY_Output and PY_Module offsets of InData, and any failed
            ' block ends the function with False.
            If ReadWriteData(ModAddr, 3, 1000, 12) Then
                If showBar = True Then
                    If NowWrite Then
                        FrmMain.ToolStripProgressBar1.Value = 15
                    Else
                        FrmMain.ToolStripProgressBar1.Value = 40
                    End If
                End If
            Else
                ReadConifg = False
                Exit Function
            End If

            If ReadWriteData(ModAddr, 3, 1100, 23) Then
                If showBar = True Then
                    If NowWrite Then
                        FrmMain.ToolStripProgressBar1.Value = 20
                    Else
                        FrmMain.ToolStripProgressBar1.Value = 70
                    End If
                End If
            Else
                ReadConifg = False
                Exit Function
            End If

            If ReadWriteData(ModAddr, 3, 1500, 2) Then
                If showBar = True Then
                    If NowWrite Then
                        FrmMain.ToolStripProgressBar1.Value = 25
                    Else
                        FrmMain.ToolStripProgressBar1.Value = 85
                    End If
                End If
            Else
                ReadConifg = False
                Exit Function
            End If

            ' HAT530N at version 27 or later has six registers in the 1600 block; every other case
            ' reads four.
            If ContrMonitorName = "HAT530N" And version >= 27 Then
                If ReadWriteData(ModAddr, 3, 1600, 6) Then
                    If showBar = True Then
                        If NowWrite Then
                            FrmMain.ToolStripProgressBar1.Value = 30
                        Else
                            FrmMain.ToolStripProgressBar1.Value = 95
                        End If
                    End If
                Else
                    ReadConifg = False
                    Exit Function
                End If
            Else
                If ReadWriteData(ModAddr, 3, 1600, 4) Then
                    If showBar = True Then
                        If NowWrite Then
                            FrmMain.ToolStripProgressBar1.Value = 30
                        Else
                            FrmMain.ToolStripProgressBar1.Value = 95
                        End If
                    End If
                Else
                    ReadConifg = False
                    Exit Function
                End If
            End If
            ReadConifg = True

        End If
        Return ReadConifg
    End Function

#Region " USB通讯部分子程序 "
    ''' <summary>
    ''' 向485或USB通讯口写入或读取数据，自动实现传输协议 ，
    ''' ByteNum==0表示按地址内容帧模式，
    ''' ByteNum<>0表示有多少字节就有多少帧,函数内部自动实现
    ''' </summary>
    ''' <param name="Addr"></param>
    ''' <param name="FunNum"></param>
    ''' <param name="StartAddr"></param>
    ''' <param name="DataLeng"></param>
    ''' <param name="ByteNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadWriteData(ByVal Addr As Byte, ByVal FunNum As Byte, _
    ByVal StartAddr As UInt16, ByVal DataLeng As UInt16, _
    Optional ByVal ByteNum As UInt16 = 0) As Boolean

        SmartGen.Common.debugPrint("#############")
        Dim Byt_S() As Byte, PacketLength As UInt16, DatLen As UInt16
        Dim i As UInt16, Success As Boolean
        Dim ComRetry As Byte, StartD As UInt16
        Dim myStartTimer As Long

        SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData波特率" & COM.BaudRate & "   停止位" & CInt(COM.StopBits) & "   校验位" & CInt(COM.Parity) & "   功能码" & FunNum & "   起始地址" & vbTab & CUInt(StartAddr) & "长度" & CUInt(DataLeng))

        ' ComDataBegin counts registers already fetched in earlier packets. It offsets both the
        ' request start address and the InData index, so a long read fills InData contiguously.
        Dim ComDataBegin As UInt16 = 0
        Dim Num_TemOne As UInt16 'modbus一帧数据中，除了数据内容外的数量，从第2个字节（地址之后）到倒数第3字节，
        Dim ReDataAddr_TemOne As Byte 'modbus一帧数据中，第二帧数据放入Idata数组的起始位置

        ' ComRetry is a single budget of three attempts for the whole call, not per packet: it is
        ' not reset when the next packet starts.
        ComRetry = 3
        ReDataAddr_TemOne = 3
        StartD = 0

        ' Any runtime error jumps to EndErr with Success still False, which sets ComData_Err.
        ' Com_Hold stays True while the exchange runs.
        On Error GoTo EndErr
        Com_Hold = True
L222:
        ' Over USB the address byte carries a rolling sequence number instead of ModAddr: YzCode
        ' cycles 1, 2, ... 255 and then back to 1, since it is reset to 0 at 255 before the
        ' increment.
        If USB_Com Then
            DatLen = 93      '如果是U盘通讯，帧长不能超过96个
            If YzCode = Byte.MaxValue Then YzCode = 0
            YzCode += 1
            Addr = YzCode
        Else
            DatLen = 120   '如果是232或485通讯，帧长不能超过128个
        End If
        ' Only function 3 has its length field capped at DatLen; other codes send the whole
        ' DataLeng in one length field. Example: a serial read of 200 registers asks first for
        ' 120, then for the remaining 80.
        If DataLeng > DatLen And FunNum = 3 Then    '如果是读数据功能码，则不能超帧长，大于帧长时只取帧长
            PacketLength = DatLen                   '帧长
        Else
            PacketLength = DataLeng                 '字节长
        End If

' L3 repeats the same packet after a CRC mismatch, while L222 starts the next packet with a
' recomputed packet length.
L3:
        Success = False
        If Com_Err Then GoTo EndErr

        'modbus一帧数据中，除了数据内容外的数量，从第2个字节（地址之后）到倒数第3字节，
        '如写寄存器，一帧=地址+功能码+2个起始地址+2个数据内容+2个crc校验（8个字节）
        'byte个数= 一帧发送字节总数 - 1，只发送数据内容
        '          一帧接收字节总数 - 5，只接收数据内容
        '          对于线圈的在后面计算，此处不考虑

        If ByteNum = 0 Then
            ' Expected reply size for a register read: PacketLength 51 gives 51 × 2 + 5 = 107
            ' bytes (address, function, byte count, 102 data bytes, two CRC bytes). Of these, 102
            ' are copied into InData starting at reply byte 3.
            If FunNum = 3 Or FunNum = 11 Then '发送3帧 ，读，接收5帧
                ByteNum = PacketLength * 2 + 5
                Num_TemOne = ByteNum - 5
                ReDataAddr_TemOne = 3
            ElseIf FunNum = 1 Then        '发送3帧 ，接收5帧
                ' Coil reads pack eight coils per byte, rounded up: 20 coils give 20 \ 8 + 1 = 3
                ' data bytes and an 8-byte reply.
                ByteNum = IIf(PacketLength Mod 8 = 0, PacketLength \ 8, PacketLength \ 8 + 1) + 5 '发送多少帧用一个字节表示，收多少字节
                Num_TemOne = ByteNum - 5
                ReDataAddr_TemOne = 3
            ElseIf FunNum = 5 Then        '写线圈8+6=14个字节 
                ' Single writes expect an 8-byte echo. Num_TemOne of 2 copies one register, from
                ' byte 4 for function 5 and from byte 3 for function 6.
                ByteNum = 1 * 8          '1，写1个数据，固定发送8字节，接收8字节
                Num_TemOne = ByteNum - 6
                ReDataAddr_TemOne = 4
            ElseIf FunNum = 6 Then        '发送8-2字节 ，接收6个字节
                ByteNum = 1 * 8          '1，写1个数据，固定发送8字节，接收8字节
                Num_TemOne = ByteNum - 6
                ReDataAddr_TemOne = 3
            End If
        Else
            ' A caller-given ByteNum is the full reply length, and five bytes of framing are
            ' subtracted from it. So 41 leaves 36 data bytes (18 registers), and 45 leaves 40 (20
            ' registers).
            If FunNum = 12 Then
                Num_TemOne = ByteNum - 5
                ReDataAddr_TemOne = 3
            Else
                Num_TemOne = ByteNum - 5
                ReDataAddr_TemOne = 3
            End If
        End If
        ' Every request is the same eight-byte frame: address, function, start address high and
        ' low, length high and low, then the CRC low byte followed by the high byte.
        Byt_S = New Byte(7) {} '6--7
        Byt_S(0) = Addr
        Byt_S(1) = FunNum
        Byt_S(2) = CByte((StartAddr + ComDataBegin) >> 8)
        Byt_S(3) = CByte((StartAddr + ComDataBegin) And &HFF)
        Byt_S(4) = CByte(PacketLength >> 8)
        Byt_S(5) = CByte(PacketLength And &HFF)
        ' The CRC pair starts at &HFFFF and is fed each header byte in order, as the Modbus CRC-16
        ' requires.
        CRCH = 255
        CRCL = 255
        Calc_CRC(Byt_S(0))
        Calc_CRC(Byt_S(1))
        Calc_CRC(Byt_S(2))
        Calc_CRC(Byt_S(3))
        Calc_CRC(Byt_S(4))
        Calc_CRC(Byt_S(5))
        Byt_S(6) = CRCL
        Byt_S(7) = CRCH

        'modbus协议中发送帧
        SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData" & IIf(USB_Com, "USB", "COM") & "发送数据" & vbTab & ByteArray2HexString(Byt_S))

        ' A zero from WriteReport counts as a failed send and ends the call without retrying.
        If USB_Com Then
            If USB_HID.WriteReport(Byt_S) = 0 Then '.ControlTransfer发送数据
                GoTo EndErr
            End If
        Else
            ' Both buffers are emptied before each write, so bytes left from an earlier or aborted
            ' exchange cannot be mistaken for this reply.
            COM.WriteTimeout = 1000
            COM.ReadTimeout = 3000
            COM.DiscardOutBuffer()
            COM.DiscardInBuffer()

            COM.Write(Byt_S, Offset:=0, Count:=8) '每次发送8个字节后，下位机就根据地址码判断需要发什么数据，并发送，ByteNum是期望收到的字节个数
        End If

        '此处是针对异常情况出现时期望收到的字节个数
        If ByteNum = 0 Then
            ' When no reply size is known (a function code not listed above and no ByteNum), the
            ' call only sends and returns False.
            Return Success                                  '如果只发送不接收，则退出
            '此处是读取寄存器的，期望收到的字节个数
        Else
            ' The receive buffer is sized to the exact expected reply; the CRC check below reads
            ' the last two of these bytes.
            ReDim Byt_S(ByteNum - 1) '此处定义的数组大小为期望收到的字节个数
        End If

        ' The fixed pause below lasts 1,100,000 ticks, which is 110 ms since a tick is 100 ns. It
        ' pumps messages so the UI stays responsive before polling for the reply.
        myStartTimer = Now().Ticks
        Tmr_Rxd_Flag = False
        ' The 2110 ms timeout counts from here, so it includes the 110 ms pause.
        Tmr_Rxd.Interval = 2110
        Tmr_Rxd.Enabled = True

        Do
            ' 延时 
            If Now().Ticks - myStartTimer > 1100000 Then
                ' 超时退出
                Exit Do
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop


        ' USB: polls ReadReport until it fills Byt_S or the timer raises Tmr_Rxd_Flag.
        If USB_Com Then
            Do
                If Tmr_Rxd_Flag = True Then

                    Exit Do
                Else
                    If USB_HID.ReadReport(Byt_S) Then
                        Exit Do
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False
        Else
            ' Serial: waits until exactly ByteNum bytes are buffered. A shorter or longer reply is
            ' only ended by the timeout.
            Do
                If Tmr_Rxd_Flag = True Then
                    Exit Do
                Else
                    If COM.BytesToRead = ByteNum Then Exit Do
                End If
                System.Windows.Forms.Application.DoEvents()
            Loop
            Tmr_Rxd.Enabled = False


            ' With fewer than three buffered bytes nothing is read, and Byt_S keeps the zeros from
            ' ReDim when it goes to the CRC check.
            If COM.BytesToRead >= 3 Then
                COM.Read(Byt_S, 0, ByteNum)     '长度不足的被移位了
                COM.DiscardInBuffer()
            End If
        End If

        SmartGen.Common.debugPrint(Format(Now(), "yyyy-MM-dd HH:mm:ss.fff").ToString & "ReadWriteData收到数据" & vbTab & ByteArray2HexString(Byt_S))


        ' The CRC is recomputed over everything except the last two bytes and compared with them,
        ' low byte first.
        CRCH = 255
        CRCL = 255
        For i = 0 To ByteNum - 3
            Calc_CRC(Byt_S(i))
            System.Windows.Forms.Application.DoEvents()
        Next

        ' InData is guaranteed at least 59 entries (indices 0 to 58) before any copy; the loop
        ' below grows it further when a block runs past the end.
        If InData Is Nothing OrElse InData.Length < 59 Then ReDim Preserve InData(0 To 58)

        '寄存器读写需要根据读写的功能码，来判断开始放入数据的数组下标
        If ComCmd.RConfig Or ComCmd.RModeConfig Or ComCmd.WConfig Then
            Select Case StartAddr
                Case HAT560_RConfig_InitAddr
                    StartD = 0
                Case HAT560_RConfig_InitAddr + HAT560_WConfig_Addr2
                    StartD = 51
                Case 1000
                    StartD = PY_Timers
                Case 1100
                    StartD = PY_System
                Case 1500
                    StartD = PY_Output
                Case 1600
                    StartD = PY_Module
            End Select
        Else
            StartD = 0
        End If

        '修改 返回功能码赋值
        Return_FunNum = (CUShort(Byt_S(1)) << 8) + Byt_S(2)

        If Byt_S(ByteNum - 2) = CRCL And Byt_S(ByteNum - 1) = CRCH Then

            ' Each pair of data bytes becomes one big-endian register: bytes &H02 and &H08 at
            ' reply offsets 3 and 4 give InData(StartD) = &H0208.
            For i = 0 To Num_TemOne - 1 Step 2    '此循环为了将收到的传感器值放入到InDate数组，按照两个字节转换为数组里面下标的一

                If StartD + i \ 2 + ComDataBegin > InData.GetLength(0) - 1 Then
                    ReDim Preserve InData(0 To StartD + i \ 2 + ComDataBegin)
                End If
                InData(StartD + i \ 2 + ComDataBegin) = Byt_S(i + ReDataAddr_TemOne) '数组从第3个字节开始放入，
                InData(StartD + i \ 2 + ComDataBegin) = CUShort(InData(StartD + i \ 2 + ComDataBegin) << 8) + Byt_S(i + ReDataAddr_TemOne + 1) '左移八位，其实就是入两个数据，inDate数组数目增加两个
            Next

            Success = True
        End If

        ' Each failure costs one of the three attempts, and the third failure ends the call
        ' through EndErr.
        If Not Success Then
            ComRetry -= 1
            If ComRetry > 0 Then GoTo L3 Else GoTo EndErr
        End If
        ' After a good packet a split read continues. ComDataBegin advances by DatLen and DataLeng
        ' shrinks by it, and ByteNum is cleared so the reply size is recomputed for the shorter
        ' next packet.
        If DataLeng > DatLen And FunNum <> 1 And FunNum <> 5 And FunNum <> 6 Then
            ComDataBegin = ComDataBegin + DatLen
            DataLeng = DataLeng - DatLen
            ByteNum = 0
            GoTo L222
        End If


EndErr:
        ' ComData_Err mirrors the result for callers that check the flag instead of the return
        ' value, and Com_Hold is released on every path that reaches here.
        If Not Success Then ComData_Err = True Else ComData_Err = False

        Com_Hold = False
        Return Success
    End Function

    ''' <summary>
    ''' Timer控件用于接收超时
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub Tmr_Rxd_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tmr_Rxd.Tick
        ' Disabling the timer here makes each arming a one-shot timeout; the waiting loops see
        ' only the flag.
        Tmr_Rxd_Flag = True '置接收超时标志
        Tmr_Rxd.Enabled = False
    End Sub

    ''' <summary>
    ''' 计算CRC校验
    ''' </summary>
    ''' <param name="Va"></param>
    ''' <remarks></remarks>
    Public Sub Calc_CRC(ByVal Va As Byte)
        Dim i As Integer
        ' Processes one byte of the Modbus CRC-16. The byte is XORed into the low half of the
        ' CRCH:CRCL pair, then eight right shifts follow, each XORing in &HA001 (CRCH with &HA0,
        ' CRCL with &H01) when the bit shifted out was 1.
        CRCL = CRCL Xor Va
        For i = 0 To 7
            If (CRCL And 1) = 1 Then
                ShiftR(CRCH, CRCL)
                CRCH = CRCH Xor &HA0
                CRCL = CRCL Xor &H1
            Else
                ShiftR(CRCH, CRCL)
            End If
        Next
    End Sub

    ''' <summary>
    ''' CRC移位
    ''' </summary>
    ''' <param name="VH"></param>
    ''' <param name="VL"></param>
    ''' <remarks></remarks>
    Public Sub ShiftR(ByRef VH As Byte, ByRef VL As Byte)
        ' Shifts the 16-bit value held as VH:VL right by one, carrying bit 0 of VH into bit 7 of
        ' VL; for example &H01:&H00 becomes &H00:&H80.
        VL = VL \ 2
        If (VH And 1) = 1 Then VL = VL Or &H80
        VH = VH \ 2
    End Sub

    ''' <summary>
    ''' 对变量的某个BIT置值
    ''' </summary>
    ''' <param name="Checked"></param>
    ''' <param name="a"></param>
    ''' <param name="b"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BitSet(ByVal Checked As Boolean, ByVal a As UInt16, ByVal b As UInt16) As UInt16
        ' Only the low four bits of b select the bit, so b = 17 acts on bit 1. Example:
        ' BitSet(True, &H0001, 3) returns &H0009, and BitSet(False, &H000F, 17) returns &H000D.
        Return (IIf(Checked, a Or CType(1 << (b And &HF), UInt16), a And (Not CType(1 << (b And &HF), UInt16))))
    End Function

    ''' <summary>
    ''' 判断某个变量的某个BIT 
    ''' </summary>
    ''' <param name="D"></param>
    ''' <param name="D1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BitDataN(ByVal D As UInt16, ByVal d1 As UInt16) As Boolean
        ' Looks up BitData(D) and tests bit d1 And &HF of it, so bit indices wrap within 0 to 15.
        Return IIf((CType(BitData(D) >> (d1 And &HF), UInt16) And 1) = 1, True, False)
    End Function

    ''' <summary>
    '''将秒数据转化为可读的时间格式；小于60秒时按秒读取，小于3600秒时按分+秒读取，小于86400秒时按时+分+秒读取，否则按天+时+分+秒读取
    ''' </summary>
    ''' <param name="Sec"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DisTime(ByVal Sec As UInt32, Optional ByVal multiple As Decimal = 1) As String

        Dim TimeValue As Decimal
        Dim TempString() As String

        ' multiple scales raw counts to seconds, so Sec 125 with multiple 0.1 gives 12.5 and the
        ' result "12.5s". Fractional seconds stay in the seconds part, while the larger units use
        ' whole values.
        TimeValue = multiple * Sec

        If TimeValue < 60 Then
            Return TimeValue & "s"
        ElseIf TimeValue < 3600 Then
            ' Minutes branch: 125 gives "2m 5s", and 120 gives "2m " with a trailing space.
            If TimeValue Mod 60 = 0 Then
                Return CLng(Int(TimeValue)) \ 60 & "m "
            Else
                Return CLng(Int(TimeValue)) \ 60 & "m " & TimeValue Mod 60 & "s"
            End If
        ElseIf TimeValue < 86400 Then
            ' The hours branch drops zero parts: 3725 gives "1h 2m 5s", 3605 gives "1h 5s", 3720
            ' gives "1h 2m ", and 3600 gives "1h ".
            If CLng(Int(TimeValue Mod 3600)) \ 60 = 0 Then
                If TimeValue Mod 3600 Mod 60 = 0 Then
                    Return CLng(Int(TimeValue)) \ 3600 & "h "
                Else
                    Return CLng(Int(TimeValue)) \ 3600 & "h " & TimeValue Mod 3600 Mod 60 & "s"
                End If
            Else
                If TimeValue Mod 3600 Mod 60 = 0 Then
                    Return CLng(Int(TimeValue)) \ 3600 & "h " & CLng(Int(TimeValue Mod 3600)) \ 60 & "m "
                Else

                    TempString = {CLng(Int(TimeValue)) \ 3600, "h ", CLng(Int(TimeValue Mod 3600)) \ 60, "m ", TimeValue Mod 3600 Mod 60, "s"}
                    Return String.Concat(TempString)
                End If
            End If
        Else
            ' From one day up, each of hours, minutes and seconds is left out when zero: 90061
            ' gives "1d 1h 1m 1s", and 86460 gives "1d 1m ".
            Return CLng(Int(TimeValue)) \ 86400 & "d " _
            & IIf(CLng(Int(TimeValue Mod 86400)) \ 3600 = 0, "", CLng(Int(TimeValue Mod 86400)) \ 3600 & "h ") _
            & IIf(CLng(Int(TimeValue Mod 86400 Mod 3600)) \ 60 = 0, "", CLng(Int(TimeValue Mod 86400 Mod 3600)) \ 60 & "m ") _
            & IIf(TimeValue Mod 86400 Mod 3600 Mod 60 = 0, "", TimeValue Mod 86400 Mod 3600 Mod 60 & "s")

        End If

    End Function

    ''' <summary>
    ''' 初始页面语言选择
    ''' </summary>
    ''' <param name="languageName"></param>
    ''' <param name="frm"></param>
    ''' <remarks></remarks>
    Public Sub changeLanguage(ByVal languageName As String, ByVal frm As Form)
        Try
            ' The language is applied to the form and then to each of its current MDI children;
            ' any failure is rethrown to the caller.
            LanguageHelper.SetLanguage(languageName, frm)
            For Each f As Form In frm.MdiChildren
                LanguageHelper.SetLanguage(languageName, f)
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' 读取初始化文件
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReadInitValue()

        Dim NoValue As Boolean = False

        Try
            ' This slot layout of InitValue is shared with SaveConfig and the rest of the module:
            ' 0 is the model name, 1 the language ("0" selects the Chinese texts), 2 the port name
            ' or "USB", and 3 to 5 the values mirrored into OperatePW. A missing model defaults to
            ' HAT560N.
            InitValue(0) = IIf(My.Settings.ModName Is Nothing, "HAT560N", My.Settings.ModName)
            ' Stored names without the N suffix are upgraded, so "HAT530" becomes "HAT530N", and
            ' HAT553V is mapped to HAT553LT. These match the names ReadMoudleInfo produces.
            If InitValue(0) = "HAT520" Or InitValue(0) = "HAT530" Or InitValue(0) = "HAT560" Then
                InitValue(0) += "N"
            End If

            If InitValue(0) = "HAT553V" Then
                InitValue(0) = "HAT553LT"
            End If

            InitValue(1) = IIf(My.Settings.Languange Is Nothing, "0", My.Settings.Languange)
            Language = IIf(My.Settings.Languange Is Nothing, "0", My.Settings.Languange)
           
            InitValue(2) = IIf(My.Settings.COM Is Nothing, "COM1", My.Settings.COM)

            InitValue(3) = My.Settings.Technician1
            InitValue(4) = My.Settings.Technician2
            InitValue(5) = My.Settings.Engineer
            
            ' OperatePW is the working copy; SaveConfig writes it back into slots 3 to 5 before
            ' saving.
            OperatePW(0, 0) = InitValue(3)
            OperatePW(0, 1) = InitValue(4)
            OperatePW(1, 0) = InitValue(5)
            _BaudRate = My.Settings.BaudRate
            _Parity = My.Settings.Parity
            _StopBits = My.Settings.StopBits
            ' The HID device path is restored alongside the serial parameters.
            SmartGen.USB_HID.DevicePath = My.Settings.HidDevice

        Catch ex As Exception

            ' Any exception while reading settings switches to the fallback values below.
            NoValue = True

        End Try

        Try
            ' Fallback: model HAT553, language "0", USB link, 9600 baud, no parity and two stop
            ' bits. Slots 3 to 5 and OperatePW keep whatever was read before the failure.
            If NoValue = True Then
                InitValue(0) = "HAT553"
                InitValue(1) = "0"


                Language = "0"
                InitValue(2) = "USB"

                _BaudRate = 9600
                _Parity = Parity.None
                _StopBits = 2

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inverse of ReadInitValue. It first copies OperatePW into InitValue slots 3 to 5, so edits
    ''' made through OperatePW are what gets stored. It then writes every slot plus the serial and
    ''' HID parameters and saves the settings.
    ''' </summary>
    Public Sub SaveConfig()

        InitValue(3) = OperatePW(0, 0)
        InitValue(4) = OperatePW(0, 1)
        InitValue(5) = OperatePW(1, 0)

        My.Settings.ModName = InitValue(0)
        My.Settings.Languange = InitValue(1)
        My.Settings.COM = InitValue(2)

        My.Settings.Technician1 = InitValue(3)
        My.Settings.Technician2 = InitValue(4)
        My.Settings.Engineer = InitValue(5)
        My.Settings.BaudRate = _BaudRate
        My.Settings.Parity = _Parity
        My.Settings.StopBits = _StopBits
        My.Settings.HidDevice = SmartGen.USB_HID.DevicePath
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' 根据函数数字返回数字信号的字符串
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DInItemStr(ByVal data As UInt16) As String
        Dim a As String
        Try
            ' Returns the ParaSet.Input_C entry for the given function number.
            a = ParaSet.Input_C(data)
        Catch ex As Exception
            a = ParaSet.Input_C(data)
        End Try
        Return a
    End Function

    ''' <summary>
    ''' 根据函数数字返回数字信号的字符串
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OutItemStr(ByVal data As UInt16) As String
        Return ParaSet.Output_C(data)
    End Function

    ''' <summary>
    ''' 得到某个变量某个BIT的状态
    ''' </summary>
    ''' <param name="D"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BitState(ByVal Data As UInt16, ByVal D As UInt16) As Boolean
        ' D Mod 16 keeps the bit index within the word: BitState(&H0020, 5) is True, and
        ' BitState(&H0020, 21) tests the same bit.
        Return IIf((CType(Data >> (D Mod 16) And 1, UInt16)) = 1, True, False)
    End Function

    ''' <summary>
    ''' The lamp follows bit N1 of BitData(N). A set bit shows the lit image. A clear bit shows the
    ''' unlit image when IsShow is True (leaving Visible as it was), and hides the box otherwise.
    ''' </summary>
    Public Sub SetLed(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox, Optional ByVal IsShow As Boolean = False) '将读到的指示信号在界面上显示出来
        If BitState(BitData(N), N1) Then
            Pic.Visible = True
            Pic.Image = My.Resources.LED亮
        Else
            If IsShow Then
                Pic.Image = My.Resources.Green_Ulight
            Else
                Pic.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as SetLed, but reads the word from RealTimeData instead of BitData.
    ''' </summary>
    Public Sub SetLed520(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox, Optional ByVal IsShow As Boolean = False) '将读到的指示信号在界面上显示出来
        If BitState(RealTimeData(N), N1) Then
            Pic.Visible = True
            Pic.Image = My.Resources.LED亮
        Else
            If IsShow Then
                Pic.Image = My.Resources.Green_Ulight
            Else
                Pic.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the closed or open switch image for bit N1 of RealTimeData(N); SetInput below does the
    ''' same from BitData.
    ''' </summary>
    Public Sub SetInput530(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox) '开关量输入
        If BitState(RealTimeData(N), N1) Then
            Pic.Image = My.Resources.开关_合
        Else
            Pic.Image = My.Resources.开关_断
        End If
    End Sub

    Public Sub SetInput(ByVal N As UInt16, ByVal N1 As UInt16, ByRef Pic As PictureBox) '开关量输入
        If BitState(BitData(N), N1) Then
            Pic.Image = My.Resources.开关_合
        Else
            Pic.Image = My.Resources.开关_断
        End If
    End Sub

    ''' <summary>
    ''' InitValue(1) is the language slot. "0" compares equal to 0 and selects the Chinese table;
    ''' any other value selects the English one.
    ''' </summary>
    Public Function Info(ByVal inftxt As ParaSet.info_Text) As String
        If InitValue(1) = 0 Then
            Return ParaSet.info_Text_C(inftxt)
        Else
            Return ParaSet.info_Text_E(inftxt)
        End If
    End Function

    ''' <summary>
    ''' 读取事件记录
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReadEventlog() As Boolean
        '地址
        '功能码
        'CRC_L
        'CRC_H
        Dim i As Integer
        Dim j As Byte, EventNum As Byte, RNum As Byte
        ' Function 12 with a 7-byte reply returns one register. Its high byte is the number of
        ' stored events, and its low byte is RNum, the record index the reading starts below.
        If ReadWriteData(ModAddr, 12, 0, 0, 7) = False Then Return False
        EventNum = InData(0) >> 8
        RNum = InData(0) And &HFF
        ' With no events, EventLog is reset to a one-cell array and Button1 on Frm_Event is
        ' enabled without touching the progress bar.
        If EventNum = 0 Then
            ReDim EventLog(0 To 0, 0)
            Frm_Event.Button1.Enabled = True
            Return True
        End If

        FrmMain.ToolStripProgressBar1.Visible = True
        FrmMain.ToolStripProgressBar1.Value = 10
        ' One row per event with nine columns, of which ReadEvent fills columns 0 to 7.
        ReDim EventLog(0 To EventNum - 1, 0 To 8)
        j = 0
        ' Below 50 events, only records RNum - 1 down to 0 are read. From 50 on the indices wrap:
        ' with EventNum 50 and RNum 12, the requests go to 11 down to 0 and then 49 down to 12, so
        ' each of the 50 slots is read once.
        If EventNum < 50 Then
            For i = RNum To 1 Step -1
                ' Each record is fetched separately as a 41-byte reply (18 registers into InData).
                ' It is turned into row j at once, before the next request overwrites InData.
                If ReadWriteData(ModAddr, 12, i - 1, 1, 41) = False Then Return False
                ReadEvent(j)
                j += 1
                ' Progress runs from 10 to 100: after 25 of 50 events it shows 10 + 90 × 25 \ 50 =
                ' 55.
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next
        Else
            For i = RNum To 1 Step -1
                If ReadWriteData(ModAddr, 12, i - 1, 1, 41) = False Then Return False
                ReadEvent(j)
                j += 1
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next

            For i = EventNum To RNum + 1 Step -1
                If ReadWriteData(ModAddr, 12, i - 1, 1, 41) = False Then Return False
                ReadEvent(j)
                j += 1
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next
        End If

        FrmMain.ToolStripProgressBar1.Value = 100
        ' Frm_Event.ReadLog is called only after every requested record was read. A failed request
        ' returns False and leaves EventLog partly filled.
        Frm_Event.ReadLog()

        Return True
    End Function


    ''' <summary>
    ''' Follows the same walk as ReadEventlog, but each record is a 45-byte reply giving 20
    ''' registers. Rows are built by ReadEvent560, which also reads InData(18) and InData(19).
    ''' </summary>
    Public Function ReadEventlog560() As Boolean
        '地址
        '功能码
        'CRC_L
        'CRC_H
        Dim i As Integer
        Dim j As Byte, EventNum As Byte, RNum As Byte
        If ReadWriteData(ModAddr, 12, 0, 0, 7) = False Then Return False
        EventNum = InData(0) >> 8
        RNum = InData(0) And &HFF
        If EventNum = 0 Then
            ReDim EventLog(0 To 0, 0)
            Frm_Event.Button1.Enabled = True
            Return True
        End If

        FrmMain.ToolStripProgressBar1.Visible = True
        FrmMain.ToolStripProgressBar1.Value = 10
        ReDim EventLog(0 To EventNum - 1, 0 To 8)
        j = 0
        If EventNum < 50 Then
            For i = RNum To 1 Step -1
                If ReadWriteData(ModAddr, 12, i - 1, 1, 45) = False Then Return False
                ReadEvent560(j)
                j += 1
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next
        Else
            For i = RNum To 1 Step -1
                If ReadWriteData(ModAddr, 12, i - 1, 1, 45) = False Then Return False
                ReadEvent560(j)
                j += 1
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next

            For i = EventNum To RNum + 1 Step -1
                If ReadWriteData(ModAddr, 12, i - 1, 1, 45) = False Then Return False
                ReadEvent560(j)
                j += 1
                FrmMain.ToolStripProgressBar1.Value = 10 + 90 * j \ EventNum
            Next
        End If

        FrmMain.ToolStripProgressBar1.Value = 100
        Frm_Event.ReadLog()

        Return True
    End Function

    ''' <summary>
    ''' 将事件存入事件数组，在事件页显示
    ''' </summary>
    ''' <param name="Num"></param>
    ''' <remarks></remarks>
    Private Sub ReadEvent(ByVal Num As Integer)

        ' The timestamp is held as two-digit fields and printed with Hex, so a byte of &H23 shows
        ' as 23. Year and month come from InData(0), day and hour from InData(1), and minute and
        ' second from InData(2), with "20" prefixed to the year and the time on a second line.
        EventLog(Num, 0) = "20" & Hex(InData(0) >> 8).PadLeft(2, "0") & "/" & Hex(InData(0) And &HFF).PadLeft(2, "0") & "/" & Hex(InData(1) >> 8).PadLeft(2, "0") & vbCrLf & Hex(InData(1) And &HFF).PadLeft(2, "0") & ":" & Hex(InData(2) >> 8).PadLeft(2, "0") & ":" & Hex(InData(2) And &HFF).PadLeft(2, "0")
        ' Columns 1 and 2 list three raw readings each (InData 3 to 5 and 6 to 8). Columns 3 and 4
        ' divide InData(12) and InData(13) by ten, so 503 shows as 50.3.
        EventLog(Num, 1) = "UA1=" & CUInt(InData(3)) & vbCrLf & "UB1=" & CUInt(InData(4)) & vbCrLf & "UC1=" & CUInt(InData(5))
        EventLog(Num, 2) = "UA1=" & CUInt(InData(6)) & vbCrLf & "UB1=" & CUInt(InData(7)) & vbCrLf & "UC1=" & CUInt(InData(8))
        EventLog(Num, 3) = Format(InData(12) / 10, "0.0")
        EventLog(Num, 4) = Format(InData(13) / 10, "0.0")

        ' InData(16) holds the event type. The two bytes of InData(17) hold the first-path code
        ' (low byte) and the second-path code (high byte).
        EventLog(Num, 5) = Event_Type(InData(16))
        EventLog(Num, 6) = Event_U1_Type(InData(17) And &HFF)
        EventLog(Num, 7) = Event_U2_Type(InData(17) >> 8)
    End Sub


    Private Sub ReadEvent560(ByVal Num As Integer)

        EventLog(Num, 0) = "20" & Hex(InData(0) >> 8).PadLeft(2, "0") & "/" & Hex(InData(0) And &HFF).PadLeft(2, "0") & "/" & Hex(InData(1) >> 8).PadLeft(2, "0") & vbCrLf & Hex(InData(1) And &HFF).PadLeft(2, "0") & ":" & Hex(InData(2) >> 8).PadLeft(2, "0") & ":" & Hex(InData(2) And &HFF).PadLeft(2, "0")
        EventLog(Num, 1) = "UA1=" & CUInt(InData(3)) & vbCrLf & "UB1=" & CUInt(InData(4)) & vbCrLf & "UC1=" & CUInt(InData(5))
        EventLog(Num, 2) = "UA1=" & CUInt(InData(6)) & vbCrLf & "UB1=" & CUInt(InData(7)) & vbCrLf & "UC1=" & CUInt(InData(8))
        EventLog(Num, 3) = Format(InData(12) / 10, "0.0")
        EventLog(Num, 4) = Format(InData(13) / 10, "0.0")

        ' Type 9 events also carry the two switch states in InData(18) and InData(19): 1 means
        ' closed, 0 means open, and any other value leaves that half of the text out.
        If InData(16) = 9 Then
            Dim tempStr As String = ""
            If InitValue(1) = 0 Then
                If InData(18) = 1 Then
                    tempStr = "(1#合闸,"
                ElseIf InData(18) = 0 Then
                    tempStr = "(1#分闸,"

                End If

                If InData(19) = 1 Then
                    tempStr = tempStr + "2#合闸)"
                ElseIf InData(19) = 0 Then
                    tempStr = tempStr + "2#分闸)"

                End If
                EventLog(Num, 5) = Event_Type(InData(16)) & vbCrLf & tempStr
            Else
                If InData(18) = 1 Then
                    tempStr = "(1# Closed,"
                ElseIf InData(18) = 0 Then
                    tempStr = "(1# Shut,"

                End If

                If InData(19) = 1 Then
                    tempStr = tempStr + "2# Closed)"
                ElseIf InData(19) = 0 Then
                    tempStr = tempStr + "2# Shut)"

                End If
                EventLog(Num, 5) = Event_Type(InData(16)) & vbCrLf & tempStr

            End If
        Else
            EventLog(Num, 5) = Event_Type(InData(16))
        End If

        EventLog(Num, 6) = Event_U1_Type(InData(17) And &HFF)
        EventLog(Num, 7) = Event_U2_Type(InData(17) >> 8)
    End Sub

    ''' <summary>
    ''' 将触发事件类型转换为字符串
    ''' </summary>
    ''' <param name="TypeNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Event_Type(ByVal TypeNum As Byte) As String
        Dim temp As String = ""
        ' The language slot selects one of two parallel Select Case tables. Both map the same
        ' codes 0 to 17, and any other code returns an empty string.
        If InitValue(1) = 0 Then
            GoTo Loop1:
        Else
            GoTo Loop2:
        End If
Loop1:
        Select Case TypeNum
            Case 0
                temp = "一路合闸"
            Case 1
                temp = "二路合闸"
            Case 2
                temp = "一路合闸失败"
            Case 3
                temp = "二路合闸失败"
            Case 4
                temp = "一路分闸失败"
            Case 5
                temp = "二路分闸失败"
            Case 6
                temp = "一路开关报警"
            Case 7
                temp = "两路同时合闸故障"
            Case 8
                temp = "强制分断"
            Case 9
                temp = "上电记录"
            Case 10  '数字量输入事件
                temp = "一路已合闸"
            Case 11  '数字量输入事件
                temp = "一路已分闸"
            Case 12  '数字量输入事件
                temp = "二路已合闸"
            Case 13  '数字量输入事件
                temp = "二路已分闸"
            Case 14  '数字量输入事件
                temp = "一路电源故障"
            Case 15  '数字量输入事件
                temp = "二路电源故障"
            Case 16  '数字量输入事件
                temp = "一路电源复归"
            Case 17  '数字量输入事件
                temp = "二路电源复归"
        End Select
        Event_Type = temp
        Exit Function
Loop2:
        Select Case TypeNum
            Case 0
                temp = "1# Shut"
            Case 1
                temp = "2# Shut"
            Case 2
                temp = "1# Fail to Shut"
            Case 3
                temp = "2# Fail to Shut"
            Case 4
                temp = "1# Fail to Break off"
            Case 5
                temp = "2# Fail to Break off"
            Case 6
                temp = "1# switch Alarm"
            Case 7
                temp = "Simult. Dual Close"
            Case 8
                temp = "Breaking Compulsory"
            Case 9
                temp = "Power On Record"
            Case 10  '数字量输入事件
                temp = "1# Closed"
            Case 11  '数字量输入事件
                temp = "1# Shut"
            Case 12  '数字量输入事件
                temp = "2# Closed"
            Case 13  '数字量输入事件
                temp = "2# Shut"
            Case 14  '数字量输入事件
                temp = "1# Power Fail"
            Case 15  '数字量输入事件
                temp = "2# Power Fail"
            Case 16  '数字量输入事件
                temp = "1# Power return"
            Case 17  '数字量输入事件
                temp = "2# Power return"
        End Select
        Event_Type = temp
    End Function

    ''' <summary>
    ''' 将一路相关事件类型转换为字符串
    ''' </summary>
    ''' <param name="TypeNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Event_U1_Type(ByVal TypeNum As Byte) As String
        Dim temp As String = ""
        ' Codes 0 to 7 each map to one first-path condition in the chosen language; other codes
        ' give an empty string.
        If InitValue(1) = 0 Then
            GoTo Loop1:
        Else
            GoTo Loop2:
        End If
Loop1:
        Select Case TypeNum
            Case &H0
                temp = "一路过压"
            Case &H1
                temp = "一路缺相"
            Case &H2
                temp = "一路过频"
            Case &H3
                temp = "一路欠频"
            Case &H4
                temp = "一路欠压"
            Case &H5
                temp = "发电机开机"
            Case &H6
                temp = "一路相序错"
            Case &H7
                temp = "一路电压正常"
        End Select
        Event_U1_Type = temp
        Exit Function
Loop2:
        Select Case TypeNum
            Case &H0
                temp = "1# Over Volt"
            Case &H1
                temp = "1# Miss Phase"
            Case &H2
                temp = "1# Over Freq"
            Case &H3
                temp = "1# Below Freq"
            Case &H4
                temp = "1# Below Volt"
            Case &H5
                temp = "Gens Start"
            Case &H6
                temp = "1# reverse phase"
            Case &H7
                temp = "1# Volt normal"
        End Select
        Event_U1_Type = temp
    End Function

    ''' <summary>
    ''' 将二路相关事件类型转换为字符串
    ''' </summary>
    ''' <param name="TypeNum"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Event_U2_Type(ByVal TypeNum As Byte) As String
        Dim temp As String = ""
        ' Codes 0 to 7 each map to one second-path condition in the chosen language; other codes
        ' give an empty string.
        If InitValue(1) = 0 Then
            GoTo Loop1:
        Else
            GoTo Loop2:
        End If
Loop1:
        Select Case TypeNum
            Case &H0
                temp = "二路过压"
            Case &H1
                temp = "二路缺相"
            Case &H2
                temp = "二路过频"
            Case &H3
                temp = "二路欠频"
            Case &H4
                temp = "二路欠压"
            Case &H5
                temp = "负载过流"
            Case &H6
                temp = "二路相序错"
            Case &H7
                temp = "二路电压正常"
        End Select
        Event_U2_Type = temp
        Exit Function
Loop2:
        Select Case TypeNum
            Case &H0
                temp = "2# Over Volt"
            Case &H1
                temp = "2# Miss Phase"
            Case &H2
                temp = "2# Over Freq"
            Case &H3
                temp = "2# Below Freq"
            Case &H4
                temp = "2# Below Volt"
            Case &H5
                temp = "Over Current"
            Case &H6
                temp = "2# reverse phase"
            Case &H7
                temp = "2# Volt normal"
        End Select
        Event_U2_Type = temp
    End Function

    ''' <summary>
    ''' 设置下拉菜单项
    ''' </summary>
    ''' <param name="Cbo"></param>
    ''' <param name="Str_C"></param>
    ''' <param name="Str_E"></param>
    ''' <remarks></remarks>
    Public Sub CboAddItems(ByVal cbo As ComboBox, ByVal Str_C() As String, ByVal Str_E() As String)
        ' The list is cleared first, then filled from Str_C when the language slot is 0 and from
        ' Str_E otherwise.
        cbo.Items.Clear()
        If InitValue(1) = 0 Then
            cbo.Items.AddRange(Str_C)
        Else
            cbo.Items.AddRange(Str_E)
        End If
    End Sub

#End Region
#Region " 触发记录部分子程序 "
    ''' <summary>
    ''' Serial-only transfer for long writes. Function 9 sends a 10-byte command with a 32-bit start
    ''' address, and function 10 sends data taken from the hex string ByteNum in chunks of up to 104
    ''' hex characters. Each chunk waits for a fixed-size reply and checks its CRC. On failure it
    ''' repeats from L3, within a three-attempt budget shared by all chunks.
    ''' </summary>
    Public Function ReadWriteZiKu(ByVal Addr As Byte, ByVal FunNum As Byte, ByVal StartAddr As UInt64, ByVal DataLeng As UInt64, Optional ByVal ByteNum As String = "0") As Boolean

        Dim Byt_S(0) As Byte, PacketLength As UInt16, DatLen As UInt16
        Dim ComDataBegin As UInt16 = 0, i As UInt16, Success As Boolean
        Dim ComRetry As Byte = 3, StartD As Byte = 3
        Dim AddrDL As UInt64 = DataLeng

        On Error GoTo EndErr
        Com_Hold = True

L222:
        ' DataLeng counts hex characters here: 300 characters go out as chunks of 104, 104 and 92,
        ' that is 52, 52 and 46 bytes.
        DatLen = 104      '如果是232或485通讯，帧长不能超过128个
        If DataLeng > DatLen Then    '如果是读数据功能码，则不能超帧长，大于帧长时只取帧长
            PacketLength = DatLen                   '帧长
        Else
            PacketLength = DataLeng                 '字节长
        End If

        ' While a picture is written, each chunk adds 4 to the progress bar, keeping it below 100.
        If ComCmd.WritePicture Then
            If FrmMain.ToolStripProgressBar1.Value < 96 Then FrmMain.ToolStripProgressBar1.Value += 4
        End If

L3:
        Success = False
        If Com_Err Then GoTo EndErr    '通讯出错，退出函数 

        '输入写录波延时命令
        If FunNum = 9 Then '写触发源
            ' Function 9 frame: address, function, four start-address bytes (high first), two
            ' length bytes, then the CRC low and high bytes, ten bytes in all.
            ReDim Byt_S(9)    '
            Byt_S(0) = Addr
            Byt_S(1) = FunNum
            Byt_S(2) = CByte(StartAddr >> 24) '起始地址
            Byt_S(3) = CByte((StartAddr >> 16) And &HFF) '起始地址
            Byt_S(4) = CByte((StartAddr >> 8) And &HFF) '起始地址
            Byt_S(5) = CByte(StartAddr And &HFF) '起始地址
            Byt_S(6) = CByte(PacketLength >> 8)
            Byt_S(7) = CByte(PacketLength And &HFF)

            CRCH = 255
            CRCL = 255
            For i = 0 To 7
                Calc_CRC(Byt_S(i))
            Next
            Byt_S(8) = CRCL
            Byt_S(9) = CRCH

            '-------------------------------
        ElseIf FunNum = 10 Then   '写录波数据
            ''地址+功能码+2个起始地址+2个数据内容+2个crc校验（8个字节）
            ReDim Byt_S(7 + PacketLength / 2 + 1) '数量为功能码10后的帧数和数据的字节个数
            ' Function 10 frame: address, function, four address bytes, a byte count, the data
            ' bytes, then two CRC bytes, for 9 + PacketLength / 2 bytes in all.
            Byt_S(0) = Addr
            Byt_S(1) = FunNum
            ' ComDataBegin is in hex characters, so halving it gives the byte offset: the second
            ' 104-character chunk starts 52 bytes after StartAddr.
            Byt_S(2) = CByte(((StartAddr + ComDataBegin / 2)) >> 24) '起始地址
            Byt_S(3) = CByte(((StartAddr + ComDataBegin / 2)) >> 16 And &HFF) '起始地址
            Byt_S(4) = CByte(((StartAddr + ComDataBegin / 2)) >> 8 And &HFF) '起始地址
            Byt_S(5) = CByte((StartAddr + ComDataBegin / 2) And &HFF) '起始地址
            Byt_S(6) = CByte(PacketLength / 2)
            If PacketLength = 0 Then
                Byt_S(7) = CByte("&h" & ByteNum.Substring(2 * ComDataBegin, 2))
            Else
                If PacketLength / 2 >= 1 Then
                    ' Data byte i is parsed from character 2i + ComDataBegin and the one after it,
                    ' with "&h" prefixed so CByte reads them as hex.
                    For i = 0 To PacketLength / 2 - 1
                        Byt_S(7 + i) = CByte("&h" & ByteNum.Substring(2 * i + ComDataBegin, 2))      '存入发送数据
                    Next
                End If
            End If
            CRCH = 255
            CRCL = 255

            ' The CRC covers everything before the two CRC slots, header and data alike.
            For i = 0 To 6 + PacketLength / 2
                Calc_CRC(Byt_S(i))
            Next
            Byt_S(7 + PacketLength / 2) = CRCL
            Byt_S(8 + PacketLength / 2) = CRCH
        End If


        '------------------发送命令--------------------------
        COM.WriteTimeout = 1000
        ' Uses the same buffer clearing as ReadWriteData, so the reply check sees only bytes
        ' received after this write.
        COM.ReadTimeout = 1000
        COM.DiscardOutBuffer()
        COM.DiscardInBuffer()

        COM.Write(Byt_S, Offset:=0, Count:=Byt_S.Length) '每次发送8个字节后，下位机就根据地址码判断需要发什么数据，并发送，ByteNum是期望收到的字节个数
        '此处是读取寄存器的，期望收到的字节个数
        ReDim Byt_S(9)
        ' The expected reply is 10 bytes, or 9 + PacketLength bytes for function 10. The wait ends
        ' when exactly that many bytes are buffered or after 1000 ms.
        If FunNum = 10 Then ReDim Byt_S(7 + PacketLength + 1)

        Tmr_Rxd_Flag = False
        Tmr_Rxd.Interval = 1000 '写一个寄存器的时间 如果要求长时间返回数据，分帧返回
        Tmr_Rxd.Enabled = True
        Do
            If Tmr_Rxd_Flag = True Then Exit Do
            If COM.BytesToRead = Byt_S.Length Then Exit Do
            System.Windows.Forms.Application.DoEvents()
        Loop
        Tmr_Rxd.Enabled = False

        ' If any bytes arrived, they are read even after a timeout and the CRC check decides the
        ' outcome. If none did, Read waits up to ReadTimeout, and its exception ends the call
        ' through EndErr.
        COM.Read(Byt_S, 0, Byt_S.Length)     '长度不足的被移位了
        COM.DiscardInBuffer()

        CRCH = 255
        CRCL = 255

        For i = 0 To Byt_S.Length - 3
            Calc_CRC(Byt_S(i))
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Compared low byte first, as ReadWriteData does.
        If Byt_S(Byt_S.Length - 2) = CRCL And Byt_S(Byt_S.Length - 1) = CRCH Then
            Success = True
        End If
        If Not Success Then
            ComRetry -= 1
            If ComRetry > 0 Then GoTo L3 Else GoTo EndErr
        End If

        ' Chunks continue until the rest of DataLeng fits in one packet; the retry budget is not
        ' refilled between chunks.
        If DataLeng > DatLen Then    '当写器扇寄存器超过帧长度时，再次写入
            ComDataBegin += DatLen
            DataLeng -= DatLen
            GoTo L222
        End If
        ' Reached only after the last chunk's CRC matched.
        Success = True

EndErr:
        If Not Success Then ComData_Err = True Else ComData_Err = False
        Com_Hold = False
        Return Success
    End Function

#End Region

    ''' <summary>
    ''' 将数组中的元素全换为字符串，连接起来 。
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NumberArray2String(ByVal data() As UInt16) As String
        ' Each value is preceded by a tab, so {1, 20} yields a tab, "1", a tab and "20". Nothing
        ' or an empty array gives an empty string.
        Dim str As String = "", tStr As String = ""
        If Not (data Is Nothing) AndAlso data.Length > 0 Then
            For Each num As UInt16 In data
                tStr = vbTab & num
                str = str & tStr
            Next
        End If
        Return str

    End Function

    ''' <summary>
    ''' 将byte数组全部转换为16进制的字符串。
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ByteArray2HexString(ByVal data() As Byte) As String
        ' Each byte becomes two upper-case hex digits preceded by a space, so {1, 171} gives " 01
        ' AB". This feeds the frame traces in the debug output.
        Dim str As String = "", tStr As String = ""
        If Not (data Is Nothing) AndAlso data.Length > 0 Then
            For Each num As Byte In data
                tStr = Hex(num)
                If tStr.Length = 1 Then tStr = "0" + tStr
                str = str & " " + tStr
            Next
        End If
        Return str

    End Function

#Region "初始化的一些函数"


    Public Function LoadConfigsName(ByVal FileName As String) As String
        Dim sLine As String
        Dim DataFileNum As Integer
        Dim ConFileName As String
        sLine = ""
        ConFileName = ""
        Dim xmlDoc As XmlDocument = New XmlDocument()
        Try
            ' Clearing XmlResolver keeps Load from fetching external DTDs or entities named in the
            ' file.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(FileName)
            Dim root As XmlNode '根节点
            ' The first ConName element anywhere in the document wins. A missing element leaves
            ' root as Nothing, and the resulting exception sends the file to the plain-text
            ' reading below.
            root = xmlDoc.SelectSingleNode("//ConName") '查找<ConName>
            Dim conName_Str As String = Trim(root.InnerText)
            Return conName_Str
        Catch ex As Exception

        Finally
            xmlDoc = Nothing
        End Try

        ' Text fallback: each Input call reads one comma- or line-delimited field. The first field
        ' whose trimmed text starts with "CON", in any case, returns everything after its first
        ' "=". If neither form matches, the function returns Nothing.
        Try
            DataFileNum = FreeFile()
            FileOpen(DataFileNum, FileName, OpenMode.Input)
            Do While Not EOF(DataFileNum)
                Input(DataFileNum, sLine)
                If Trim(sLine).Substring(0, 3).ToUpper = "CON" Then

                    ConFileName = sLine.Substring(sLine.IndexOf("=") + 1)
                    Return ConFileName
                End If
            Loop
        Catch ex As Exception
        Finally
            ' FileClose runs on both the early return and the exception path.
            FileClose(DataFileNum)
        End Try

    End Function

#End Region

    Public Function ReadMoudleInfo() As Boolean
        Dim i As Integer
        Dim Getinfo As Boolean

        ' The port parameters are copied from the saved values before every identification
        ' attempt, so a changed _StopBits takes effect on the next call.
        If SmartGen.Common.COM.BaudRate <> _BaudRate Then
            SmartGen.Common.COM.BaudRate = _BaudRate
            SmartGen.Common.debugPrint("切换了_BaudRate @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
        End If

        If SmartGen.Common.COM.Parity <> _Parity Then
            SmartGen.Common.COM.Parity = _Parity
            SmartGen.Common.debugPrint("切换了_Parity @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
        End If

        If SmartGen.Common.COM.StopBits <> _StopBits Then
            SmartGen.Common.COM.StopBits = _StopBits
            SmartGen.Common.debugPrint("切换了_StopBits @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
        End If

        ' Identification uses function 11 for six registers from address 0. On failure the stop
        ' bits are toggled between 1 and 2, so repeated calls alternate the two settings until the
        ' controller answers.
        If ReadWriteData(ModAddr, 11, 0, 6) = False Then
            ContrMonitorName = "XXX"
            If _StopBits = 2 Then
                _StopBits = 1
            Else
                _StopBits = 2
            End If
        Else
            ' &H8B01 is function 11 with the high bit set followed by code 1, the Modbus exception
            ' for an unsupported function. This branch then tells the model apart by register 35
            ' holding 520 or 530.
            If Return_FunNum = &H8B01 Then
                If ReadWriteData(ModAddr, 3, 35, 1) = False Then ContrMonitorName = "XXX"

                If InData(0) = 520 Then
                    ContrMonitorName = "HAT520N"
                ElseIf InData(0) = 530 Then
                    ContrMonitorName = "HAT530N"
                Else
                    ContrMonitorName = "XXX"
                End If

                ' ModConfig is resized only when its length differs, so existing contents survive
                ' repeat calls for the same model.
                If ModConfig.Length <> Config_Count And ContrMonitorName <> "XXX" Then ReDim ModConfig(0 To Config_Count - 1)
            Else
                ' Otherwise the six identification words are kept in ModInfo. Word 0 holds the
                ' model code, and for the 560, word 1 holds the version that ReadModConfig later
                ' compares with 544 and 864.
                ReDim ModInfo(0 To 5)
                For i = 0 To 5
                    ModInfo(i) = InData(i)
                Next

                If ModInfo(0) = &H560 Then
                    ContrMonitorName = "HAT560N"
                    HAT560Version = ModInfo(1)
                ElseIf ModInfo(0) = &H553 Then
                    ContrMonitorName = "HAT553"
                ElseIf ModInfo(0) = &H552 Then
                    ContrMonitorName = "HAT552"
                ElseIf ModInfo(0) = &H1553 Then
                    ContrMonitorName = "HAT553LT" 
                ElseIf ModInfo(0) = &H531 Then
                    ContrMonitorName = "HAT530P" 
                Else
                    ContrMonitorName = "XXX"
                End If


                ' Only these three models get the detail read of 20 registers at 9900. Getinfo
                ' becomes True only when that read succeeds, so every other model, even a
                ' recognised one, makes this function return False.
                If ContrMonitorName = "HAT552" Or ContrMonitorName = "HAT553" Or ContrMonitorName = "HAT553LT" Then
                    If Not ReadWriteData(ModAddr, 3, 9900, 20) Then
                        SmartGen.Common.debugPrint("553线程读取型号出错")
                    Else
                        Getinfo = True

                        ContrMonitorName = getContrType(InData(16)) '控制器类型 出厂 调试  监控器类型

                        ' Versions are stored in tenths, so 23 becomes "V2.3". The dates are three
                        ' numbers, each padded to two digits and joined with dashes.
                        ContrMonitorSofVersion = "V" & Format(InData(5) / 10, "0.0") '软件版本 参数5
                        ContrMonitorSofVersionNum = InData(5)
                        ContrMonitorHardVersion = "V" & Format(InData(10) / 10, "0.0") '硬件版本  参数10

                        ContrMonitorSofVersionDate = Format(InData(7), "00") & "-" & Format(InData(8), "00") & "-" & Format(InData(9), "00") '软件日期 参数 7 年 参数 8 月 参数 9 日


                        ContrMonitorHardVersionDate = Format(InData(12), "00") & "-" & Format(InData(13), "00") & "-" & Format(InData(14), "00")
                    End If

                End If

                ' These models use a 59-entry ModConfig, the same size ReadWriteData guarantees
                ' for InData.
                If ModConfig.Length <> 59 And ContrMonitorName <> "XXX" Then ReDim ModConfig(0 To 58)

            End If
        End If

        Return Getinfo
    End Function

End Module
