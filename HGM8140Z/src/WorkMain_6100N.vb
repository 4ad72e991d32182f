' Runs communication with the controller as a step machine. Each call to Main_BigCycle adds one to
' the shared WorkNum and runs that step, so a step that sets WorkNum = N makes the next call run
' step N + 1, and setting 0 makes it run the reset step 1. Step 2 polls live data and uses the
' ComCmd request flags to pick the next step. The later steps act on one request each and clear
' its flag, while a nonzero ComCmd.WriteJZData overrides the counter. debugPrint and
' ByteArray2HexString are logging helpers, and ReadMoreOverEvent_Small reports a finished small
' event-log read.
Imports SmartGen
Imports SmartGen.Common
Imports SmartGen.SharedFun
Imports VB = Microsoft.VisualBasic
Imports System.IO

Module WorkMain_6100N

    ''' <summary>
    ''' Does one step per call, so a caller must keep calling it for a request to move through
    ''' dispatch and execution. State lives in module-level globals (WorkNum, ComCmd, RealTimeData,
    ''' InData, ProgressBar), and a failed transfer anywhere sets WorkNum to 0 so the following call
    ''' starts over at step 1.
    ''' </summary>
    Public Sub Main_BigCycle()
        Dim i As Int32
        Dim readPW As Common_6100N.ReadPWResult
        ' Incrementing before the Select makes every assignment below point one step ahead:
        ' WorkNum = 4 set during step 2 means step 5 runs on the next call.
        WorkNum += 1
        '-----------------------------------------------
        '手动备注：为了提高下载参数时的通讯速度，在WorkNum=1和WorkNum=4之间新建专门下载参数时通讯的workNum编号为WorkNum=9
        '然后将原来WorkNum=9改为WorkNum=10
        'WorkNum=11改为WorkNum=12
        '-----------------------------------------------
        If ComCmd.WriteJZData > 0 Then
            ' Any nonzero request jumps to the step that runs in this same call, skipping the
            ' usual one-call delay; the low 16 bits of WriteJZData are the start register used
            ' there.
            WorkNum = 9
        End If
        Select Case WorkNum
            ' Reset step, reached at start, after a failure set WorkNum to 0, or via Case Else. It
            ' clears the one-shot requests but arms RModeConfig and ReadUcode, so the first
            ' dispatch from step 2 goes to step 3 and the step at 30000 runs soon after.
            Case 1      '1:读实时数据
                ComCmd.RConfig = False
                ComCmd.WConfig = False
                ComCmd.RData = 0
                ComCmd.RLCDDisPlay = True
                ComCmd.RModeConfig = True
                ComCmd.WriteJZData = 0
                ComCmd.RemoteControl = 0
                ComCmd.ReadEventLog = False
                ComCmd.ClrEventLog = False
                ComCmd.ReadMoreEventLog_Big = False
                ComCmd.ReadMoreEventLog_Small = False
                ComCmd.ClrMoreEventLog = False
                ComCmd.ReadUcode = True
                ComCmd.WriteMAC = False
                ComCmd.WritePicture = False
                AlarmType = Common._AlarmType.无
                ProgressBar.Visible = False
                ProgressBar.Value = 0
                ' Com_Refresh is raised only while no communication error is recorded.
                If Not Com_Err Then
                    Com_Refresh = True
                End If
                ' Setting 11 runs step 12 on the next call; over USB WorkNum stays 1 and polling
                ' starts at step 2.
                If ComStyle <> Common._ComType.USB Then '6100U没有字库版本号，无需读字库版本号
                    WorkNum = 11    '读字库版本
                End If
            Case 2  '命令0级
                ' Function 1 request for &HB0 items from address 0; a failed request sends the
                ' next call back to step 1.
                If Not Common_6100N.ReadWriteData(ModAddr, 1, &H0, &HB0, &H0, -1) Then
                    WorkNum = 0
                    Exit Select
                End If
                i = 0
                ' The bits of RealTimeByteData(0) are tested in a fixed priority of 2, 4, 5, then
                ' 1. Only the first set bit decides AlarmType, so with bits 2 and 4 both set the
                ' result is 关机.
                If BitByteN(RealTimeByteData(i), 2) = True Then
                    AlarmType = Common._AlarmType.关机    '紧急停机
                ElseIf BitByteN(RealTimeByteData(i), 4) = True Then
                    AlarmType = Common._AlarmType.报警    '警告
                ElseIf BitByteN(RealTimeByteData(i), 5) = True Then
                    AlarmType = Common._AlarmType.跳闸停机    '报警停机
                ElseIf BitByteN(RealTimeByteData(i), 1) = True Then
                    AlarmType = Common._AlarmType.已停机    '停机
                Else
                    AlarmType = Common._AlarmType.无    '正常
                End If
                ' All monitoring and the dispatch below sit inside this test. With ReadMonitorData
                ' False, WorkNum stays 2 and later calls walk through steps 3 to 12, each acting
                ' only if its flag is set, until Case Else returns to 1.
                If ComCmd.ReadMonitorData = True Then
                    If Not Common_6100N.ReadWriteData(ModAddr, 3, &H32, &H1, &H0, -1) Then
                        WorkNum = 0
                        Exit Select
                    End If
                    RealTimeData(&H32) = InData(0)
                    ' The single register at &H32 chooses the block length. A value of &H10 reads
                    ' &HD5 (213) registers from 0, and a value of 3 reads &H7D (125). Either read
                    ' also overwrites RealTimeData(&H32) with its fresh copy.
                    If RealTimeData(&H32) >= &HF Then
                        If Not Common_6100N.ReadWriteData(ModAddr, 3, &H0, &HD5, &H0, -1) Then
                            WorkNum = 0
                            Exit Select
                        End If
                        For i = 0 To &HD5 - 1
                            RealTimeData(i) = InData(i)
                        Next
                    Else
                        If Not Common_6100N.ReadWriteData(ModAddr, 3, &H0, &H7D, &H0, -1) Then
                            WorkNum = 0
                            Exit Select
                        End If
                        For i = 0 To &H7D - 1
                            RealTimeData(i) = InData(i)
                        Next
                    End If
                    ' The counter runs 0 to 6: six passes increment it and the seventh resets it
                    ' and re-reads three config blocks, so that refresh happens once every seven
                    ' monitor passes.
                    If ReadModdataCount <= 5 Then
                        ReadModdataCount += 1
                    Else
                        ReadModdataCount = 0
                        ' A failure on any of the three blocks resets the cycle;
                        ' Config_To_Strings_Monitor runs only after all three reads succeed.
                        If BigConfig_1000.ReadModValue() = False Then
                            WorkNum = 0
                            Exit Select
                        End If
                        If BigConfig_2000.ReadModValue() = False Then
                            WorkNum = 0
                            Exit Select
                        End If
                        If BigConfig_Strings_4000.ReadModValue() = False Then
                            WorkNum = 0
                            Exit Select
                        End If
                        Call Config_To_Strings_Monitor() '字符串配置转化为字符串
                    End If
                    If ComCmd.ReadJZData Then
                        ' Twenty registers from Addr_Adjust_1086 are copied into JZSJData only
                        ' while ReadJZData is set.
                        If Not Common_6100N.ReadWriteData(ModAddr, 3, Addr_Adjust_1086, 20, 0, -1) Then
                            WorkNum = 0
                            Exit Select
                        End If
                        For i = 0 To 20 - 1
                            JZSJData(i) = InData(i)
                        Next
                    End If
                    ' Each target is one below the step that will serve it, because of the
                    ' increment at the top. The first set flag in this order wins and the others
                    ' wait for later passes. WriteJZData matches here only when all 64 bits are
                    ' set; other nonzero values are caught by the jump at the top.
                    If ComCmd.RModeConfig Then
                        WorkNum = 2
                    ElseIf ComCmd.RemoteControl Then
                        WorkNum = 3
                    ElseIf ComCmd.RConfig Then
                        WorkNum = 4
                    ElseIf ComCmd.WConfig Then
                        WorkNum = 5
                    ElseIf ComCmd.ReadEventLog Then
                        WorkNum = 6
                    ElseIf ComCmd.ClrEventLog Then
                        WorkNum = 7
                    ElseIf ComCmd.WriteJZData = &HFFFFFFFFFFFFFFFFUL Then
                        WorkNum = 8
                    ElseIf ComCmd.ReadMoreEventLog_Big Or ComCmd.ReadMoreEventLog_Small Then
                        WorkNum = 9
                    ElseIf ComCmd.ClrMoreEventLog Then
                        WorkNum = 10
                    ElseIf ComCmd.ReadUcode Then
                        WorkNum = 11
                    Else
                        WorkNum = 1
                    End If
                End If
            ' Only clears the RModeConfig flag armed by step 1; after it the counter moves on to
            ' step 4.
            Case 3  '
                If ComCmd.RModeConfig Then
                    ComCmd.RModeConfig = False
                End If
            Case 4  '遥控
                If ComCmd.RemoteControl <> 0 Then
                    ' RemoteControl is a 1-based command number with 0 meaning none, so command 3
                    ' writes address 2 with function 5 and &HFF00. The flag is cleared on success
                    ' and on failure, so a failed command is not repeated.
                    If Not Common_6100N.ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, &HFF00, &H0, -1) Then
                        WorkNum = 0
                        ComCmd.RemoteControl = 0
                        Exit Select
                    Else
                        ComCmd.RemoteControl = 0
                    End If
                End If
            Case 5  '读全部基本配置 1000-16000
                ' Step 12 clears ReadUcode before routing here, so this exit only holds the read
                ' while a step 12 read is still pending.
                If ComCmd.ReadUcode Then '读字库的时候不下载上位机文件
                    Exit Select
                End If
                If ComCmd.RConfig = True Then
                    ' Blocks are read in a fixed order, each passing the progress percentage it
                    ' reaches. The first failure stops the chain with RConfig still set, so a
                    ' later dispatch from step 2 comes back here.
                    If Common_6100N.ReadConfig(BigConfig_1000, 20) = False Then
                        ' RestoreInitPassword runs after the first block whether that read
                        ' succeeded or failed.
                        RestoreInitPassword()
                        Exit Select
                    End If
                    RestoreInitPassword()
                    If Common_6100N.ReadConfig(BigConfig_1106, 30) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_2000, 40) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_Display_2200, 45) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_IP_2500, 50) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_UserInput_2600, 60) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_UserOutput_2700, 70) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_SensorAlarm_2800, 75) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_3000, 80) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_Strings_4000, 90) = False Then
                        Exit Select
                    End If
                    If Common_6100N.ReadConfig(BigConfig_6000, 95) = False Then
                        Exit Select
                    End If
                    ' Reached only when every block read succeeded, so the conversion always works
                    ' on a complete set.
                    Call Config_To_Strings() 'config转化为字母PCSet 4000～400A
                    ProgressBar.Value = 100
                    ProgressBar.Visible = False
                    ProgressBar.Value = 0
                    ComCmd.RConfig = False
                    ' ReadValueFlag is True only while fr.Enabled is switched off and back on,
                    ' then dropped again.
                    ReadValueFlag = True
                    fr.Enabled = False
                    fr.Enabled = True
                    ReadValueFlag = False
                    MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读取配置完成), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                End If
            Case 6
                If ComCmd.ReadUcode Then
                    Exit Select
                End If

                If ComCmd.WConfig = True Then
                    ' A communication failure or wrong password clears WConfig and leaves
                    ' Main_BigCycle at once with WorkNum still 6, so the next call runs step 7;
                    ' only the failure case shows a message.
                    readPW = Common_6100N.ReadModulePassword() '写入模块配置前，检查密码是否正确
                    Select Case readPW
                        Case Common_6100N.ReadPWResult.通讯失败
                            ComCmd.WConfig = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Return
                        Case Common_6100N.ReadPWResult.密码错误
                            ComCmd.WConfig = False
                            ProgressBar.Visible = False
                            Return
                    End Select
                    ' CancelFlag and ReadValueFlag are set before fr.Enabled is toggled, the
                    ' reverse of the values used after a config read.
                    CancelFlag = True
                    ReadValueFlag = False
                    fr.Enabled = False
                    fr.Enabled = True                            '策略改变，不能进入写入模式
                    ProgressBar.Visible = True
                    ' ReadModConfig runs over every block first (progress 5 to 40), then
                    ' WriteConfig over every block except Strings_4000 (45 to 90). Any failure
                    ' exits with WConfig still set and the progress bar shown.
                    If Not Common_6100N.ReadModConfig(BigConfig_1000, 5) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_1106, 7) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_2000, 10) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_Display_2200, 13) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_IP_2500, 15) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_UserInput_2600, 16) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_UserOutput_2700, 18) Then
                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_SensorAlarm_2800, 20) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_3000, 23) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_Strings_4000, 25) Then

                        Exit Select
                    End If
                    If Not Common_6100N.ReadModConfig(BigConfig_6000, 40) Then
                        Exit Select
                    End If


                    If Not Common_6100N.WriteConfig(BigConfig_1000, 45, 5) Then

                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_1106, 50, 5) Then

                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_2000, 55, 5) Then

                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_Display_2200, 60, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_IP_2500, 65, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_UserInput_2600, 70, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_UserOutput_2700, 75, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_SensorAlarm_2800, 80, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_3000, 85, 5) Then
                        Exit Select
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_6000, 90, 5) Then
                        Exit Select
                    End If
                    ' Strings_4000 is held back from the main write sequence. It is written only
                    ' after Strings_To_Config and, over USB, WriteZiKu succeed, reusing progress
                    ' 90 with a third argument of 10 instead of 5.
                    If Strings_To_Config() = False Then
                        ComCmd.WConfig = False
                        ProgressBar.Visible = False
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                        Exit Select
                    End If

                    If USB_Com Then
                        If WriteZiKu() = False Then
                            ComCmd.WConfig = False
                            ProgressBar.Visible = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Exit Select
                        End If
                    End If
                    If Not Common_6100N.WriteConfig(BigConfig_Strings_4000, 90, 10) Then
                        Exit Select
                    End If

                    ' The picture goes out only when requested and over USB. Its failure resets
                    ' the cycle and restores the password entry, unlike the earlier write
                    ' failures.
                    If ComCmd.WritePicture = True And USB_Com Then


                        If Common_6100N.WritePicture() = False Then
                            WorkNum = 0
                            ComCmd.WConfig = False
                            ProgressBar.Visible = False
                            RestoreInitPassword()
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Exit Select
                        End If
                    End If

                    ComCmd.WConfig = False
                    ProgressBar.Visible = False
                    ' Re-arming ReadUcode makes a later dispatch run step 12 again after the
                    ' write.
                    ComCmd.ReadUcode = True
                    MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.模块配置写入完成), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))

                End If
            Case 7  '读事件记录
                If ComCmd.ReadEventLog = True Then
                    ' The flag is cleared on both outcomes; only a failure also sends the next
                    ' call to step 1.
                    If Common_6100N.ReadEventlog = True Then
                        ProgressBar.Visible = False
                        ComCmd.ReadEventLog = False
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读历史记录成功), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                    Else
                        WorkNum = 0
                        ComCmd.ReadEventLog = False
                        ProgressBar.Visible = False
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                    End If
                End If
            Case 8
                If ComCmd.ClrEventLog = True Then
                    ' Same password handling as step 6; Return leaves WorkNum at 8, so the next
                    ' call runs step 9.
                    readPW = Common_6100N.ReadModulePassword()
                    Select Case readPW
                        Case Common_6100N.ReadPWResult.通讯失败
                            ComCmd.ClrEventLog = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Return
                        Case Common_6100N.ReadPWResult.密码错误
                            ComCmd.ClrEventLog = False
                            ProgressBar.Visible = False
                            Return
                    End Select
                    If Common_6100N.ClearEvent = False Then
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                        ComCmd.ClrEventLog = False
                    Else
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录成功), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                    End If
                    ' Cleared after either message, so the clear is attempted once per request.
                    ComCmd.ClrEventLog = False
                End If
            Case 9
                If ComCmd.WriteJZData Then   'holdJZ
                    readPW = Common_6100N.ReadModulePassword()
                    Select Case readPW
                        Case Common_6100N.ReadPWResult.通讯失败
                            ComCmd.WriteJZData = 0
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Return
                        Case Common_6100N.ReadPWResult.密码错误
                            ComCmd.WriteJZData = 0
                            ProgressBar.Visible = False
                            Return
                    End Select
                    ' Entries equal to &HFFFF are skipped, and the rest are written one register
                    ' each with function 6 and address argument 0. Each goes to the low 16 bits of
                    ' WriteJZData plus its index. With a start of &H1086 and buffer {100, &HFFFF,
                    ' 200}, 100 goes to &H1086, &H1087 is untouched, and 200 goes to &H1088. Start
                    ' plus index must stay within 0 to 65535 for CUShort.
                    For i = 0 To JZDataBuf.Length - 1
                        If JZDataBuf(i) <> &HFFFF Then
                            If Not Common_6100N.ReadWriteData(0, 6, CUShort(CLng(ComCmd.WriteJZData And &HFFFFUL) + i), JZDataBuf(i), 0, -1) Then
                                WorkNum = 0
                                ComCmd.WriteJZData = 0
                                Exit Select
                            End If
                        End If
                    Next
                    ' Cleared only after every write, which also ends the jump to this step at the
                    ' top of the method.
                    ComCmd.WriteJZData = 0
                End If
            Case 10
                ' The Big read runs first, and its failure exits before the Small read is tried. A
                ' successful Small read raises ReadMoreOverEvent_Small instead of showing a
                ' message box.
                If ComCmd.ReadMoreEventLog_Big = True Or ComCmd.ReadMoreEventLog_Small = True Then
                    If ComCmd.ReadMoreEventLog_Big Then
                        If Common_6100N.ReadMoreEventlog_Big = True Then
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Big = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读历史记录成功), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                        Else
                            WorkNum = 0
                            ComCmd.ReadMoreEventLog_Big = False
                            ProgressBar.Visible = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Exit Select
                        End If
                    End If
                    If ComCmd.ReadMoreEventLog_Small Then
                        If Common_6100N.ReadMoreEventlog_Small(MoreEventRecord_SmallAddr) = True Then
                            ProgressBar.Visible = False
                            ComCmd.ReadMoreEventLog_Small = False
                            RaiseEvent ReadMoreOverEvent_Small()
                        Else
                            WorkNum = 0
                            ComCmd.ReadMoreEventLog_Small = False
                            ProgressBar.Visible = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.读历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                        End If
                    End If

                End If
            Case 11
                If ComCmd.ClrMoreEventLog = True Then
                    ' Same password handling as steps 6 and 8; on Return the next call runs step
                    ' 12.
                    readPW = Common_6100N.ReadModulePassword()
                    Select Case readPW
                        Case Common_6100N.ReadPWResult.通讯失败
                            ComCmd.ClrMoreEventLog = False
                            MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                            Return
                        Case Common_6100N.ReadPWResult.密码错误
                            ComCmd.ClrMoreEventLog = False
                            ProgressBar.Visible = False
                            Return
                    End Select
                    If Common_6100N.ClearMoreEvent = False Then
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录失败), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                        ComCmd.ClrMoreEventLog = False
                    Else
                        MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.清除历史记录成功), MsgBoxStyle.Information, Common_6100N.Info(ParaSet_6100N.info_Text.提示))
                    End If
                    ComCmd.ClrMoreEventLog = False
                End If
            Case 12 '读取控制器字库版本号
                If ComCmd.ReadUcode = True Then
                    ComCmd.ReadUcode = False
                    If ComStyle = Common._ComType.USB Then
                        Exit Select  '6100U没有字库版本号
                    End If
                    ' Four registers at 30000 are read, and only InData(0) is used: it gives the
                    ' number of registers to fetch from 30004 into ZK_Num_HZ.
                    If Not Common_6100N.ReadWriteData(ModAddr, 3, 30000, 4, 0, -1) Then
                        WorkNum = 0
                        Exit Select
                    End If

                    ZK_Num_HZ = InData(0)
                    If Not Common_6100N.ReadWriteData(ModAddr, 3, 30004, ZK_Num_HZ, 0, -1) Then
                        WorkNum = 0
                        Exit Select
                    End If
                    StrWord = ""
                    OtherWord = ""
                    ' Each register becomes one character through ChrW, with the first 256 going
                    ' to StrWord and the rest to OtherWord. With a count of 300, StrWord gets 256
                    ' characters and OtherWord 44; with 256 or fewer, OtherWord stays empty.
                    For i = 0 To 255
                        StrWord += VB.ChrW(InData(i))
                    Next
                    For i = 256 To ZK_Num_HZ - 1
                        OtherWord += VB.ChrW(InData(i))
                    Next
                    ' A pending read goes to step 5 and a pending write to step 6 on the next
                    ' call; if both are set, the write wins because its assignment comes last.
                    If ComCmd.RConfig Then
                        WorkNum = 4
                    End If
                    If ComCmd.WConfig Then
                        WorkNum = 5
                    End If

                End If
            ' Catches 13 after step 12 and any other unlisted value, so the next call runs step 2.
            Case Else
                WorkNum = 1
        End Select
    End Sub

    '恢复初始密码
    Sub RestoreInitPassword()
        ' Puts entry 73 of BigConfig_1000 back to its InitValue and clears IFWriteContrPassword.
        ' It is called after the first block of a config read and after a failed picture write.
        IFWriteContrPassword = False
        BigConfig_1000.ConfigList(73).IndataValue = BigConfig_1000.ConfigList(73).InitValue
    End Sub

    ''' <summary>
    ''' All three default to True. debugFlag and debugLogFile gate ordinary messages, and
    ''' debugException gates the Exception.txt copy of flagged ones.
    ''' </summary>
    Public debugFlag As Boolean = True
    Public debugLogFile As Boolean = True
    Public debugException As Boolean = True
    ''' <summary>
    ''' 输出一行调试信息,
    ''' </summary>
    ''' <param name="msg">输出信息</param>
    ''' <param name="exceptionFlag">true:必须输出，false:只有在开启调试时才输出</param>
    Public Sub debugPrint(ByVal msg As String, Optional ByVal exceptionFlag As Boolean = False)
        ' Returns nothing and never throws. If the path lookup fails or is skipped, the paths stay
        ' empty, the writes throw inside their Try blocks, and the message is dropped.
        Dim dbgFilePath As String = ""
        Dim fullFilePath As String = ""
        If exceptionFlag Or debugLogFile Then
            ' The log paths are only set when the call will log. Writes append only to a Log.txt
            ' that already exists, and this routine never creates it; exception messages also go
            ' to Exception.txt beside it, created when missing. Reading the path may fail (the
            ' folder cannot be created), which must not stop the caller.
            Try
                dbgFilePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData + "\Log.txt"
                fullFilePath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData + "\Exception.txt"
            Catch ex As Exception
            End Try
        End If

        ' Flagged messages go to Exception.txt and also to Log.txt when it exists. With
        ' debugException False they fall to the Else branch and then need debugFlag and
        ' debugLogFile like any other message.
        If exceptionFlag And debugException Then
            Try
                ' A file over 524288 bytes (1024 * 512) is copied to its own name plus a
                ' yyyyMMddHHmmss stamp and ".txt", then emptied by File.Create before the append.
                ' A file of exactly 524288 bytes is kept as is.
                If File.Exists(fullFilePath) AndAlso FileLen(fullFilePath) > 1024 * 512 Then
                    FileCopy(fullFilePath, fullFilePath & Format(Now, "yyyyMMddHHmmss").ToString & ".txt")
                    File.Create(fullFilePath).Close()
                End If
                File.AppendAllText(fullFilePath, msg + vbCrLf)
                If File.Exists(dbgFilePath) Then
                    If FileLen(dbgFilePath) > 1024 * 512 Then
                        FileCopy(dbgFilePath, dbgFilePath & Format(Now, "yyyyMMddHHmmss").ToString & ".txt")
                        File.Create(dbgFilePath).Close()
                    End If
                    File.AppendAllText(dbgFilePath, msg + vbCrLf)
                End If
            Catch ex As Exception
            End Try
        Else
            ' Ordinary messages need both debugFlag and debugLogFile, and still go nowhere unless
            ' Log.txt already exists.
            If Not debugFlag Then Exit Sub
            If Not debugLogFile Then Return
            Try
                If File.Exists(dbgFilePath) Then
                    If FileLen(dbgFilePath) > 1024 * 512 Then
                        FileCopy(dbgFilePath, dbgFilePath & Format(Now, "yyyyMMddHHmmss").ToString & ".txt")
                        File.Create(dbgFilePath).Close()
                    End If
                    File.AppendAllText(dbgFilePath, msg + vbCrLf)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' 将byte型数组转换为显示16进制的字符串
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ByteArray2HexString(ByVal data() As Byte) As String
        ' Each byte becomes two upper-case hex digits preceded by a space, so {&H0A, &HFF} gives "
        ' 0A FF" with a leading space. Nothing or an empty array gives an empty string.
        Dim hexString As String = ""
        Dim hexItem As String = ""
        If data IsNot Nothing AndAlso data.Length > 0 Then
            For Each i As Byte In data
                hexItem = Hex(i)
                If hexItem.Length = 1 Then hexItem = "0" + hexItem
                hexString += " " + hexItem
            Next
        End If
        Return hexString
    End Function

    ''' <summary>
    ''' Raised by step 10 once a ReadMoreEventlog_Small call succeeds, in place of the message box
    ''' used for the other reads.
    ''' </summary>
    Public Event ReadMoreOverEvent_Small()
End Module
