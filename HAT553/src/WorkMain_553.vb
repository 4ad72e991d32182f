' Runs a polled Modbus session with a controller as a state machine. Each call to Main_BigCycle
' adds one to the shared WorkNum and runs the step for that number, so repeated calls cycle
' through a reset, live polling and the on-demand jobs: read or write configuration, read or write
' calibration data, read or clear the event log, and remote control. An on-demand step does
' nothing unless its ComCmd flag is set, so an idle pass falls straight through it to the next
' number. Register buffers such as InData, and the command flags, are shared state declared
' outside this module. ReadModConfig, WriteConfig, ReadMonitorConfig and ReadMoudleInfo move the
' register blocks held in the BigConfig objects in a fixed order and report progress through
' ProgressBarShow.
Imports System.Threading
Imports System.IO.Ports
Imports SmartGen
Imports SmartGen.My.Resources
Imports SmartGen.SharedFun
Imports SmartGen.Common


Imports SmartGen.Modbus
Imports SmartGen.Public_Define
Module WorkMain_553

    ''' <summary>
    ''' Sets the polling period for configuration values in step 2. ComCmd.times counts from 0 up to
    ''' interval and then wraps, so with 20 ReadMonitorConfig runs on one pass of step 2 in every
    ''' 21.
    ''' </summary>
    Public interval As UShort = 20

    Public Event ReadMoreOverEvent_Small()


    ''' <summary>
    ''' Runs one step per call. A failed exchange sets WorkNum to 0, so the next call lands on step
    ''' 1, the reset. A normal pass goes 2, 3, ..., 13; the call that reaches 14 sets WorkNum back
    ''' to 1, and the call after that is step 2 again.
    ''' </summary>
    Public Sub Main_BigCycle()
        Dim bool_updateContrType As Boolean = False

        Try

            WorkNum += 1

            ' A pending calibration write takes over every call: WorkNum is forced to 6 whatever
            ' it held, until step 6 clears WriteJZData.
            If ComCmd.WriteJZData > 0 Then
                WorkNum = 6
            End If

            ' Port settings are compared on each call, so a changed _BaudRate or _Parity is
            ' applied to the port before the next exchange.
            If COM.BaudRate <> _BaudRate Then
                COM.BaudRate = _BaudRate
                debugPrint("切换了_BaudRate @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
            End If
            If COM.Parity <> _Parity Then
                COM.Parity = _Parity
                debugPrint("切换了_Parity @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@")
            End If


            Select Case WorkNum
                '*************************************
                Case 1

                    ' Step 1 zeroes the firmware version number and drops the configuration,
                    ' calibration-write, remote-control and RData requests. A command whose
                    ' failure sent WorkNum to 0 is therefore abandoned rather than retried.
                    ' ReadEventLog, ClrEventLog, ReadJZData and RMonitorConfig are not cleared
                    ' here.
                    ContrMonitorSofVersionNum = 0
                    ComCmd.RConfig = False
                    ComCmd.WConfig = False
                    ComCmd.WriteJZData = 0
                    ComCmd.RemoteControl = 0
                    ComCmd.RData = 0

                    ProgressBarShow(-1)
                    ExitButtonShow(False)
                    If Com_Err = False Then
                        Com_Refresh = True
                    End If

                Case 2

                    ' The address change uses function 6 sent to slave 0, the Modbus broadcast
                    ' address, so it reaches the device whatever its current address. On success
                    ' WorkNum goes to 0 so the next call resets. On failure WriteModaddr stays
                    ' set, and the write is retried on the next pass of step 2. The live read
                    ' below still runs in this call either way.
                    If WriteModaddr > 0 Then
                        If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                            TestConnect = True
                            If Common_553.ReadWriteData(0, 6, (Mod_Enum_553.Addr_Config_3400 + Mod_Enum_553.ConfigIndex_553.Address), WriteModaddr, 0) Then
                                WorkNum = 0
                                WriteModaddr = 0
                                TestConnect = False
                            End If
                            Thread.Sleep(50)

                        Else
                            WriteModaddr = 0
                            MsgboxShow(Common_553.Info(ParaSet_553.info_Text.密码错误或无权操作))
                        End If
                    End If

                    ' Reads 8 live status registers with function 3. A failed read leads to step 1
                    ' on the next call.
                    If Common_553.ReadWriteData(ModAddr, 3, Mod_Enum_553.Addr_JianKong, 8) = False Then
                        WorkNum = 0
                        Return
                    End If

                    InData.CopyTo(RealTimeByteData, 0)
                    ' 公共故障报警 follows bit 2 of the first status word and 公共警告报警 follows bit 1. Both
                    ' are rewritten on every pass, so each one drops as soon as the device clears
                    ' its bit.
                    If BitByteN(RealTimeByteData(0), 2) Then
                        公共故障报警 = True
                    Else
                        公共故障报警 = False
                    End If

                    If BitByteN(RealTimeByteData(0), 1) Then
                        公共警告报警 = True
                    Else
                        公共警告报警 = False
                    End If

                    ' Runs only while RMonitorConfig is set: 76 monitor registers, then the 3400
                    ' values when OnCommunicationSet is set, then the 2200 values. A failed 2200
                    ' read returns without touching WorkNum, so the next call simply moves on to
                    ' step 3.
                    If ComCmd.RMonitorConfig Then
                        If Common_553.ReadWriteData(ModAddr, 3, Mod_Enum_553.Addr_Monitor, 76) = False Then
                            WorkNum = 0
                            Return '读监控信息错误，直接跳出此循环
                        End If
                        InData.CopyTo(RealTimeData, 0)

                        If ComCmd.OnCommunicationSet Then
                            BigConfig_3400.ReadModValue()
                        End If

                        If BigConfig_2200.ReadModValue() = False Then
                            Return
                        End If

                        ' A times value at or below 0 triggers the read. The IIf then counts times
                        ' up to interval and back to 0. A negative value also triggers a read and
                        ' then rises by one per pass. The result of ReadMonitorConfig is not
                        ' checked.
                        If ComCmd.times <= 0 Then
                            ReadMonitorConfig()
                        End If
                        ComCmd.times = IIf(ComCmd.times = interval, 0, ComCmd.times + 1)

                    End If


                Case 3
                    ' The flag is cleared before reading, so a failed configuration read is not
                    ' retried. The failure sets WorkNum to 0, and the next call resets.
                    If ComCmd.RConfig = False Then
                        Return
                    End If
                    ComCmd.RConfig = False
                    If ReadModConfig() Then
                        Config_string_Conversion_B()
                        ' If the configured model name differs from the one found by
                        ' ReadMoudleInfo, Ev_ChangeTreeview is raised once the refresh is done.
                        If ContrConfigName <> ContrMonitorName Then
                            bool_updateContrType = True
                        End If


                        SetTittleName(ContrConfigName)

                        ProgressBarShow(100)
                        Thread.Sleep(450)

                        ReadValueFlag = True
                        FromRefresh()


                        ProgressBarShow(-1)


                        If bool_updateContrType Then
                            RaiseEvent Ev_ChangeTreeview()
                        End If
                        ' When InitValue(1) is 1 the English label is chosen, and InitValue(0)
                        ' supplies the text shown beside it.
                        ToolStripLabel4.Text = CStr(IIf(InitValue(1) = 1, "Config File:", "配置文件："))
                        ToolStripLabel4.Visible = True
                        ToolStripTextBox4.Text = InitValue(0)
                        ToolStripTextBox4.Visible = True

                        MsgboxShow(Common_553.Info(ParaSet_553.info_Text.读取配置完成))

                    Else
                        WorkNum = 0
                    End If


                Case 4
                    If ComCmd.WConfig = False Then
                        Return
                    End If

                    ' Each write step calls ReadModuleRCC first. WrongFun, Answer0 and DiValue0
                    ' end the job with a message and clear its flag, and any other result goes
                    ' ahead.
                    Select Case Common_553.ReadModuleRCC()
                        Case Common_553.ReadRCCResult.WrongFun
                            ComCmd.WConfig = False
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入数据失败), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString + "写配置失败")
                            Return
                        Case Common_553.ReadRCCResult.Answer0, Common_553.ReadRCCResult.DiValue0
                            ComCmd.WConfig = False
                            ProgressBar.Visible = False
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入失败下位机不允许远程配置), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            Return
                        Case Else
                            ' Levels 0 and 3 get the password dialog. OperatePower is tested again
                            ' afterwards, so the write runs only if the level is 1, 2, 4 or 5 at
                            ' that point.
                            If OperatePower = 0 Or OperatePower = 3 Then
                                InPWAlert.ShowDialog()
                            End If
                            If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 4 Or OperatePower = 5 Then

                                ' When WriteConfig fails, WConfig is left set, but WorkNum goes to
                                ' 0, so step 1 clears it on the next call.
                                If WriteConfig() = False Then
                                    MsgboxShow(Common_553.Info(ParaSet_553.info_Text.写入数据失败))
                                    WorkNum = 0
                                    Return
                                Else
                                    ' The picture is written only over USB and only after the
                                    ' configuration write has succeeded. Its failure also leads to
                                    ' the reset.
                                    If ComCmd.WritePicture Then
                                        ComCmd.WritePicture = False
                                        If USB_Com = False Then
                                            MsgBox(Common_553.Info(ParaSet_553.info_Text.只能通过USB连接后写入), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                                        Else
                                            If (Not Common_553.WritePicture()) Then
                                                MsgboxShow(Common_553.Info(ParaSet_553.info_Text.写入数据失败))
                                                WorkNum = 0
                                                Return

                                            End If
                                        End If
                                    End If
                                    ProgressBarShow(-1)
                                    ComCmd.WConfig = False
                                    MsgboxShow(Common_553.Info(ParaSet_553.info_Text.模块配置写入完成))
                                End If
                            Else
                                MsgboxShow(Common_553.Info(ParaSet_553.info_Text.密码错误或无权操作))
                            End If

                            ' Runs on both the granted and the denied path, hiding progress and
                            ' ending the request.
                            ProgressBarShow(-1)
                            ComCmd.WConfig = False
                    End Select

                Case 5

                    ' ReadJZData is not cleared in this step, so while it stays set the 14
                    ' registers are re-read into JZCSData, and JZCSFlag is set, on every loop
                    ' pass.
                    If ComCmd.ReadJZData = False Then
                        Return
                    End If

                    If Common_553.ReadWriteData(ModAddr, 3, Mod_Enum_553.Addr_Adjust_9000, 14) = False Then
                        WorkNum = 0
                        Return

                    End If
                    For i = 0 To 13
                        JZCSData(i) = InData(i)
                    Next
                    JZCSFlag = True
                Case 6
                    If ComCmd.WriteJZData = 0 Then
                        Return
                    End If
                    Select Case Common_553.ReadModuleRCC()
                        Case Common_553.ReadRCCResult.WrongFun
                            ComCmd.WriteJZData = 0
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入数据失败), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString + "写配置失败")
                            Return
                        Case Common_553.ReadRCCResult.Answer0, Common_553.ReadRCCResult.DiValue0
                            ComCmd.WriteJZData = 0
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入失败下位机不允许远程配置), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            Return
                    End Select

                    ' Calibration writes use their own level table: the dialog appears for 0 and
                    ' 2, and the write runs for 1, 3, 4 and 5.
                    If OperatePower = 0 Or OperatePower = 2 Then
                        InPWAlert.ShowDialog()
                    End If
                    If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                        ' Each JZDataBuf entry goes with function 6 to register WriteJZData plus
                        ' its index; with WriteJZData 100, entry 3 goes to register 103. Entries
                        ' equal to &HFFFF are skipped unless Cmd.JZFFFFEnable is set, and that
                        ' switch is reset after a full pass, so it covers one write only. A failed
                        ' register stops the loop, and the earlier registers stay written.
                        For i = 0 To UBound(JZDataBuf)

                            If JZDataBuf(i) = &HFFFF And (Cmd.JZFFFFEnable = False) Then
                                Continue For
                            End If
                            If Common_553.ReadWriteData(ModAddr, 6, ComCmd.WriteJZData + i, JZDataBuf(i), 0) = False Then
                                WorkNum = 0
                                ComCmd.WriteJZData = 0
                                Return
                            End If

                        Next i
                        Cmd.JZFFFFEnable = False
                    Else
                        MsgboxShow(Common_553.Info(ParaSet_553.info_Text.密码错误或无权操作))
                    End If

                    ComCmd.WriteJZData = 0


                Case 7
                    If ComCmd.ReadEventLog = False Then
                        Return
                    End If
                    ' After a successful read, one register at the address of entry 6 of the 2000
                    ' block is read again into its ModValue, and a failure of that read is
                    ' ignored. The open form fr is refreshed only if it is a Frm_Event.
                    If ReadEventlogF() Then
                        ComCmd.ReadEventLog = False

                        If Common_553.ReadWriteData(ModAddr, 3, BigConfig_2000.ConfigList(33 - 27).Address, 1) Then
                            BigConfig_2000.ConfigList(33 - 27).ModValue = InData(0)
                        End If
                        ProgressBarShow(-1)
                        MsgboxShow(Common_553.Info(ParaSet_553.info_Text.读历史记录成功))
                        If TypeOf (fr) Is Frm_Event Then
                            Dim fm = CType(fr, Frm_Event)
                            fm.UI_ReadLog()
                        End If
                    Else
                        ' The flag is also cleared on failure, so a failed log read is not
                        ' retried.
                        ComCmd.ReadEventLog = False
                        ProgressBarShow(-1)
                        MsgboxShow(Common_553.Info(ParaSet_553.info_Text.读历史记录失败))
                    End If
                Case 8
                    If ComCmd.ClrEventLog = False Then
                        Return
                    End If

                    Select Case Common_553.ReadModuleRCC()
                        Case Common_553.ReadRCCResult.WrongFun
                            ComCmd.ClrEventLog = False
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入数据失败), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString + "写配置失败")
                            Return
                        Case Common_553.ReadRCCResult.Answer0, Common_553.ReadRCCResult.DiValue0
                            ComCmd.ClrEventLog = False
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.写入失败下位机不允许远程配置), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            Return
                    End Select
                    ' Clearing the log asks for the password only at level 0 and is allowed at
                    ' every level from 1 to 5.
                    If OperatePower = 0 Then
                        InPWAlert.ShowDialog()
                    End If
                    If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then

                        If (Not ClearEvent()) Then
                            MsgboxShow(Common_553.Info(ParaSet_553.info_Text.清除历史记录失败))
                        Else
                            MsgboxShow(Common_553.Info(ParaSet_553.info_Text.清除历史记录成功))
                            If TypeOf (fr) Is Frm_Event Then
                                Dim fm = CType(fr, Frm_Event)
                                fm.ClearDatagridView()

                            End If
                        End If

                    End If

                    ComCmd.ClrEventLog = False
                Case 9
                    If ComCmd.RemoteControl = 0 Then
                        Return
                    End If

                    ' Remote control stops on WrongFun, Answer0 and WrongAddr. DiValue0 is not in
                    ' this list, so it goes on to the command.
                    Select Case Common_553.ReadModuleRCC()
                        Case Common_553.ReadRCCResult.WrongFun
                            RemoteContorlFlag = 1
                            ComCmd.RemoteControl = 0
                            debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString + "写配置失败")
                            Return
                        Case Common_553.ReadRCCResult.Answer0, Common_553.ReadRCCResult.WrongAddr
                            RemoteContorlFlag = 1
                            ComCmd.RemoteControl = 0
                            MsgBox(Common_553.Info(ParaSet_553.info_Text.操作失败下位机不允许远程控制), MsgBoxStyle.Information, Common_553.Info(ParaSet_553.info_Text.提示))
                            Return
                    End Select

                    ' ComCmd.RemoteControl is 1-based, so command 1 targets Addr_Fun_05 itself.
                    ' With RemoteContorlFlag 0, coil value 0 is written with function 5. With -1,
                    ' RemoteContorlValue goes to holding register RemoteControl - 1 with function
                    ' 6, with no Addr_Fun_05 base. Any other flag value writes &HFF00, the Modbus
                    ' coil-on value.
                    If RemoteContorlFlag = 0 Then
                        If Common_553.ReadWriteData(ModAddr, 5, Mod_Enum_553.Addr_Fun_05 + ComCmd.RemoteControl - 1, 0, 0) = False Then
                            WorkNum = 0
                            Return
                        End If
                    ElseIf RemoteContorlFlag = -1 Then
                        If Common_553.ReadWriteData(ModAddr, 6, ComCmd.RemoteControl - 1, RemoteContorlValue, 0) = False Then
                            WorkNum = 0
                            Return
                        End If
                    Else
                        If Common_553.ReadWriteData(ModAddr, 5, Mod_Enum_553.Addr_Fun_05 + ComCmd.RemoteControl - 1, &HFF00) = False Then
                            WorkNum = 0
                            Return
                        End If

                    End If
                    ' After a successful command the flag goes back to 1, so the next command uses
                    ' the &HFF00 form unless the flag is set again.
                    RemoteContorlFlag = 1
                    ComCmd.RemoteControl = 0
                ' Steps 10 to 13 are empty, so without a pending calibration write step 2 polling
                ' comes round every 13 calls.
                Case 10, 11, 12, 13


                ' Any value of 14 or above, or below 1, resets WorkNum to 1 without running a
                ' step, so the next call is step 2.
                Case Else
                    WorkNum = 1
            End Select
        Catch ex As Exception
            ' An exception is only logged. WorkNum keeps its value, so the next call continues
            ' with the following step.
            Dim ts As String = ex.ToString
            debugPrint(ts)
        End Try
    End Sub


    Public Sub SetProgressBarValue(ByVal value As Integer)

        ' Passes the value straight to ProgressBarShow; this module passes -1 once a job ends.
        ProgressBarShow(value)

    End Sub


    Public Event Ev_Set_fr_From As De_Set_fr_From
    Public Event Ev_ChangeTreeview As De_ChangeTreeview

    ''' <summary>
    ''' Reads the blocks 2000, 2200, 2400, 2600, 3000, 3200 and 3400 in that order. At the first
    ''' failure it hides the bar and the exit button and returns False. WriteConfigNow only changes
    ''' the progress values: 5 to 38, leaving room for a following write, instead of 20 to 97 for a
    ''' plain read.
    ''' </summary>
    Function ReadModConfig(Optional ByVal WriteConfigNow As Boolean = False) As Boolean
        ReadModConfig = False
        ProgressBarShow(5)
        If WriteConfigNow Then
            ExitButtonShow(True)
        End If

        '读取2000
        If BigConfig_2000.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(5)
            Else
                ProgressBarShow(20)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If

        If BigConfig_2200.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(10)
            Else
                ProgressBarShow(30)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If


        '读取2400
        If BigConfig_2400.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(15)
            Else
                ProgressBarShow(50)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If

        '读取2600

        If BigConfig_2600.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(20)
            Else
                ProgressBarShow(60)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If


        '读取3000
        If BigConfig_3000.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(30)
            Else
                ProgressBarShow(90)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If
        '读取3200
        If BigConfig_3200.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(35)
            Else
                ProgressBarShow(95)
            End If
        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If

        '读取3400
        If BigConfig_3400.ReadConfig() Then
            If WriteConfigNow Then
                ProgressBarShow(38)
            Else
                ProgressBarShow(97)
            End If
            ' Entries 4, 3, 7 and 6 of the 3400 block take their freshly read device value as
            ' their IndataValue.
            BigConfig_3400.ConfigList(36 - 32).IndataValue = BigConfig_3400.ConfigList(36 - 32).ModValue
            BigConfig_3400.ConfigList(36 - 33).IndataValue = BigConfig_3400.ConfigList(36 - 33).ModValue
            BigConfig_3400.ConfigList(36 - 29).IndataValue = BigConfig_3400.ConfigList(36 - 29).ModValue
            BigConfig_3400.ConfigList(36 - 30).IndataValue = BigConfig_3400.ConfigList(36 - 30).ModValue

        Else
            ProgressBarShow(-1)
            ExitButtonShow(False)
            Return False
        End If

        ' Range guards: entry 2 of the 3200 block above 1, and entry 3 above 36, fall back to
        ' InitValue. A read value of 40 at entry 3, for example, becomes its default.
        If BigConfig_3200.ConfigList(3200 - 3200 + 2).IndataValue > (1) Then
            BigConfig_3200.ConfigList(3200 - 3200 + 2).IndataValue = BigConfig_3200.ConfigList(3200 - 3200 + 2).InitValue  '设置成缺省值
        End If
        If BigConfig_3200.ConfigList(3202 - 3200 + 1).IndataValue > 36 Then
            BigConfig_3200.ConfigList(3202 - 3200 + 1).IndataValue = BigConfig_3200.ConfigList(3202 - 3200 + 1).InitValue  '设置成缺省值
        End If

        ReadModConfig = True
    End Function


    ''' <summary>
    ''' Refreshes device values for the 2000, 3000, 3200 and 3400 blocks only, stopping at the first
    ''' failed block. The 2200 block is read separately in step 2.
    ''' </summary>
    Function ReadMonitorConfig() As Boolean
        If BigConfig_2000.ReadModValue() = False Then
            Return False
        End If
        If BigConfig_3000.ReadModValue() = False Then
            Return False
        End If
        If BigConfig_3200.ReadModValue() = False Then
            Return False
        End If
        If BigConfig_3400.ReadModValue() = False Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Works in two phases. First it refreshes every block's device values in the same order as
    ''' ReadModConfig, then it writes each block in turn. Any failure returns False at once, and
    ''' blocks already written stay written.
    ''' </summary>
    Function WriteConfig() As Boolean
        '写2000
        If BigConfig_2000.ReadModValue() Then  '先把写入的值读到IndataValue再写
            ProgressBarShow(5)
        Else
            Return False
        End If

        '写2200
        If BigConfig_2200.ReadModValue() Then
            ProgressBarShow(10)
        Else
            Return False
        End If
        '写2400
        If BigConfig_2400.ReadModValue() Then
            ProgressBarShow(15)
        Else
            Return False
        End If
        '写2600
        If BigConfig_2600.ReadModValue() Then
            ProgressBarShow(20)
        Else
            Return False
        End If
        '写3000
        If BigConfig_3000.ReadModValue() Then
            ProgressBarShow(30)
        Else
            Return False
        End If
        '写3200
        If BigConfig_3200.ReadModValue() Then
            ProgressBarShow(35)
        Else
            Return False
        End If
        '写3400
        If BigConfig_3400.ReadModValue() Then
            ' Sets the same four 3400 entries as ReadModConfig, from the values just read.
            BigConfig_3400.ConfigList(36 - 33).IndataValue = BigConfig_3400.ConfigList(36 - 33).ModValue
            BigConfig_3400.ConfigList(36 - 32).IndataValue = BigConfig_3400.ConfigList(36 - 32).ModValue
            BigConfig_3400.ConfigList(36 - 29).IndataValue = BigConfig_3400.ConfigList(36 - 29).ModValue
            BigConfig_3400.ConfigList(36 - 30).IndataValue = BigConfig_3400.ConfigList(36 - 30).ModValue
            ProgressBarShow(40)
        Else
            Return False
        End If

        ' Here the 3200 guards act on ModValue, whereas ReadModConfig applies them to IndataValue.
        If BigConfig_3200.ConfigList(3200 - 3200 + 2).ModValue > (1) Then
            BigConfig_3200.ConfigList(3200 - 3200 + 2).ModValue = BigConfig_3200.ConfigList(3200 - 3200 + 2).InitValue  '设置成缺省值
        End If
        If BigConfig_3200.ConfigList(3202 - 3200 + 1).ModValue > 36 Then
            BigConfig_3200.ConfigList(3202 - 3200 + 1).ModValue = BigConfig_3200.ConfigList(3202 - 3200 + 1).InitValue  '设置成缺省值
        End If
        ' Applies when the firmware number is below 20, including the 0 set by step 1 before the
        ' number is read again. For the first two 2200 entries, an IndataValue above 200 is
        ' replaced by the device value, so 250 reverts to what the device holds.
        If ContrMonitorSofVersionNum < 20 Then
            If BigConfig_2200.ConfigList(2200 - 2200 + 0).IndataValue > 200 Then
                BigConfig_2200.ConfigList(2200 - 2200 + 0).IndataValue = BigConfig_2200.ConfigList(2200 - 2200 + 0).ModValue
            End If
            If BigConfig_2200.ConfigList(2200 - 2200 + 1).IndataValue > 200 Then
                BigConfig_2200.ConfigList(2200 - 2200 + 1).IndataValue = BigConfig_2200.ConfigList(2200 - 2200 + 1).ModValue
            End If
        End If

        ' Writes the blocks in the same order as they were read. The first argument rises from 50
        ' to 85 across the blocks, and the second is always 5.
        If Not BigConfig_2000.WriteConfig(50, 5) Then
            Return False
        End If
        If Not BigConfig_2200.WriteConfig(55, 5) Then
            Return False
        End If
        If Not BigConfig_2400.WriteConfig(60, 5) Then
            Return False
        End If
        If Not BigConfig_2600.WriteConfig(65, 5) Then
            Return False
        End If
        If Not BigConfig_3000.WriteConfig(75, 5) Then
            Return False
        End If
        If Not BigConfig_3200.WriteConfig(80, 5) Then
            Return False
        End If
        If Not BigConfig_3400.WriteConfig(85, 5) Then

            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Reads 20 identity registers into ModuleData and returns False only when that read fails. The
    ''' model comes from word 16 through getContrType. Versions are a word divided by 10 with one
    ''' decimal, so 23 in word 5 becomes V2.3. Each date joins three words, each padded to two
    ''' digits, with dashes.
    ''' </summary>
    Public Function ReadMoudleInfo() As Boolean

        ReadMoudleInfo = False

        If Common_553.ReadWriteData(ModAddr, 3, Mod_Enum_553.Addr_ModuleInfo, 20) = False Then
            debugPrint("553线程读取型号出错")
            Return False
        Else
            ReadMoudleInfo = True
            InData.CopyTo(ModuleData, 0)
            ContrMonitorName = getContrType(ModuleData(17 - 1)) '型号
            ContrMonitorSofVersion = "V" & Format(ModuleData(5) / 10, "0.0")
            ContrMonitorHardVersion = "V" & Format(ModuleData(10) / 10, "0.0")
            ContrMonitorSofVersionDate = Format(ModuleData(7), "00") & "-" & Format(ModuleData(8), "00") & "-" & Format(ModuleData(9), "00")
            ContrMonitorHardVersionDate = Format(ModuleData(12), "00") & "-" & Format(ModuleData(13), "00") & "-" & Format(ModuleData(14), "00")
        End If

    End Function

End Module
