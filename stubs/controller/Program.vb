' Stand-in for the controller (控制器替身)：不是控制器本身，只是一个模拟的 Modbus 从站，
' 让两个程序的串口、USB（hidraw 方式）和 Modbus-TCP 通讯在没有控制器的机器上能运行。
' 寄存器表放在内存里：写入改变它，读取返回它。由 start.sh 启动，说明见 README.md 的 “Controller stand-in” 一节。
Module Program
    ' 寄存器表：键 = 区号 << 16 Or 地址
    Const 保持寄存器 As Integer = 0, 线圈 As Integer = 1, 模块信息 As Integer = 2, 事件记录 As Integer = 3
    ReadOnly Map As New Dictionary(Of Integer, UShort)
    Dim Model As String
    Dim SlaveAddr As Byte = 1
    Dim HasInfo As Boolean = True   'HAT520N/530N 不答功能码 11

    Sub Main(ByVal args() As String)
        If args.Length = 0 Then
            Console.WriteLine("usage: ControllerStub MODEL [registers-file] [--serial PATH] [--hid PATH] [--tcp PORT] [--addr N]")
            Environment.Exit(2)
        End If
        Model = args(0).ToUpperInvariant()
        Dim serial As String = Nothing, hid As String = Nothing, file As String = Nothing
        Dim tcp As Integer = 502
        Dim i As Integer = 1
        While i < args.Length
            Select Case args(i)
                Case "--serial" : i += 1 : serial = args(i)
                Case "--hid" : i += 1 : hid = args(i)
                Case "--tcp" : i += 1 : tcp = CInt(args(i))
                Case "--addr" : i += 1 : SlaveAddr = CByte(args(i))
                Case Else : file = args(i)
            End Select
            i += 1
        End While
        If Not SetIdentity() Then
            Console.WriteLine("unknown model " & Model)
            Environment.Exit(2)
        End If
        If file IsNot Nothing Then LoadRegisters(file)

        If serial IsNot Nothing Then StartThread(Sub() RtuLoop(serial, False))
        If hid IsNot Nothing Then StartThread(Sub() RtuLoop(hid, True))
        If tcp > 0 Then
            Dim listener As New TcpListener(IPAddress.Loopback, tcp)
            listener.Start()
            StartThread(Sub()
                            Do
                                Dim c As TcpClient = listener.AcceptTcpClient()
                                StartThread(Sub() TcpLoop(c))
                            Loop
                        End Sub)
        End If
        Console.WriteLine("ready: " & Model & " address " & SlaveAddr & " serial " & serial & " hid " & hid & " tcp 127.0.0.1:" & tcp)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub StartThread(ByVal work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub

#Region "寄存器表"
    Function GetReg(ByVal bank As Integer, ByVal addr As Integer) As UShort
        Dim v As UShort
        SyncLock Map
            ' A register that was never set reads as 0 in this stub, while a Modbus slave answers
            ' an address it does not hold with exception code 2.
            Map.TryGetValue(bank << 16 Or (addr And &HFFFF), v)
        End SyncLock
        Return v
    End Function

    Sub SetReg(ByVal bank As Integer, ByVal addr As Integer, ByVal value As Integer)
        SyncLock Map
            Map(bank << 16 Or (addr And &HFFFF)) = CUShort(value And &HFFFF)
        End SyncLock
    End Sub

    ''' <summary>型号码（功能码 11 第 0 字）与版本字，按 HAT500/src/Common.vb 的 ReadMoudleInfo 与 README 的 “Controller stand-in” 一节</summary>
    Function SetIdentity() As Boolean
        Dim code As Integer
        Select Case Model
            Case "HAT553" : code = &H553
            Case "HAT552" : code = &H552
            Case "HAT553LT" : code = &H1553
            Case "HAT530P" : code = &H531
            Case "HAT560N", "HAT560NBC" : code = &H560
            Case "HGM8140" : code = &H8140
            Case "HGM8140M" : code = &H8141
            Case "HGM8140D" : code = &H8142
            Case "HGM8140Z" : code = &H814A
            Case "HGM8140ZM" : code = &H814B
            Case "HGM8140ZD" : code = &H814C
            Case "HAT520N", "HAT530N"
                HasInfo = False
                SetReg(保持寄存器, 35, If(Model = "HAT520N", 520, 530))
                SetReg(保持寄存器, 36, 27)       '实时数据 36 = 版本（MainF.vb:65，非 0 才读配置）
                Return True
            Case Else : Return False
        End Select
        SetReg(模块信息, 0, code)
        SetReg(模块信息, 1, If(code = &H560, 864, 10))  'HAT560Version：864 起读全部第二段配置
        If code = &H553 Or code = &H552 Or code = &H1553 Then
            '553 系列 9900 模块信息：5 软件版本，7-9 软件日期，10 硬件版本，12-14 硬件日期，16 型号
            Dim info() As Integer = {0, 0, 0, 0, 0, 20, 0, 24, 1, 1, 10, 0, 24, 1, 1, 0, code, 0, 0, 0}
            For i As Integer = 0 To info.Length - 1
                SetReg(保持寄存器, 9900 + i, info(i))
            Next
        End If
        If Model.StartsWith("HGM") Then
            SetReg(保持寄存器, 50, 24)      'HGM8140Z 版本字（Config.vb 的 15/16/24 分界）
            SetReg(保持寄存器, 30000, 256)  '字库字数（WorkMain_6100N.vb 至少读 256 个）
        End If
        Return True
    End Function

    ''' <summary>寄存器文件：每行 地址=数值，# 后为注释；地址前缀 c 线圈、i 功能码 11 模块信息、e 功能码 12 事件记录</summary>
    Sub LoadRegisters(ByVal path As String)
        For Each line As String In File.ReadAllLines(path)
            Dim t As String = line.Split("#"c)(0).Trim()
            If t = "" Then Continue For
            Dim p() As String = t.Split("="c)
            Dim key As String = p(0).Trim().ToLowerInvariant()
            Dim bank As Integer = 保持寄存器
            Select Case key(0)
                Case "c"c : bank = 线圈
                Case "i"c : bank = 模块信息
                Case "e"c : bank = 事件记录
            End Select
            If bank <> 保持寄存器 Then key = key.Substring(1)
            SetReg(bank, CInt(key), CInt(p(1).Trim()))
        Next
    End Sub
#End Region

#Region "应答"
    ''' <summary>按功能码处理一个请求，返回应答的 PDU（功能码 + 数据）；三种链路共用</summary>
    Function Answer(ByVal fun As Byte, ByVal start As Integer, ByVal count As Integer) As Byte()
        Dim r As New List(Of Byte) From {fun}
        Select Case fun
            Case 1
                Dim n As Integer = (count + 7) \ 8
                r.Add(CByte(n And &HFF))
                For i As Integer = 0 To n - 1
                    Dim b As Integer = 0
                    For j As Integer = 0 To 7
                        If i * 8 + j < count AndAlso GetReg(线圈, start + i * 8 + j) <> 0 Then b = b Or (1 << j)
                    Next
                    r.Add(CByte(b))
                Next
            Case 3, 11
                If fun = 11 And Not HasInfo Then Return {&H8B, 1}
                r.Add(CByte(count * 2 And &HFF))
                AddWords(r, If(fun = 3, 保持寄存器, 模块信息), start, count)
            Case 5
                SetReg(线圈, start, If(count = &HFF00, 1, 0))
                AddWords(r, start, count)
            Case 6
                SetReg(保持寄存器, start, count)
                AddWords(r, start, count)
            Case 12
                'HAT500 旧型号事件记录：0/0 读记录头（高字节条数，低字节最新位置），&HFF/0 清除，k/1 读第 k 条
                If start = &HFF And count = 0 Then
                    SetReg(事件记录, 0, 0)
                    AddWords(r, start, count)
                ElseIf count = 0 Then
                    r.Add(2)
                    AddWords(r, 事件记录, 0, 1)
                Else
                    Dim w As Integer = If(Model.StartsWith("HAT560"), 20, 18)
                    r.Add(CByte(w * 2))
                    AddWords(r, 事件记录, 20 * (start + 1), w)
                End If
            Case Else
                Return {CByte(fun Or &H80), 1}
        End Select
        Return r.ToArray()
    End Function

    Sub AddWords(ByVal r As List(Of Byte), ByVal bank As Integer, ByVal start As Integer, ByVal count As Integer)
        For i As Integer = 0 To count - 1
            AddWords(r, GetReg(bank, start + i))
        Next
    End Sub

    Sub AddWords(ByVal r As List(Of Byte), ByVal ParamArray words() As Integer)
        For Each w As Integer In words
            r.Add(CByte((w >> 8) And &HFF))
            r.Add(CByte(w And &HFF))
        Next
    End Sub
#End Region

#Region "串口与 USB：RTU 帧"
    ''' <summary>一帧请求的长度；功能码 9/10 的帧式两条链路不同（HAT500 ReadWriteZiKu 走串口，HGM8140Z ReadWrite_09_10 走 USB）</summary>
    Function FrameLength(ByVal buf As List(Of Byte), ByVal usb As Boolean) As Integer
        If buf.Count < 2 Then Return Integer.MaxValue
        Select Case buf(1)
            Case 9 : Return If(usb, 8, 10)
            Case 10
                If usb Then Return If(buf.Count > 5, 8 + buf(5), Integer.MaxValue)
                Return If(buf.Count > 6, 9 + buf(6), Integer.MaxValue)
            Case Else : Return 8
        End Select
    End Function

    ''' <summary>RTU 应答（含 CRC），长度等于发送方所等的字节数</summary>
    Function RtuReply(ByVal req() As Byte, ByVal usb As Boolean) As Byte()
        Dim fun As Byte = req(1)
        Dim r As New List(Of Byte) From {req(0)}
        If fun = 9 Or (fun = 10 And usb) Then
            r = req.Take(req.Length - 2).ToList()      '原帧回送，发送方只查长度与 CRC
        ElseIf fun = 10 Then
            'HAT500 串口功能码 10 等 9 + 2n 个字节：回送帧头，数据按十六进制文本回送
            r = req.Take(7).ToList()
            For Each b As Byte In req.Skip(7).Take(req(6))
                r.AddRange(Text.Encoding.ASCII.GetBytes(b.ToString("X2")))
            Next
        Else
            Dim count As Integer = CInt(req(4)) << 8 Or req(5)
            Dim pdu() As Byte = Answer(fun, CInt(req(2)) << 8 Or req(3), count)
            r.AddRange(pdu)
        End If
        Dim crc As Integer = Crc16(r, r.Count)
        r.Add(CByte(crc And &HFF))
        r.Add(CByte(crc >> 8))
        Return r.ToArray()
    End Function

    Function Crc16(ByVal data As IList(Of Byte), ByVal n As Integer) As Integer
        Dim crc As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            crc = crc Xor data(i)
            For j As Integer = 1 To 8
                crc = If((crc And 1) = 1, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Return crc
    End Function

    ''' <summary>在伪终端上收发 RTU 帧；串口只答本机地址与广播地址 0，USB 的地址是滚动码，一律应答</summary>
    Sub RtuLoop(ByVal path As String, ByVal usb As Boolean)
        Dim name As String = If(usb, "USB", "serial")
        Dim chunk(511) As Byte, buf As New List(Of Byte), last As DateTime
        Do
            Try
                Using dev As New FileStream(path, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                    Do
                        Dim n As Integer = dev.Read(chunk, 0, chunk.Length)
                        If n <= 0 Then Thread.Sleep(10) : Continue Do
                        If (DateTime.Now - last).TotalMilliseconds > 100 Then buf.Clear() '帧间隔：丢掉不完整的旧字节
                        last = DateTime.Now
                        buf.AddRange(chunk.Take(n))
                        Do
                            Dim need As Integer = FrameLength(buf, usb)
                            If buf.Count < need Then Exit Do
                            Dim req() As Byte = buf.Take(need).ToArray()
                            Dim crc As Integer = Crc16(req, need - 2)
                            If req(need - 2) <> (crc And &HFF) Or req(need - 1) <> (crc >> 8) Then
                                buf.RemoveAt(0)
                                Continue Do
                            End If
                            buf.RemoveRange(0, need)
                            ' Address 0 is answered here just like the stub's own address, whereas
                            ' under Modbus RTU no slave replies to a broadcast request.
                            If Not usb And req(0) <> SlaveAddr And req(0) <> 0 Then Continue Do
                            Dim rep() As Byte = RtuReply(req, usb)
                            dev.Write(rep, 0, rep.Length)
                            dev.Flush()
                            Log(name, req, rep)
                        Loop
                    Loop
                End Using
            Catch ex As Exception
                Console.WriteLine(name & ": " & ex.Message)
                Thread.Sleep(1000)
            End Try
        Loop
    End Sub
#End Region

#Region "Modbus-TCP：MBAP 帧"
    Sub TcpLoop(ByVal client As TcpClient)
        Try
            Using client
                Dim s As NetworkStream = client.GetStream()
                Do
                    Dim head() As Byte = ReadExactly(s, 7)
                    If head Is Nothing Then Exit Do
                    Dim pdu() As Byte = ReadExactly(s, Math.Max((CInt(head(4)) << 8 Or head(5)) - 1, 0))
                    If pdu Is Nothing Then Exit Do
                    ReDim Preserve pdu(Math.Max(pdu.Length - 1, 4))
                    Dim rep() As Byte = Answer(pdu(0), CInt(pdu(1)) << 8 Or pdu(2), CInt(pdu(3)) << 8 Or pdu(4))
                    Dim frame As New List(Of Byte) From {head(0), head(1), 0, 0, CByte((rep.Length + 1) >> 8), CByte((rep.Length + 1) And &HFF), head(6)}
                    frame.AddRange(rep)
                    s.Write(frame.ToArray(), 0, frame.Count)
                    Log("TCP", head.Concat(pdu).ToArray(), frame.ToArray())
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("TCP: " & ex.Message)
        End Try
    End Sub

    Function ReadExactly(ByVal s As NetworkStream, ByVal n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = s.Read(buf, got, n - got)
            If r = 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function
#End Region

    Sub Log(ByVal name As String, ByVal req() As Byte, ByVal rep() As Byte)
        Console.WriteLine(Format(Now, "HH:mm:ss.fff") & " " & name & " < " & BitConverter.ToString(req) & " > " & BitConverter.ToString(rep))
    End Sub
End Module
