' Runs the main configuration window. At load it reads the saved settings, builds the controller
' object for the configured model, fills the port lists and opens communication. A timer then
' polls the link on every tick. On each tick it decides whether to re-read the connected module's
' name, runs the cycle of either the configuration controller or the monitor controller, and
' updates the connection status and the read/write buttons. The read and write handlers only raise
' request flags (RConfig, WConfig) on the shared ComCmd object. The chosen port and the Modbus
' address are mirrored into the shared Common module so code outside the form sees them.
Imports SmartGen.MODBUS
Imports SmartGen

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings are saved before the question is asked, so they persist even when the user cancels
    ''' and the window stays open.
    ''' </summary>
    Public Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveConfig()
        Dim msgReturn As MsgBoxResult = MsgBox(Common.Info(ParaSet.info_Text.退出), MsgBoxStyle.Information + MsgBoxStyle.OkCancel, Common.Info(ParaSet.info_Text.警告))
        If msgReturn = MsgBoxResult.Ok Then
            ' End stops the whole process at once, so nothing queued after this closing event gets
            ' to run.
            e.Cancel = False
            End
        Else
            If msgReturn = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    '-
    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The delete keys act only while the PLC editor is the active page; key value 8 is
        ' Backspace.
        If (fr Is m_Frm_PLC) Then
            If e.KeyValue = Keys.Delete Or e.KeyValue = 8 Then
                ' The selected condition and the selected output are each deleted if set, and both
                ' can be deleted by one key press. Each reference is cleared afterwards so a
                ' second press does not delete the same object again.
                If PLC_Condition_Node.CurrentNode IsNot Nothing Then
                    PLC_Condition_Node.CurrentNode.DeleteMyself()
                    PLC_Condition_Node.CurrentNode = Nothing
                End If
                If PLC_OUT_Node.CurrentOUT IsNot Nothing Then
                    PLC_OUT_Node.CurrentOUT.DeleteMyself()
                    PLC_OUT_Node.CurrentOUT = Nothing
                End If
            End If
        End If
    End Sub
    '-
    Private Sub FrmMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '判断输入的字符
        If e.KeyChar = vbLf Then
            ' KeyName collects a line feed as "J" and character 26 as "Z", and any other key
            ' resets it. Only that exact pair in sequence reaches "JZ". For example, two line
            ' feeds give "JJ", and a following character 26 gives "JJZ", which never matches until
            ' another key clears it.
            KeyName = KeyName & "J"
        Else
            If e.KeyChar = ChrW(26) Then
                KeyName = KeyName & "Z"
            Else
                KeyName = ""
            End If
        End If
        ' Works as a toggle. If the calibration parent (top node 2) already has more than one
        ' child, the extra nodes are removed and selection returns to top node 1. Otherwise they
        ' are added in the current language (0 simplified Chinese, 2 traditional Chinese, anything
        ' else English) and selected.
        If KeyName = "JZ" Then
            Select Case (InitValue(0))
                Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", _
                     "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                    ' Removal takes out up to two children at index 1, which matches the two nodes
                    ' this group adds, and leaves the first child in place.
                    If Me.TreeView1.Nodes(2).Nodes.Count > 1 Then
                        TreeView1.Nodes(2).Nodes(1).Remove()
                        If TreeView1.Nodes(2).Nodes.Count > 1 Then
                            TreeView1.Nodes(2).Nodes(1).Remove()
                        End If
                        TreeView1.SelectedNode = TreeView1.Nodes(1)
                    Else
                        If InitValue(1) = 0 Then
                            TreeView1.Nodes(2).Nodes.Add("数据校准")
                            TreeView1.Nodes(2).Nodes.Add("AIN24校准")
                        Else
                            If InitValue(1) = 2 Then
                                TreeView1.Nodes(2).Nodes.Add("數據校準")
                                TreeView1.Nodes(2).Nodes.Add("AIN24校準")
                            Else
                                TreeView1.Nodes(2).Nodes.Add("Data Calibrate")
                                TreeView1.Nodes(2).Nodes.Add("AIN24 Calibrate")
                            End If
                        End If
                        TreeView1.SelectedNode = TreeView1.Nodes(2).Nodes(1)
                        ' ChildIndex and PNodeIndex are set only for this model group; the other
                        ' group leaves them as they were.
                        ChildIndex = 1
                        PNodeIndex = 2
                    End If
                ' Models outside the list get a single calibration node with the key "DataAdjust".
                Case Else
                    If Me.TreeView1.Nodes(2).Nodes.Count > 1 Then
                        TreeView1.Nodes(2).Nodes(1).Remove()
                        If TreeView1.Nodes(2).Nodes.Count > 1 Then
                            TreeView1.Nodes(2).Nodes(1).Remove()
                        End If
                        TreeView1.SelectedNode = TreeView1.Nodes(1)
                    Else
                        If InitValue(1) = 0 Then
                            TreeView1.Nodes(2).Nodes.Add("DataAdjust", "数据校准")
                        Else
                            If InitValue(1) = 2 Then
                                TreeView1.Nodes(2).Nodes.Add("DataAdjust", "數據校準")
                            Else
                                TreeView1.Nodes(2).Nodes.Add("DataAdjust", "Data Calibrate")
                            End If
                        End If
                        TreeView1.SelectedNode = TreeView1.Nodes(2).Nodes(1)
                    End If
            End Select
            KeyName = ""
        End If
    End Sub
    '-
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first: InitValue(0) (model), InitValue(1) (language) and InitValue(2) (port)
        ' are all read below.
        ReadInitValue()
        SmartGen.Common.COM = COM
        SmartGen.Common.FrmSelectCurve = New SmartGen.frm_SelectCurve
        Dim A As Integer = 0
        ' Fills the address list with 1 to 254, the same range the text handler enforces.
        For A = 1 To 254
            ToolStripTextBox3.BeginUpdate()
            ToolStripTextBox3.Items.Add(A)
            ToolStripTextBox3.EndUpdate()
        Next
        SmartGen.Common.Frm_MDI = Me
        SmartGen.Common.TopLable = Label1
        SmartGen.Common.ProgressBar = ToolStripProgressBar1
        打开dat文件ToolStripMenuItem.Visible = False
        系统工具TToolStripMenuItem.Visible = False
        打印PToolStripMenuItem.Visible = False

        ' Every branch builds the same controller class. A model name not listed is replaced by
        ' the default model string, and that string is written back into InitValue(0).
        Select Case (InitValue(0))
            Case "HGM8140"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case "HGM8140M"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case "HGM8140D"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case "HGM8140Z"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case "HGM8140ZM"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case "HGM8140ZD"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
            Case Else
                InitValue(0) = "HGM8140"
                CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
        End Select
        Works()
        ComCheck()
        Display_MenuTypeName(InitValue(0))
        ' The tree is cleared here, and one of the language menu clicks below has to rebuild it.
        ' Nodes(0) and Nodes(1) are read right after, so InitValue(1) must be 0, 1 or 2.
        TreeView1.Nodes.Clear()

        If InitValue(1) = 0 Then
            中文ToolStripMenuItem.PerformClick()
        ElseIf InitValue(1) = 2 Then
            繁体中文ToolStripMenuItem.PerformClick()
        ElseIf InitValue(1) = 1 Then
            英文ToolStripMenuItem.PerformClick()
        End If
        TreeView1.Nodes(0).Expand()
        TreeView1.SelectedNode = TreeView1.Nodes(1)
        Me.WindowState = FormWindowState.Maximized
        ' The IP field sits at x = 360 for either Chinese language and x = 400 for English, the
        ' same offsets the port handler uses.
        If InitValue(1) = 0 Or InitValue(1) = 2 Then
            Me.IpAddr1.Left = 360
        Else
            Me.IpAddr1.Left = 400
        End If
        Me.IpAddr1.Top = 26
        SmartGen.Common.warnFrm = New SmartGen.Frm_DownLoadPic
    End Sub

    Private Sub ToolStripTextBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox3.SelectedIndexChanged
        ' Copies the picked address into the shared module so the communication code uses it.
        ModAddr = CByte(ToolStripTextBox3.Text)
        SmartGen.Common.ModAddr = ModAddr
    End Sub

    Private Sub ToolStripTextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox3.TextChanged
        ' Clamps typed input. Anything Val reads outside 1 to 254 becomes 1. For example, "300"
        ' gives 1 and "abc" (Val 0) gives 1, and the box is rewritten to "1". Empty text stays
        ' empty but still yields address 1.
        ModAddr = CByte(IIf(Val(ToolStripTextBox3.Text) > 254 Or Val(ToolStripTextBox3.Text) < 1, 1, Val(ToolStripTextBox3.Text)))
        ' Rewriting Text raises this handler again. On that second pass the text already equals
        ' CStr(ModAddr), so it does not loop.
        If ToolStripTextBox3.Text <> "" AndAlso ToolStripTextBox3.Text <> CStr(ModAddr) Then ToolStripTextBox3.Text = ModAddr
        SmartGen.Common.ModAddr = ModAddr
    End Sub

    Public Sub ComCheck()
        ' Any error skips to the next statement, so a failing port query leaves the lists partly
        ' filled rather than throwing.
        On Error Resume Next
        端口UToolStripMenuItem.DropDownItems.Clear()
        ToolStripSplitButton1.Items.Clear()
        ' Both lists are built in the same order: TCP/IP at index 0, USB at index 1, then the
        ' serial ports. The menu handlers rely on a menu position being equal to a combo index.
        Me.端口UToolStripMenuItem.DropDownItems.Add("TCP/IP")
        Me.ToolStripSplitButton1.Items.Add("TCP/IP")
        Me.端口UToolStripMenuItem.DropDownItems.Add("USB")
        Me.ToolStripSplitButton1.Items.Add("USB")
        ToolStripSplitButton1.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        Dim comIndex As Byte = 0
        For comIndex = 0 To CByte(IO.Ports.SerialPort.GetPortNames.GetLongLength(0) - 1)
            端口UToolStripMenuItem.DropDownItems.Add(IO.Ports.SerialPort.GetPortNames()(comIndex))
        Next
        If ToolStripSplitButton1.Items.Count > 0 Then
            ' With no saved port the first entry (TCP/IP) is selected. A saved name that is no
            ' longer present leaves SelectedItem as Nothing, so index 0 is used too.
            If Len(InitValue(2)) = 0 Then
                ToolStripSplitButton1.SelectedIndex = 0
                端口UToolStripMenuItem.DropDownItems(0).Select()
            Else
                ToolStripSplitButton1.SelectedItem = InitValue(2)
                If ToolStripSplitButton1.SelectedItem Is Nothing Then
                    ToolStripSplitButton1.SelectedIndex = 0
                End If
            End If
            ' OpenCom is not called from here while the current communication style is USB.
            If SmartGen.Common.ComStyle <> SmartGen.Common._ComType.USB Then
                OpenCom()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the clicked menu entry to the combo box by its position, relying on the matching order
    ''' set up in ComCheck.
    ''' </summary>
    Private Sub 端口UToolStripMenuItem_DropDownItemClicked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 端口UToolStripMenuItem.DropDownItemClicked
        Dim i As Byte = 0
        For i = 0 To Me.端口UToolStripMenuItem.DropDownItems.Count
            If Me.端口UToolStripMenuItem.DropDownItems(i).Selected = True Then
                Me.ToolStripSplitButton1.SelectedIndex = i
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Highlights the menu entry that matches the combo box's current selection each time the menu
    ''' opens.
    ''' </summary>
    Private Sub 端口UToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles 端口UToolStripMenuItem.DropDownOpening
        端口UToolStripMenuItem.DropDownItems(ToolStripSplitButton1.SelectedIndex).Select()
    End Sub

    Private Sub ToolStripSplitButton1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.SelectedIndexChanged
        ' Storing the text in InitValue(2) lets the next start reselect the same port.
        InitValue(2) = ToolStripSplitButton1.Text
        ' USB hides both the address and IP inputs, TCP/IP shows only the IP field, and any serial
        ' port shows only the Modbus address. The port is then reopened after every change of
        ' selection.
        Select Case (InitValue(2))
            Case "USB"
                Me.ToolStripLabel3.Visible = False
                Me.ToolStripTextBox3.Visible = False
                Me.ToolStripLabel1.Visible = False
                Me.IpAddr1.Visible = False
            Case "TCP/IP"
                Me.ToolStripLabel3.Visible = False
                Me.ToolStripTextBox3.Visible = False
                If InitValue(1) = 0 Or InitValue(1) = 2 Then
                    Me.IpAddr1.Left = 360
                Else
                    Me.IpAddr1.Left = 400
                End If
                Me.IpAddr1.Top = 26
                Me.ToolStripLabel1.Visible = True
                Me.IpAddr1.Visible = True
            Case Else
                Me.ToolStripLabel3.Visible = True
                Me.ToolStripTextBox3.Visible = True
                Me.ToolStripLabel1.Visible = False
                Me.IpAddr1.Visible = False
        End Select
        OpenCom()
    End Sub
    Private Sub TmrMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrMain.Tick
        ' The timer is stopped while the body runs, and Finally starts it again. That also happens
        ' after the Exit Sub below, and after any exception, which the empty Catch discards.
        Try
            If SmartGen.Common.warnFrmShow Then Exit Sub
            TmrMain.Stop()
            ' Com_Refresh is a one-shot request: it is cleared before the port is reopened.
            If SmartGen.Common.Com_Refresh Then
                SmartGen.Common.Com_Refresh = False
                OpenCom()
            End If
            ' After a communication error, or when a name read is requested, the module info is
            ' read on every tick.
            If SmartGen.Common.ComData_Err = True Or SmartGen.Common.ReadContrName Then '通讯出错，读设备名
                If ReadMoudleInfo() Then
                    OtherContr = True
                Else
                    OtherContr = False
                End If
            Else
                Dim comNum As Integer
                ' Otherwise the module info is re-read on a fixed count of ticks. With a limit of
                ' 10, sumCount climbs from 0 to 11 over 11 ticks, and the 12th tick reads and
                ' resets. So a read comes every 12 ticks while monitoring and every 82 ticks
                ' otherwise, about 0.6 s and 4.1 s at the 50 ms interval set below.
                If SmartGen.Common.ComCmd.ReadMonitorData = True Then
                    comNum = 10
                Else
                    comNum = 80
                End If
                If sumCount > comNum Then
                    sumCount = 0
                    If ReadMoudleInfo() Then
                        OtherContr = True
                    Else
                        OtherContr = False
                    End If
                Else
                    sumCount += 1
                End If
            End If

            ' OtherContr is True only when the last ReadMoudleInfo succeeded. When it is False,
            ' the status and buttons are left unchanged on this tick.
            If OtherContr = True Then
                TmrMain.Interval = 50
                If CurrentContr Is Nothing Then
                    SetContrClass(CurrentContr, True)
                Else
                    ' When the configured name differs from the detected module, the monitor
                    ' controller runs the cycle instead. It is rebuilt first if it was created for
                    ' a different module.
                    If SmartGen.Common.ContrConfigName <> CurrentMonitorModuleName Then
                        If CurrentMonitorContr.ContrMonitorName <> CurrentMonitorModuleName Then
                            SetContrClass(CurrentMonitorContr, False)
                        End If
                        CurrentMonitorContr.Main_Cycle()
                    Else
                        CurrentContr.Main_Cycle()
                    End If
                End If
                If SmartGen.Common.ComData_Err = False Then '通讯正常 
                    ToolStripStatusLabel2.Image = My.Resources.通讯正常
                    ToolStripStatusLabel2.Text = Common.Info(ParaSet.info_Text.已连接) & " - " & CurrentMonitorModuleName

                    ToolStripButton8.Enabled = True
                    ToolStripButton9.Enabled = True
                    写入配置WToolStripMenuItem.Enabled = True
                    读取配置RToolStripMenuItem.Enabled = True
                    ' FirstConnect makes the read-configuration prompt appear once per session. It
                    ' is set whatever the answer.
                    If FirstConnect = False Then
                        If MsgBox(Common.Info(ParaSet.info_Text.通讯已连接是否读取配置), MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            ToolStripButton9_Click(Nothing, Nothing)
                        End If
                        FirstConnect = True
                    End If
                Else '通讯故障
                    ToolStripStatusLabel2.Text = Common.Info(ParaSet.info_Text.未连接)
                    ' Tag alternates between 1 and 0 on each failing tick, switching between two
                    ' images so the icon blinks. An unset Tag does not equal 1, so the first
                    ' failure shows the failure image.
                    If ToolStripStatusLabel2.Tag = 1 Then
                        ToolStripStatusLabel2.Image = My.Resources.通讯连接
                        ToolStripStatusLabel2.Tag = 0
                    Else
                        ToolStripStatusLabel2.Image = My.Resources.通讯故障
                        ToolStripStatusLabel2.Tag = 1
                    End If
                    ToolStripButton8.Enabled = False
                    ToolStripButton9.Enabled = False
                    写入配置WToolStripMenuItem.Enabled = False
                    读取配置RToolStripMenuItem.Enabled = False
                End If
            End If

        Catch ex As Exception
        Finally
            TmrMain.Start()
        End Try
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' Both Chinese languages (0 and 2) open the Chinese help file; any other value opens the
    ''' English one.
    ''' </summary>
    Public Sub OpenHelp()                     '判断当前的语言，打开相应的帮助
        Dim StrHelpPath As String = ""
        If InitValue(1) = 0 Then '中文
            StrHelpPath = Application.StartupPath & "\Help_CN.chm"
        Else
            If InitValue(1) = 2 Then
                StrHelpPath = Application.StartupPath & "\Help_CN.chm"
            Else
                If InitValue(1) = 1 Then
                    StrHelpPath = Application.StartupPath & "\Help_US.chm"
                Else
                    StrHelpPath = Application.StartupPath & "\Help_US.chm"
                End If
            End If
        End If
        System.Windows.Forms.Help.ShowHelp(Me, StrHelpPath)
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click, 读取配置RToolStripMenuItem.Click
        Dim tempMonitorStr As String = CurrentMonitorModuleName
        Dim tempConfigStr As String = InitValue(0)
        ToolStripLabel4.Visible = False
        ToolStripTextBox4.Visible = False
        ToolStripTextBox4.Text = ""
        系统工具TToolStripMenuItem.Visible = False
        打印PToolStripMenuItem.Visible = False
        打开dat文件ToolStripMenuItem.Visible = False
        ' If the configured model differs from the detected one, the form switches to the detected
        ' model, but only for the supported names. It rebuilds the controller and the tree and
        ' updates the title.
        If InitValue(0) <> CurrentMonitorModuleName Then
            InitValue(0) = CurrentMonitorModuleName
            Select Case (tempMonitorStr)
                Case "HGM8140", "HGM8140M", "HGM8140D"
                    SmartGen.Common.Frm_MDI = Me
                    SmartGen.Common.TopLable = Label1
                    SmartGen.Common.ProgressBar = ToolStripProgressBar1
                    CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
                    CurrentContr.LoadTree(TreeView1)
                Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                    SmartGen.Common.Frm_MDI = Me
                    SmartGen.Common.TopLable = Label1
                    SmartGen.Common.ProgressBar = ToolStripProgressBar1
                    CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
                    CurrentContr.LoadTree(TreeView1)
                ' For an unsupported detected name the previous model is restored, a message is
                ' shown, and RConfig is not set.
                Case Else
                    InitValue(0) = tempConfigStr
                    Dim tempStr As String = Common.Info(ParaSet.info_Text.请选择正确的控制器型号)
                    MsgBox(tempStr, MsgBoxStyle.Information, Common.Info(ParaSet.info_Text.提示))
                    Exit Sub
            End Select
            Me.Text = InitValue(0) & "  V" & Application.ProductVersion
        End If
        ' Only a request flag is raised here. Making the progress bar visible also shows the
        ' cancel button through its VisibleChanged handler.
        SmartGen.Common.ComCmd.RConfig = True
        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Value = 10
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click, 写入配置WToolStripMenuItem.Click
        Dim tempMonitorStr As String = CurrentMonitorModuleName
        Select Case (tempMonitorStr)
            Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", _
                 "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                ' The device's model code in RealTimeData(170) is checked against the configured
                ' name. Above 9500 only the first five characters are compared. For example, code
                ' 9520 builds "HGM" plus "9520", and only the prefix plus "95" must match.
                If RealTimeData(170) > 9500 Then
                    If Mid(InitValue(0), 1, 5) <> Mid("HGM" & CType(RealTimeData(170), UInt32).ToString, 1, 5) Then
                        Dim tempStr As String = Common.Info(ParaSet.info_Text.请选择正确的控制器型号)
                        MsgBox(tempStr, MsgBoxStyle.Information, Common.Info(ParaSet.info_Text.提示))
                        Exit Sub
                    End If
                Else
                    ' Codes 9311 and 9321 each require one exact configured name. Any other code
                    ' of 9500 or less passes without a check.
                    If RealTimeData(170) = 9311 Then
                        If InitValue(0) <> "HGM9310MPU(CAN)" Then
                            Dim tempStr As String = Common.Info(ParaSet.info_Text.请选择正确的控制器型号)
                            MsgBox(tempStr, MsgBoxStyle.Information, Common.Info(ParaSet.info_Text.提示))
                            Exit Sub
                        End If
                    Else
                        If RealTimeData(170) = 9321 Then
                            If InitValue(0) <> "HGM9320MPU(CAN)" Then
                                Dim tempStr As String = Common.Info(ParaSet.info_Text.请选择正确的控制器型号)
                                MsgBox(tempStr, MsgBoxStyle.Information, Common.Info(ParaSet.info_Text.提示))
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The write goes ahead only if the warning dialog has set IfWriteConfig. It then
                ' raises the write flags and sets WorkNum to 6.
                Dim Warnfr As New FrmWarning
                Warnfr.ShowDialog()
                If IfWriteConfig = False Then Exit Sub
                WriteZiKuFlag = True
                ComCmd.WConfig = True
                WorkNum = 6
            Case "HGM8140", "HGM8140M", "HGM8140D"
                ' These groups use the shared tempWarnfr dialog and request a write only when it
                ' returns OK.
                If tempWarnfr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    SmartGen.Common.ComCmd.WConfig = True
                End If
            Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                If tempWarnfr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    SmartGen.Common.ComCmd.WConfig = True
                End If
            Case Else
                ' Unlisted models must match the detected name exactly before the dialog is
                ' offered.
                If InitValue(0) <> CurrentMonitorModuleName Then
                    Dim tempStr As String = Common.Info(ParaSet.info_Text.请选择正确的控制器型号)
                    MsgBox(tempStr, MsgBoxStyle.Information, Common.Info(ParaSet.info_Text.提示))
                    Exit Sub
                End If
                If tempWarnfr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    SmartGen.Common.ComCmd.WConfig = True
                End If
        End Select
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Rescans the ports and rebuilds both lists, which may also reopen the port.
        ComCheck()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Forwards every tree selection to the current controller, so CurrentContr must already
        ' exist (Load creates it).
        CurrentContr.TreeViewEvents(e)
    End Sub

    '传送时（进度条显示）显示取消按钮
    Private Sub ToolStripProgressBar1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripProgressBar1.VisibleChanged
        ' Available is used, so the cancel button appears only while the progress bar is actually
        ' shown during a transfer.
        Button1.Visible = ToolStripProgressBar1.Available
    End Sub
End Class
