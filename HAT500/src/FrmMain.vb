' Main window of the tool. On load it refuses to start a second copy, hands its menu, toolbar,
' tree, label and progress bar to shared globals, and fills the port and address lists. It then
' builds the navigation tree, either itself or through a controller object chosen by the model
' string in InitValue(0). InitValue also holds the language flag (index 1, 0 meaning Chinese) and
' the port name (index 2), and most methods here branch on these. Tree selections follow the same
' model test to either OpenOldModelPage or CurrentContr.TreeViewEvents. Settings are saved when
' the form closes.
Imports System.IO.Ports
Imports SmartGen
Imports SmartGen.Common
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents 打印PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 端口UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox3 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox4 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents 中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 英文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 通讯设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel

    ''' <summary>
    ''' Set True only once FrmMain_load has finished building the tree and applying the language.
    ''' </summary>
    Dim LFlag As Boolean
    ''' <summary>
    ''' Record whether the hidden calibration node is shown: 2 and 1 when it is, 0 and 0 when it is
    ''' not. TreeLanguage reads them to put the node back when it rebuilds the tree.
    ''' </summary>
    Dim PNodeIndex, ChildIndex As Integer

    ''' <summary>
    ''' Watches for a hidden key sequence that toggles a data-calibration node in the tree. KeyName
    ''' is a shared buffer; once it holds more than 3 characters it is cleared and this key is
    ''' dropped.
    ''' </summary>
    Private Sub FrmMain_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If KeyName.Length > 3 Then
            KeyName = ""
            Return
        End If
        ' Ctrl+J arrives as character 10 and Ctrl+Z as character 26. Any other key empties the
        ' buffer, so only J immediately followed by Z reaches "JZ".
        If e.KeyChar = Chr(10) Then
            KeyName = KeyName & "J"
        ElseIf e.KeyChar = Chr(26) Then
            KeyName = KeyName & "Z"
        Else
            KeyName = ""
        End If
        ' Each match flips the node: it is removed if present and added if absent. The selection
        ' and the two index fields are updated to agree.
        If KeyName = "JZ" Then
            ' For these models the calibration node is child 1 of root 2, after the date/time
            ' child, so more than one child there means it is showing.
            If InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC" Then
                ' Removing it moves the selection to the monitoring root so that no page stays
                ' open for a deleted node.
                If TreeView1.Nodes(2).Nodes.Count > 1 Then
                    TreeView1.Nodes(2).Nodes(1).Remove()
                    TreeView1.SelectedNode = TreeView1.Nodes(1)
                    ChildIndex = 0
                    PNodeIndex = 0
                Else
                    If InitValue(1) = 0 Then
                        TreeView1.Nodes(2).Nodes.Add("数据校准")
                    Else
                        TreeView1.Nodes(2).Nodes.Add("Data Adjust")
                    End If

                    TreeView1.SelectedNode = TreeView1.Nodes(2).Nodes(1)
                    ChildIndex = 1
                    PNodeIndex = 2
                End If

            ElseIf InitValue(0) = "HAT520N" Or InitValue(0) = "HAT530N" Or InitValue(0) = "HAT530P" Then
                ' For these models the calibration node is a third root, so more than two roots
                ' means it is present.
                If TreeView1.Nodes.Count > 2 Then
                    TreeView1.Nodes(2).Remove()
                    ChildIndex = 0
                    PNodeIndex = 0
                Else
                    If InitValue(1) = 0 Then
                        ' Added with key "数据校准" in both languages, so the node can be found by
                        ' Name whatever text it shows.
                        TreeView1.Nodes.Add("数据校准", "数据校准")
                    Else
                        TreeView1.Nodes.Add("数据校准", "Data Adjust")
                    End If
                    TreeView1.SelectedNode = TreeView1.Nodes(2)
                    ChildIndex = 1
                    PNodeIndex = 2
                End If
            Else
                ' Other models get their tree from the controller, so the node is found by its
                ' Name key rather than by its position.
                For Each TN As TreeNode In TreeView1.Nodes(2).Nodes
                    If TN.Name = "数据校准" Then
                        TN.Remove()
                        TreeView1.SelectedNode = TreeView1.Nodes(1)
                        ChildIndex = 0
                        PNodeIndex = 0
                        ' The buffer is reset here because the early return skips the shared reset
                        ' at the end.
                        KeyName = ""
                        Return
                    End If
                Next
                Dim TN1 As TreeNode
                If InitValue(1) = 0 Then
                    TN1 = TreeView1.Nodes(2).Nodes.Add("数据校准", "数据校准")
                Else
                    TN1 = TreeView1.Nodes(2).Nodes.Add("数据校准", "Data Adjust")
                End If
                TreeView1.SelectedNode = TN1
                ChildIndex = 1
                PNodeIndex = 2
            End If
            KeyName = ""
        End If
    End Sub

    Sub FrmMain_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Logs a timestamp followed by the path of Log.txt under the all-users application-data
        ' folder.
        debugPrint(String.Format("{0:yyyy-MM-dd HH:mm:ss.fff}", Now) + My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData + "\Log.txt", False)
        Dim pName As String
        pName = Process.GetCurrentProcess.ProcessName
        ' The count includes this process, so a value above 1 means another copy with the same
        ' process name is already running. End then stops the whole program after the form closes.
        Dim runningCopies As Integer = Process.GetProcessesByName(pName).Length
        If runningCopies > 1 Then
            MsgBox(Info(ParaSet.info_Text.是否打开此应用程序), MsgBoxStyle.OkOnly)
            Me.Close()
            End
        End If
        ' Publishes this form and its controls to shared globals, so other code can drive the
        ' progress bar, menu, tree and address field.
        warnFrm = New Frm_DownLoadPic
        SmartGen.Common.COM = COM
        Frm_MDI = Me
        TopLable = Label1
        SmartGen.Common.ProgressBar = ToolStripProgressBar1
        SmartGen.Common.MainMenu = MenuStrip
        MainTool = ToolStrip
        Tree = TreeView1
        inPw = New SmartGen.InPW
        SmartGen.Common.ToolStripLabel4 = ToolStripLabel4
        SmartGen.Common.ToolStripTextBox4 = ToolStripTextBox4
        Dim address As Integer = 0
        ToolStripTextBox3.BeginUpdate()
        ' Offers slave addresses 1 to 254, the same range the TextChanged handler enforces.
        For address = 1 To 254
            ToolStripTextBox3.Items.Add(address)
        Next
        ToolStripTextBox3.EndUpdate()
        '用一种逻辑来实现
        ToolStripComboBox1.Items.Clear()
        ToolStripComboBox1.Items.Add("1")
        ToolStripComboBox1.Items.Add("2")
        ' Index 1 selects the second entry, "2".
        ToolStripComboBox1.SelectedIndex = 1

        ' ComCheck and the model and language tests below read InitValue, so they run after these
        ' two calls.
        Works()
        ModelInit(-1)
        ComCheck()
        If InitValue(1) = 0 Then                    '中文
            英文ToolStripMenuItem.Checked = False
            中文ToolStripMenuItem.Checked = True
        Else                                        '英文
            英文ToolStripMenuItem.Checked = True
            中文ToolStripMenuItem.Checked = False
        End If


        ' Models with their own controller class close any open form fr, create the controller and
        ' let it build the tree. The print menu and the second toolbar field are hidden for them.
        If InitValue(0) = "HAT553" Or InitValue(0) = "HAT552" Then '控制器类型
            If fr IsNot Nothing Then
                fr.Close()
            End If
            CurrentContr = New HAT553.HAT553(InitValue(0), True)

            CurrentContr.LoadTree(TreeView1)
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
        ElseIf InitValue(0) = "HAT553LT" Then
            If fr IsNot Nothing Then
                fr.Close()
            End If
            CurrentContr = New HAT553V.HAT553V(InitValue(0), True)
            CurrentContr.LoadTree(TreeView1)
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
        ElseIf InitValue(0) = "HAT530P" Then
            If fr IsNot Nothing Then
                fr.Close()
            End If
            CurrentContr = New HAT530P.HAT530P(InitValue(0), True)
            CurrentContr.LoadTree(TreeView1)
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
        Else
            ' Older models: only HAT560N sets ControllType, and TreeLanguage builds the tree here.
            If InitValue(0) = "HAT560N" Then
                ControllType = True
            End If
            TreeLanguage()
            ' When the first root has no children, a bare config root is added and the model falls
            ' back to HAT560N with printing enabled.
            If TreeView1.Nodes(0).Nodes.Count = 0 Then
                If InitValue(1) = 0 Then                    '中文
                    TreeView1.Nodes.Add("模块配置")
                Else
                    TreeView1.Nodes.Add("Edit Config")
                End If
                InitValue(0) = "HAT560N"
                打印PToolStripMenuItem.Visible = True
                ToolStripTextBox4.Text = ""
                ToolStripTextBox4.Visible = False
                ToolStripLabel4.Visible = False
            End If
        End If
        LFlag = True
        Linguister()
        ' ContrMonitorName keeps the final model string, which SetContrClass reads.
        ContrMonitorName = InitValue(0)
        ' Selecting root 0 raises AfterSelect, so its page opens as soon as loading ends.
        TreeView1.Nodes(0).Expand()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub

    Private Sub ToolStripTextBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox3.SelectedIndexChanged
        ' Takes the address picked from the list; typed text goes through the TextChanged handler.
        ModAddr = CByte(ToolStripTextBox3.Text)
    End Sub

    Private Sub ToolStripTextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox3.TextChanged

        ' Clamps typed addresses. Values above 254 or below 1 become 1, including non-numeric
        ' text, which Val reads as 0. For example, "300" becomes 1 and the box is rewritten to
        ' "1".
        ModAddr = CByte(IIf(Val(ToolStripTextBox3.Text) > 254 Or Val(ToolStripTextBox3.Text) < 1, 1, Val(ToolStripTextBox3.Text)))
        ' Rewriting the text raises TextChanged again; the text then equals ModAddr, so it stops.
        ' Empty text is left alone although ModAddr becomes 1.
        If ToolStripTextBox3.Text <> "" AndAlso ToolStripTextBox3.Text <> CStr(ModAddr) Then ToolStripTextBox3.Text = CStr(ModAddr)
    End Sub

    ''' <summary>
    ''' Rebuilds the port lists in the menu and the toolbar combo. Menu entry 0 is the
    ''' communication-settings item, so menu index = combo index + 1. Both dropdown handlers rely on
    ''' this offset.
    ''' </summary>
    Sub ComCheck() '端口检测


        On Error Resume Next
        端口UToolStripMenuItem.DropDownItems.Clear()
        端口UToolStripMenuItem.DropDownItems.Add(通讯设置ToolStripMenuItem)
        ToolStripSplitButton1.Items.Clear()
        ' USB is offered only for models other than these four, and it is added to both lists so
        ' the offset holds.
        If InitValue(0) = "HAT520N" Or InitValue(0) = "HAT530N" Or InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC" Then
        Else
            端口UToolStripMenuItem.DropDownItems.Add("USB")
            ToolStripSplitButton1.Items.Add("USB")
        End If
        ToolStripSplitButton1.Items.AddRange(SerialPort.GetPortNames())
        For k = 0 To SerialPort.GetPortNames.GetLongLength(0) - 1
            端口UToolStripMenuItem.DropDownItems.Add(SerialPort.GetPortNames(k))
        Next
        If ToolStripSplitButton1.Items.Count > 0 Then
            ' With no saved port the first entry is chosen. Otherwise the saved name is chosen,
            ' with a fallback to the first entry if that port no longer exists. Each choice raises
            ' SelectedIndexChanged, which opens the port.
            If Len(InitValue(2)) = 0 Then
                ToolStripSplitButton1.SelectedIndex = 0
                端口UToolStripMenuItem.DropDownItems(0).Select()
            Else
                ToolStripSplitButton1.SelectedItem = InitValue(2)
                If ToolStripSplitButton1.SelectedItem Is Nothing Then
                    ToolStripSplitButton1.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripSplitButton1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.SelectedIndexChanged
        ' Stores the chosen port name in InitValue(2).
        InitValue(2) = ToolStripSplitButton1.Text
        ' USB needs no slave address, so the address and second-combo fields are hidden. The
        ' serial branch re-shows only the address label and box.
        If InitValue(2) = "USB" Then
            ToolStripLabel3.Visible = False
            ToolStripTextBox3.Visible = False
            ToolStripLabel1.Visible = False
            ToolStripComboBox1.Visible = False
        Else
            ToolStripLabel3.Visible = True
            ToolStripTextBox3.Visible = True
        End If
        ' Opens the newly chosen port.
        OpenCom("")
    End Sub

    ''' <summary>
    ''' Finds the highlighted menu entry. Entry 0 opens the settings form; entry k maps to combo
    ''' index k-1, which raises the combo's own handler.
    ''' </summary>
    Private Sub 端口UToolStripMenuItem_DropDownItemClicked_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 端口UToolStripMenuItem.DropDownItemClicked
        For k = 0 To 端口UToolStripMenuItem.DropDownItems.Count - 1

            If 端口UToolStripMenuItem.DropDownItems.Item(k).Selected Then
                If (k = 0) Then
                    Frm_Com.Show()
                    Return
                End If
                ToolStripSplitButton1.SelectedIndex = (k) - 1
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Highlights the menu entry that matches the current combo choice, offset by the settings
    ''' item.
    ''' </summary>
    Private Sub 端口UToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles 端口UToolStripMenuItem.DropDownOpening
        端口UToolStripMenuItem.DropDownItems.Item(ToolStripSplitButton1.SelectedIndex + 1).Select()

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' Clears the communication error flag and rescans the available ports.
        Com_Err = False
        ComCheck()
    End Sub

    ''' <summary>
    ''' Rebuilds the tree in the current language. Models outside the four older ones that have a
    ''' controller let the controller load the tree instead.
    ''' </summary>
    Sub TreeLanguage()

        If Not ((InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC" Or InitValue(0) = "HAT520N") Or InitValue(0) = "HAT530N") And CurrentContr IsNot Nothing Then
            CurrentContr.LoadTree(TreeView1)
            Return
        End If

        TreeView1.Nodes.Clear()
        TreeView1.BeginUpdate()
        ' HAT560N family: three roots (configuration, monitoring, adjustment), each with fixed
        ' children.
        If InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC" Then
            If InitValue(1) = 0 Then                    '中文
                TreeView1.Nodes.Add("模块配置")
                With TreeView1.Nodes(0).Nodes
                    .Add("模块设置")
                    .Add("系统设置")
                    .Add("定时器设置")
                    .Add("开关量输入口设置")
                    .Add("继电器输出口设置")
                    .Add("功能设置")
                    .Add("定时试机")
                    .Add("用户信息页")
                End With
                TreeView1.Nodes.Add("模块监控")
                With TreeView1.Nodes(1).Nodes
                    .Add("远程监控")
                    .Add("历史记录及模块信息")
                End With
                TreeView1.Nodes.Add("模块校准")
                TreeView1.Nodes(2).Nodes.Add("日期/时间")
                ' Puts the calibration node back if KeyPress had turned it on. It stays at child 1
                ' so the KeyPress count test still works.
                If PNodeIndex = 2 And ChildIndex = 1 Then
                    TreeView1.Nodes(2).Nodes.Add("数据校准")
                End If
            Else                                        '英文
                TreeView1.Nodes.Add("Edit Config")
                With TreeView1.Nodes(0).Nodes
                    .Add("Module")
                    .Add("System")
                    .Add("Timers")
                    .Add("Digital Inputs")
                    .Add("Relay Outputs")
                    .Add("Function")
                    .Add("Timing Commissioning")
                    .Add("User Page")
                End With
                TreeView1.Nodes.Add("Module Monitoring")
                With TreeView1.Nodes(1).Nodes
                    .Add("Analog Display")
                    .Add("Event Log And Module Info")
                End With
                TreeView1.Nodes.Add("Module Adjust")
                TreeView1.Nodes(2).Nodes.Add("Data/Time")
                If PNodeIndex = 2 And ChildIndex = 1 Then
                    TreeView1.Nodes(2).Nodes.Add("Data Adjust")
                End If
            End If
        Else
            ' HAT520N, HAT530N and any model without a controller get two roots, and calibration
            ' comes back as a third root. Only HAT530N gets the relay-outputs page.
            If InitValue(1) = 0 Then                    '中文
                TreeView1.Nodes.Add("模块配置")
                With TreeView1.Nodes(0).Nodes
                    .Add("模块设置")
                    .Add("定时器设置")
                    .Add("电压")
                    .Add("频率")
                    If InitValue(0) = "HAT530N" Then
                        .Add("继电器输出口设置")
                    End If
                End With
                TreeView1.Nodes.Add("模块监控")
                With TreeView1.Nodes(1).Nodes
                    .Add("远程监控")
                End With
                If PNodeIndex = 2 And ChildIndex = 1 Then
                    TreeView1.Nodes.Add("数据校准")
                End If
            Else
                TreeView1.Nodes.Add("Edit Config")
                With TreeView1.Nodes(0).Nodes
                    .Add("Module")
                    .Add("Timers")
                    .Add("Voltage")
                    .Add("Frequency")
                    If InitValue(0) = "HAT530N" Then
                        .Add("Relay Outputs")
                    End If
                End With
                TreeView1.Nodes.Add("Module Monitoring")
                With TreeView1.Nodes(1).Nodes
                    .Add("Analog Display")
                End With
                If PNodeIndex = 2 And ChildIndex = 1 Then
                    TreeView1.Nodes.Add("Data Adjust")
                End If
            End If
        End If
        TreeView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Creates the controller named by ContrMonitorName into contr and hides printing. Any other
    ''' name leaves contr unchanged.
    ''' </summary>
    Private Sub SetContrClass(ByRef contr As SmartGen.Common, Optional ifSetContrName As Boolean = True)

        Select Case ContrMonitorName
            Case "HAT553", "HAT552"
                contr = New HAT553.HAT553(ContrMonitorName, ifSetContrName)
                打印PToolStripMenuItem.Visible = False
            Case "HAT553LT"
                contr = New HAT553V.HAT553V(ContrMonitorName, ifSetContrName)
                打印PToolStripMenuItem.Visible = False
            Case "HAT530P"
                contr = New HAT530P.HAT530P(ContrMonitorName, ifSetContrName)
                打印PToolStripMenuItem.Visible = False
        End Select


    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' 旧型号的树由主程序自己建（与 TreeLanguage 的条件相同），页面也由主程序打开；其余交给控制器类
        If (InitValue(0) = "HAT560N" Or InitValue(0) = "HAT560NBC" Or InitValue(0) = "HAT520N" Or InitValue(0) = "HAT530N") Or CurrentContr Is Nothing Then
            OpenOldModelPage(e)
        Else
            CurrentContr.TreeViewEvents(e)
        End If
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves settings before the form goes away; the exit menu item also ends up here.
        SaveConfig()
    End Sub

    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Mono 在通讯等待的 DoEvents 里关闭主窗口时丢掉退出消息，程序留在后台：主窗口关闭即结束程序
        If My.Application.ApplicationContext.MainForm Is Me Then End
    End Sub

    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.Click
        ' Closing the form raises FormClosing, so the exit menu item also saves settings.
        Me.Close()
    End Sub

End Class
