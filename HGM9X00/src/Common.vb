''' <summary>
''' 主程序的公用函数：初始化配置的读写、通讯口的打开、所连控制器型号的读取、界面语言和提示文本。
''' 通讯状态放在库的 SmartGen.Common 中，控制器模块读写的是那里的值。
''' </summary>
Module Common
    Public inPw As New SmartGen.InPW

    ''' <summary>
    ''' 读取初始化配置
    ''' </summary>
    Public Sub ReadInitValue()
        ' The slots follow InitStr: 0 is the module, 1 the language, 2 the port, and 3 to 5 the
        ' three passwords.
        InitValue(0) = My.Settings.ModName
        InitValue(1) = My.Settings.Languange
        ' Any language other than "1" or "2", including an empty setting, becomes "0", which is
        ' Simplified Chinese.
        If InitValue(1) <> "1" And InitValue(1) <> "2" Then InitValue(1) = "0"
        InitValue(2) = My.Settings.COM
        InitValue(3) = My.Settings.Technician1
        InitValue(4) = My.Settings.Technician2
        InitValue(5) = My.Settings.Engineer
        ' The passwords are copied into SmartGen.Common.OperatePW, and SaveConfig reads them back
        ' from there rather than from InitValue, so a change must go to OperatePW to be saved.
        SmartGen.Common.OperatePW(0, 0) = InitValue(3)
        SmartGen.Common.OperatePW(0, 1) = InitValue(4)
        SmartGen.Common.OperatePW(1, 0) = InitValue(5)
        SmartGen.USB_HID.DevicePath = My.Settings.HidDevice
    End Sub

    ''' <summary>
    ''' 保存初始化配置
    ''' </summary>
    Public Sub SaveConfig()
        My.Settings.ModName = InitValue(0)
        My.Settings.Languange = InitValue(1)
        My.Settings.COM = InitValue(2)
        My.Settings.Technician1 = SmartGen.Common.OperatePW(0, 0)
        My.Settings.Technician2 = SmartGen.Common.OperatePW(0, 1)
        My.Settings.Engineer = SmartGen.Common.OperatePW(1, 0)
        'Mono 把从未赋值（仍为默认值）的设置存成空值，这两项也写回
        My.Settings.TcpPort = My.Settings.TcpPort
        My.Settings.HidDevice = SmartGen.USB_HID.DevicePath
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' 串口参数，启动主定时器
    ''' </summary>
    Public Sub Works()
        ' This only sets the port parameters; OpenCom opens the port.
        COM.BaudRate = SmartGen.Common._BaudRate
        COM.Parity = SmartGen.Common._Parity
        COM.DataBits = 8
        COM.StopBits = SmartGen.Common._StopBits
        DirectCast(SmartGen.Common.Frm_MDI, FrmMain).TmrMain.Enabled = True
    End Sub

    ''' <summary>
    ''' 按所选端口打开通讯：USB；TCP/IP 连接 IP 框中的地址（端口取设置 TcpPort）；其余为串口名。已打开的不再重开。
    ''' </summary>
    Public Function OpenCom() As Boolean
        ' Any exception in the branches below, such as from COM.Open or from building the TCP
        ' client, jumps to Err.
        On Error GoTo Err
        Select Case InitValue(2)
            Case "USB"
                ' USB and TCP/IP close the serial port so it is not left open alongside them.
                If COM.IsOpen Then COM.Close()
                SmartGen.Common.USB_Com = True
                SmartGen.Common.ComStyle = SmartGen.Common._ComType.USB
            Case "TCP/IP"
                If COM.IsOpen Then COM.Close()
                SmartGen.Common.USB_Com = False
                SmartGen.Common.ComStyle = SmartGen.Common._ComType.Ethernet
                ' A connected client is reused; a new one is made only when none exists or the old
                ' one has dropped.
                If SmartGen.Common.TCPClient Is Nothing OrElse Not SmartGen.Common.TCPClient.Connected Then
                    SmartGen.Common.TCPClient = New ModbusTcpClient(DirectCast(SmartGen.Common.Frm_MDI, FrmMain).IpAddr1.IpAddress, My.Settings.TcpPort)
                End If
                ' This return skips the line that clears Com_Err, so TCP/IP leaves the earlier
                ' error flag as it was.
                Return SmartGen.Common.TCPClient.Connected
            Case Else
                SmartGen.Common.USB_Com = False
                SmartGen.Common.ComStyle = SmartGen.Common._ComType.Serial
                If COM.IsOpen Then
                    If COM.PortName = InitValue(2) Then
                        SmartGen.Common.Com_Err = False
                        Return True
                    End If
                    COM.Close()
                ElseIf SmartGen.Common.Com_Err And COM.PortName = InitValue(2) Then
                    '打开失败的口不再重试，换了口才再开
                    Return False
                End If
                ' The name is set only while the port is closed, because SerialPort throws on a
                ' new PortName while the port is open.
                COM.PortName = InitValue(2)
                COM.Open()
        End Select
        SmartGen.Common.Com_Err = False
        Return True
