' Runs serial communication with a controller module as a step-per-call state machine, plus a
' startup routine that configures the port and enables the main form's timer. Each call of
' HAT560_Main advances the shared WorkNum and runs one step: open the port, poll live data, read
' the module's own configuration, send remote-control coils, or read or write the parameter set,
' event log, calibration data or a picture. All but the polling step act only when their ComCmd
' request flag is set. ReadConfig and WriteConfig do the parameter transfer for steps 5 and 6,
' passing register values through the shared InData, ModConfig and IndataConfig arrays. Setting
' WorkNum to 0 on a failure sends the next call back through step 1, which reopens the port and
' clears most pending requests.
Imports SmartGen.Common
Imports SmartGen.ParaSet

Module MainF
    ''' <summary>
    ''' WorkNum is incremented before the Select, so a step that sets WorkNum to N makes the next
    ''' call run step N+1. Setting 0 reruns step 1, 4 jumps to step 5, and Case Else sets 1, so the
    ''' regular loop restarts at step 2 and step 1 runs only after a reset.
    ''' </summary>
    Public Sub HAT560_Main()
        Dim i, ItemN As Integer
        WorkNum += 1
        ' A pending calibration write preempts every other step: while WriteJZData is above 0,
        ' each call runs step 10, and step 10 clears the request on success and on failure.
        If ComCmd.WriteJZData > 0 Then
            WorkNum = 10
        End If
        Select Case WorkNum
            Case 1
                ' Pending read-config, write-config, remote-control, calibration-write and picture
                ' requests are dropped here, and the module configuration read is re-armed for
                ' step 3. The event-log and calibration-read flags are kept. If the port is in
                ' error or fails to open, WorkNum 0 makes the next call retry this step.
                ComCmd.RConfig = False
                ComCmd.WConfig = False
                ComCmd.RData = 0
                ComCmd.RModeConfig = True
                ComCmd.WriteJZData = 0
                ComCmd.RemoteControl = 0
                ComCmd.WritePicture = False
                If Not Com_Err Then
                    If Not OpenCom("") Then               '打开com串口 
                        WorkNum = 0
                        Exit Sub
                    End If
                Else
                    WorkNum = 0
                End If
                FrmMain.ToolStripProgressBar1.Visible = False
            Case 2
                '2-读取数据
                If ContrMonitorName = "HAT560N" Then                          '使用原协议
                    ' InData holds only the latest reply and is overwritten by the next call, so
                    ' each read is copied out before the next request.
                    If Not ReadWriteData(ModAddr, 3, JianKongAddr, 20, 0) Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    ReDim RealTimeData(19)
                    For i = 0 To 19
                        RealTimeData(i) = InData(i)
                    Next
                    ' Function 1 reads 64 bit values from address 0, which arrive as four 16-bit
                    ' words. Each word is byte-swapped, e.g. &H1234 becomes &H3412.
                    If ReadWriteData(ModAddr, 1, 0, 64, 0) = False Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    ReDim BitData(3)
                    For i = 0 To 3
                        BitData(i) = ((InData(i) And &HFF) << 8) + (InData(i) >> 8)
                    Next
                Else
                    ' Other models read 43 registers from address 0. Word 36 is kept as the
                    ' firmware version that step 5 and WriteConfig test.
                    If Not ReadWriteData(ModAddr, 3, 0, 43, 0) Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    ReDim RealTimeData(42)
                    For i = 0 To 42
                        RealTimeData(i) = InData(i)
                    Next
                    version = RealTimeData(36)
                End If
                ' With a configuration read pending, WorkNum 4 makes the next call run step 5,
                ' skipping steps 3 and 4.
                If ComCmd.RConfig Then
                    WorkNum = 4
                End If
            Case 3
                '3-读取模块序列号及软件版本
                If Not ComCmd.RModeConfig Then
                    Exit Sub
                End If
                ' Step 3 does nothing unless RModeConfig is set, and step 1 sets it on every
                ' restart. The module's configuration is then copied into ModConfig.
                If Not ReadModConfig(False, False) Then
                    WorkNum = 0
                Else
                    Array.Copy(InData, ModConfig, ModConfig.Length)
                End If
                FrmMain.ToolStripProgressBar1.Visible = False
                ComCmd.RModeConfig = False
            Case 4
                ' The password dialog is shown when OperatePower is 0 or 3. The command code minus
                ' one is the coil address, e.g. RemoteControl 3 writes coil 2. While
                ' RemoteContorlFlag is 0 the coil is written with value 0; the flag is then set to
                ' 1, so later commands write &HFF00. The request is cleared even when the user
                ' lacks rights.
                If ComCmd.RemoteControl <> 0 Then
                    If OperatePower = 0 Or OperatePower = 3 Then
                        InPW.ShowDialog()
                    End If
                    If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 4 Or OperatePower = 5 Then   '用户权限
                        If RemoteContorlFlag = 0 Then
                            'RemoteControl < 10则为远控开机、停机、自动、手动、远控报警复位
                            If Not ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, 0, 0) Then
                                WorkNum = 0
                                Exit Sub
                            End If
                        Else
                            If Not ReadWriteData(ModAddr, 5, ComCmd.RemoteControl - 1, &HFF00, 0) Then
                                WorkNum = 0
                                Exit Sub
                            End If
                        End If
                    End If
                    RemoteContorlFlag = 1
                    ComCmd.RemoteControl = 0
                End If
            Case 5
                If ComCmd.RConfig = False Then
                    Exit Sub
                End If
                If ComCmd.RModeConfig Then
                    Exit Sub
                End If
                ' If the selected model differs from the one loaded in InitValue(0), the model is
                ' reinitialised, with NOTWriteData held True around ModelInit. HAT560N accepts
                ' either HAT560N or HAT560NBC as already loaded.
                If ContrMonitorName = "HAT560N" And (InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC") Then
                Else
                    If Not (InitValue(0) = ContrMonitorName) Then
                        NOTWriteData = True
                        InitValue(0) = ContrMonitorName
                        FrmMain.ModelInit(-1)
                        NOTWriteData = False
                    End If
                End If
                If ContrMonitorName <> "HAT560N" Then
                    ' For other models, version 0 means step 2 has not read it yet. WorkNum 1
                    ' sends the next call to step 2, and because RConfig is still set, step 2
                    ' jumps straight back here.
                    If version = 0 Then
                        WorkNum = 1
                        Exit Sub
                    End If
                End If
                debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "读取配置后" & vbTab & NumberArray2String(IndataConfig), False)
                If ReadConfig() Then
                    debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "读取配置后" & vbTab & NumberArray2String(IndataConfig), False)
                    FrmMain.ToolStripProgressBar1.Value = 100
                    FrmMain.ToolStripProgressBar1.Visible = False
                    FrmMain.ToolStripProgressBar1.Value = 0
                    ' InData now holds the module's parameter set. It is copied into IndataConfig
                    ' as the values WriteConfig later compares and writes back, and toggling fr's
                    ' Enabled and Visible makes the form redraw.
                    Array.Copy(InData, IndataConfig, IndataConfig.Length)
                    ReadWriteFlag = True
                    fr.Enabled = False
                    fr.Visible = False
                    fr.Visible = True
                    fr.Enabled = True
                    ' InitValue(1) equal to 1 selects the English label.
                    FrmMain.ToolStripLabel4.Text = IIf(InitValue(1) = 1, "Config File:", "配置文件：")
                    FrmMain.ToolStripLabel4.Visible = True
                    FrmMain.ToolStripTextBox4.Text = InitValue(0)
                    FrmMain.ToolStripTextBox4.Visible = True
                    MsgBox(Info(info_Text.读取配置完成), MsgBoxStyle.Information, Info(info_Text.提示))
                Else
                    MsgBox(Info(info_Text.读取数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                End If
                ComCmd.RConfig = False
            Case 6
                If ComCmd.WConfig = False Then
                    Exit Sub
                End If
                If OperatePower = 0 Or OperatePower = 3 Then
                    InPW.ShowDialog()
                End If
                If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 4 Or OperatePower = 5 Then
                    FrmMain.ToolStripProgressBar1.Value = 0
                    FrmMain.ToolStripProgressBar1.Visible = True
                    ' The module's current parameters are re-read into ModConfig before writing,
                    ' so WriteConfig sends only the entries that differ.
                    If ReadModConfig(False, True) = False Then
                        WorkNum = 0
                        Exit Sub
                    Else
                        Array.Copy(InData, ModConfig, ModConfig.Length)
                    End If
                    ReadWriteFlag = False
                    fr.Enabled = False
                    fr.Enabled = True
                    If WriteConfig() Then
                        MsgBox(Info(info_Text.模块配置写入完成), MsgBoxStyle.Information, Info(info_Text.提示))
                    Else
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                        FrmMain.ToolStripProgressBar1.Value = 0
                        FrmMain.ToolStripProgressBar1.Visible = False
                    End If
                Else
                    MsgBox(Info(info_Text.密码错误或无权操作), MsgBoxStyle.Information, Info(info_Text.提示))
                    FrmMain.ToolStripProgressBar1.Visible = False
                    FrmMain.ToolStripProgressBar1.Value = 0
                    FrmMain.ToolStripProgressBar1.Visible = False
                End If
                CancelFlag = True
                ComCmd.WConfig = False
            Case 7
                If Not ComCmd.ReadEventLog Then
                    Exit Sub
                End If
                If ContrMonitorName = "HAT560N" Or ContrMonitorName = "HAT560NBC" Then
                    If ReadEventlog560() Then                    'Hex,原协议，递增
                        MsgBox(Info(info_Text.读历史记录成功))
                    Else
                        MsgBox(Info(info_Text.读历史记录失败))
                    End If
                Else
                    If ReadEventlog() Then                    'Hex,USB协议，递减
                        MsgBox(Info(info_Text.读历史记录成功))
                    Else
                        MsgBox(Info(info_Text.读历史记录失败))
                    End If
                End If

                FrmMain.ToolStripProgressBar1.Visible = False
                FrmMain.ToolStripProgressBar1.Value = 0
                ComCmd.ReadEventLog = False
            Case 8
                If Not ComCmd.ClrEventLog Then
                    Exit Sub
                End If
                If OperatePower = 0 Then
                    InPW.ShowDialog()
                End If
                If OperatePower = 1 Or OperatePower = 2 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then   '用户权限
                    ' Function 12 with &HFF and 8 clears the log. The grid is cleared only when fr
                    ' is the event form and it holds at least two rows.
                    If Not ReadWriteData(ModAddr, 12, &HFF, 0, 8) Then
                        MsgBox(Info(info_Text.清除历史记录失败), MsgBoxStyle.Information, Info(info_Text.提示))
                    Else
                        MsgBox(Info(info_Text.清除历史记录成功), MsgBoxStyle.Information, Info(info_Text.提示))
                        If fr.Equals(Frm_Event) Then
                            If Frm_Event.DataGridView1.RowCount >= 2 Then
                                Frm_Event.DataGridView1.Rows.Clear()
                                Frm_Event.DataGridView1.Refresh()
                            End If
                        End If
                    End If
                End If
                ComCmd.ClrEventLog = False
            Case 9
                If Not ComCmd.ReadJZData Then
                    Exit Sub
                End If
                If ContrMonitorName = "XXX" Then
                    Exit Sub
                End If
                If ContrMonitorName = "HAT560N" Then
                    ' HAT560N reads 20 words at HAT560_Adjust_Addr into ZJDataTime and 15 words at
                    ' CompanyJZAddr+20 into JZSJData. Other models read 14 words at register 2000.
                    ' ReadJZData is not cleared here, so the read repeats on every pass through
                    ' step 9.
                    If ReadWriteData(ModAddr, 3, HAT560_Adjust_Addr, 20, 0) = False Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    ReDim ZJDataTime(19)
                    For i = 0 To 19
                        ZJDataTime(i) = InData(i)
                    Next

                    If ReadWriteData(ModAddr, 3, CompanyJZAddr + 20, 15, 0) = False Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    For i = 0 To 14
                        JZSJData(i) = InData(i)
                    Next
                Else
                    If ReadWriteData(ModAddr, 3, 2000, 14, 0) = False Then
                        WorkNum = 0
                        Exit Sub
                    End If
                    For i = 0 To 13
                        JZSJData(i) = InData(i)
                    Next
                End If
            Case 10
                If ComCmd.WriteJZData = 0 Then
                    Exit Sub
                End If
                If OperatePower = 0 Or OperatePower = 2 Then
                    InPW.ShowDialog()
                End If
                If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                    ' WriteJZData carries the module address in the bits above 16 and the start
                    ' register in the low 16. For example, &H103E8 sends JZDataBuf(i) to module 1,
                    ' register 1000+i, with function 6. &HFFFF entries are skipped unless
                    ' JZFFFFEnable is set, and that flag is cleared only after the whole buffer is
                    ' sent.
                    For i = 0 To JZDataBuf.Length - 1
                        If JZDataBuf(i) = &HFFFF And Cmd.JZFFFFEnable = False Then
                            Continue For
                        End If
                        If ReadWriteData(ComCmd.WriteJZData >> 16, 6, (ComCmd.WriteJZData And &HFFFF) + i, JZDataBuf(i), 0) = False Then  '低16bits:地址偏移
                            '高8bits:模块地址
                            WorkNum = 0
                            ComCmd.WriteJZData = 0
                            ControlTypeFlag = False
                            Exit Sub
                        End If
                    Next
                    Cmd.JZFFFFEnable = False
                Else                    '密码错误
                    MsgBox(Info(info_Text.密码错误或无权操作), MsgBoxStyle.Information, Info(info_Text.提示))
                End If
                ComCmd.WriteJZData = 0
                ControlTypeFlag = False
            Case 11
                If ComCmd.WritePicture = False Then
                    Exit Sub
                End If
                If OperatePower = 0 Or OperatePower = 2 Then
                    InPW.ShowDialog()
                End If
                If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                    FrmMain.ToolStripProgressBar1.Visible = True
                    FrmMain.ToolStripProgressBar1.Value = 3
                    ' The picture upload is a fixed sequence of ReadWriteZiKu calls on AddrPic:
                    ' function 9 with 0, then 1, then function 10 with the image data, then
                    ' function 9 with 2. A failure stops the sequence, and WorkNum 0 leads to step
                    ' 1, which clears WritePicture.
                    If Not ReadWriteZiKu(0, 9, AddrPic, 0, "0") Then
                        WorkNum = 0
                        FrmMain.ToolStripProgressBar1.Visible = False
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                        Exit Sub
                    End If

                    FrmMain.ToolStripProgressBar1.Value = 5
                    If Not ReadWriteZiKu(0, 9, AddrPic, 1, "0") Then
                        WorkNum = 0
                        FrmMain.ToolStripProgressBar1.Visible = False
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                        Exit Sub
                    End If

                    FrmMain.ToolStripProgressBar1.Value = 15
                    Dim WriteData As String = ""
                    ' Each PicData byte becomes two hex digits, row by row, e.g. 10 becomes "0A".
                    ' The length passed is the character count, which is twice the byte count.
                    For i = 0 To PicData.GetLength(0) - 1
                        For ItemN = 0 To PicData.GetLength(1) - 1
                            WriteData &= Right("0" & Hex(PicData(i, ItemN)), 2)
                        Next
                    Next
                    If Not ReadWriteZiKu(0, 10, AddrPic, Len(WriteData), WriteData) Then
                        WorkNum = 0
                        FrmMain.ToolStripProgressBar1.Visible = False
                        MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Information, Info(info_Text.提示))
                        Exit Sub
                    End If

                    FrmMain.ToolStripProgressBar1.Value = 98
                    If Not ReadWriteZiKu(0, 9, AddrPic, 2, "0") Then
                        WorkNum = 0
                        Exit Sub
                    End If

                    FrmMain.ToolStripProgressBar1.Value = 100
                    FrmMain.ToolStripProgressBar1.Visible = False
                End If

                ComCmd.WritePicture = False
                ' This point is reached only when every upload call succeeded or the user had no
                ' rights, so the message depends only on OperatePower.
                If OperatePower = 1 Or OperatePower = 3 Or OperatePower = 4 Or OperatePower = 5 Then
                    MsgBox(Info(info_Text.模块配置写入完成), MsgBoxStyle.Information, Info(info_Text.提示))
                Else
                    MsgBox(Info(info_Text.密码错误或无权操作), MsgBoxStyle.Information, Info(info_Text.提示))
                End If
            Case Else
                ' After step 11 WorkNum is 12 and is reset here; nothing else runs on this call.
                WorkNum = 1
        End Select
    End Sub

    Public Sub Works()
        ' Baud rate and parity come from the settings loaded here, so ReadInitValue must run
        ' before the port is configured.
        ReadInitValue()                                ' 读取配置信息
        COM.BaudRate = _BaudRate
        COM.Parity = _Parity
        COM.DataBits = 8
        COM.StopBits = 2
        FrmMain.TmrMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns False without using the port while Com_Hold is set. Otherwise it reads the full
    ''' module configuration through ReadModConfig(True, False) and leaves it in InData for the
    ''' caller to copy.
    ''' </summary>
    Public Function ReadConfig() As Boolean
        Dim ok As Boolean = False
        If Com_Hold Then
            Exit Function
        End If
        ReadWriteFlag = False
        debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "#####################读取模块配置开始", False)
        If Not ReadModConfig(True, False) Then
            MsgBox(Info(info_Text.读取数据失败), MsgBoxStyle.Critical)
        Else
            ok = True                                        'Read Config Success
        End If
        Return ok
    End Function

    ''' <summary>
    ''' Writes each IndataConfig entry that differs from ModConfig as a single register (function 6,
    ''' address 0), so both arrays must be filled first. Returns False at once while Com_Hold is
    ''' set. Otherwise it returns True only if the progress bar reached 100, meaning the last index
    ''' was processed, or if CancelFlag was cleared during the loop.
    ''' </summary>
    Public Function WriteConfig() As Boolean
        Dim i As Integer = 0
        Dim j As UShort = 0
        Dim writeflag As Boolean = False
        Dim ok As Boolean = False
        If Com_Hold Then
            Exit Function
        End If
        ' If CancelFlag is cleared while the loop runs, the next entry takes the Else branch and
        ' the function returns True with the bar hidden.
        CancelFlag = True
        debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "读取配置后" & vbTab & NumberArray2String(ModConfig), False)
        debugPrint(Format(Now, "yyyy-MM-dd HH:mm:ss.fff").ToString & "将写入配置" & vbTab & NumberArray2String(IndataConfig), False)
        For i = 0 To IndataConfig.GetLongLength(0) - 1
            If ModConfig(i) <> IndataConfig(i) And CancelFlag Then

                ' HAT560N maps indexes 0 to 50 to HAT560_WConfig_Addr1+i and 51 to 58 to
                ' HAT560_WConfig_Addr2+i-51, e.g. i=53 goes to Addr2+2. Versions below 544 skip
                ' indexes 54 to 58, and versions below 864 with ControllType skip index 58. GoTo
                ' SetValue skips the write but still updates the progress bar.
                If ContrMonitorName = "HAT560N" Then
                    If i < 51 Then
                        j = HAT560_WConfig_Addr1 + i
                    End If
                    If i >= 51 And i < 59 Then
                        If HAT560Version < 864 And i = 58 And (ControllType) Then
                            GoTo SetValue
                        End If
                        If HAT560Version < 544 And i >= 54 Then
                            GoTo SetValue
                        End If
                        j = HAT560_WConfig_Addr2 + i - 51
                    End If
                Else
                    ' Other models map by block: indexes below PY_System go to 1000+i, the system
                    ' block to 1100, the output block to 1500 and the module block to 1600, each
                    ' plus the offset within its block. For example, i=PY_Module+4 goes to
                    ' register 1604.
                    If i < PY_System Then
                        j = 1000 + i
                    End If
                    If i >= PY_System And i < PY_Input Then
                        j = 1100 + i - PY_System
                    End If
                    If i >= PY_Output And i < PY_Module Then
                        j = 1500 + i - PY_Output
                    End If
                    If i >= PY_Module And i < Config_Count Then
                        j = 1600 + i - PY_Module
                    End If
                End If

                Try    '仅仅用于过滤 保护使用的参数Start Engine Moth
                    If ContrMonitorName = "HAT560N" Then
                        ' Val(Hex(...)) reads the hex digits as a decimal number, e.g. &H310 gives
                        ' 310. That is below 320, so index 43 is not written. Any exception from
                        ' this check is ignored and the write goes ahead.
                        If i = 43 And Val(Hex(ModInfo(1))) < 320 Then
                            Continue For
                        End If
                    End If
                Catch ex As Exception
                End Try

                ' HAT530N below version 27 skips registers 1604 and 1605.
                If ContrMonitorName = "HAT530N" And version < 27 Then
                    If j = 1604 Or j = 1605 Then
                        Continue For
                    End If
                End If

                If writeflag = False Then
                    If Not ReadWriteData(0, 6, j, IndataConfig(i), 0) Then
                        If MsgBox(Info(info_Text.写入数据失败), MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then
                            ' Decrementing i makes the For retry the same index after Retry.
                            ' Cancel leaves the loop early, so the bar stays below 100 and False
                            ' is returned.
                            i -= 1
                        Else
                            Exit For
                        End If
                    End If
                End If
            Else
                If Not CancelFlag Then
                    ok = True
                    FrmMain.ToolStripProgressBar1.Visible = False
                    Return ok
                End If
            End If
SetValue:
            ' Progress runs from 70 to 100. i*30 is computed before the integer division, e.g.
            ' with 61 entries, i=30 gives 70+900\60=85, and the last index gives 100.
            FrmMain.ToolStripProgressBar1.Value = 70 + i * 30 \ (IndataConfig.GetLongLength(0) - 1)
        Next
        If FrmMain.ToolStripProgressBar1.Value = 100 Then
            ok = True
            FrmMain.ToolStripProgressBar1.Visible = False
        End If
        Return ok
    End Function

End Module