Err:
        ' Closes the serial port whichever branch failed, then sets the flag, so a later call for
        ' the same closed port returns False at once.
        COM.Close()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        SmartGen.Common.Com_Err = True
        Return False
    End Function

    ''' <summary>
    ''' 读取所连控制器的型号（功能码 11，6 个字：字 0 型号代码，字 1 版本；经模块的通讯函数，串口、USB、TCP/IP 都可），
    ''' 写入 CurrentMonitorModuleName；认出型号时返回 True
    ''' </summary>
    Public Function ReadMoudleInfo() As Boolean
        ' The name is reset first so that a failed read does not leave the previous model's name.
        CurrentMonitorModuleName = "XXX"
        If Not HGM8140Z.Common_6100N.ReadWriteData(SmartGen.Common.ModAddr, 11, 0, 6, 17) Then Return False
        ' An unknown code returns False with the name left as "XXX" and the version unchanged.
        Select Case HGM8140Z.Define_6100N.InData(0)
            Case &H8140 : CurrentMonitorModuleName = "HGM8140"
            Case &H8141 : CurrentMonitorModuleName = "HGM8140M"
            Case &H8142 : CurrentMonitorModuleName = "HGM8140D"
            Case &H814A : CurrentMonitorModuleName = "HGM8140Z"
            Case &H814B : CurrentMonitorModuleName = "HGM8140ZM"
            Case &H814C : CurrentMonitorModuleName = "HGM8140ZD"
            Case Else : Return False
        End Select
        ' The version is the decimal text of word 1; for example, &H0102 gives "258".
        CurrentMonitorModuleVer = CStr(HGM8140Z.Define_6100N.InData(1))
        Return True
    End Function

    ''' <summary>
    ''' 界面语言：主窗体及其打开的子窗体
    ''' </summary>
    Public Sub changeLanguage(ByVal languageName As String, ByVal frm As Form)
        LanguageHelper.SetLanguage(languageName, frm)
        For Each f As Form In frm.MdiChildren
            LanguageHelper.SetLanguage(languageName, f)
        Next
    End Sub

    ''' <summary>
    ''' 提示文本：InitValue(1) 为 0 简体中文，2 繁体中文，其余英文
    ''' </summary>
    Public Function Info(ByVal inftxt As ParaSet.info_Text) As String
        ' InitValue(1) is a string compared with numbers. After ReadInitValue it holds "0", "1" or
        ' "2", and "1" falls through to English.
        If InitValue(1) = 0 Then
            Return ParaSet.info_Text_C(inftxt)
        ElseIf InitValue(1) = 2 Then
            Return ParaSet.info_Text_TW(inftxt)
        Else
            Return ParaSet.info_Text_E(inftxt)
        End If
    End Function

End Module
