' Runs the main form's polling loop and its file commands. Each tick of TmrMain copies any pending
' baud rate, parity and stop bits from SmartGen.Common onto the open port. On a link error it
' retries and blinks the status icon; when the link is healthy it runs one cycle of the active
' controller object and refreshes the status bar and menus. On the first healthy connection it can
' rebuild the view for the detected model and request a configuration read through ComCmd.RConfig
' and WorkNum. The New, Open and Save handlers use the same shared state: InitValue(0) for the
' model name, fr for the open child form and CurrentContr for the controller object.
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Threading
Imports SmartGen.Language
Imports SmartGen

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Tick handler stops this timer on entry and restarts it in its Finally block, so a tick
    ''' body can never overlap the next one, even while a modal message box is pumping messages.
    ''' </summary>
    Friend WithEvents TmrMain As System.Windows.Forms.Timer

    ''' <summary>
    ''' Counts healthy ticks between module-info reads. It is reset to 0 after a read and only read
    ''' when above 15, so ReadMoudleInfo runs on every 17th healthy tick (values 0 to 16).
    ''' </summary>
    Private times As UShort
    ''' <summary>
    ''' Each tick either handles a failed link (error flags set) or runs one controller cycle. Any
    ''' exception is swallowed, and the timer is restarted in Finally whatever path the tick takes.
    ''' </summary>
    Private Sub TmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrMain.Tick
        Try
            ' Without this stop, the MsgBox further down could let a nested tick run the same
            ' cycle and prompt again before the first one returns.
            TmrMain.Stop()
            ' Pending port settings live in _BaudRate, _Parity and _StopBits. They are applied
            ' only when they differ, so an unchanged port is not reconfigured on every tick.
            If SmartGen.Common.COM.BaudRate <> SmartGen.Common._BaudRate Then
                SmartGen.Common.debugPrint("开始切换_BaudRate @@@@@@@@@@@@@@@@ .COM.BaudRate" & SmartGen.Common.COM.BaudRate & "_BaudRate" & SmartGen.Common._BaudRate, False)
                SmartGen.Common.COM.BaudRate = SmartGen.Common._BaudRate
            End If
            If SmartGen.Common.COM.Parity <> SmartGen.Common._Parity Then
                SmartGen.Common.COM.Parity = SmartGen.Common._Parity
                SmartGen.Common.debugPrint("切换了_Parity @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@", False)
            End If
            If SmartGen.Common.COM.StopBits <> SmartGen.Common._StopBits Then
                SmartGen.Common.COM.StopBits = SmartGen.Common._StopBits
                SmartGen.Common.debugPrint("切换了_StopBits @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@", False)
            End If
            ' This is the error path. Or does not short-circuit, so both flags are always read.
            ' The interval is raised to 800 ms so that retries and the icon blink run slowly.
            If SmartGen.Common.ComData_Err Or SmartGen.Common.Com_Err Then
                ReadMoudleInfo()
                TmrMain.Interval = 800
                ' OpenCom is tried only when the port error flag is clear, that is, when only a
                ' data error is set. If the reopen fails the sub exits, but Finally still restarts
                ' the timer.
                If Not SmartGen.Common.Com_Err Then
                    If OpenCom("ReadMoudleInfo后") = False Then Exit Sub
                End If
                With ToolStripStatusLabel2
                    .Text = Info(ParaSet.info_Text.未连接)
                    ToolStripButton1.Enabled = False
                    ToolStripButton2.Enabled = False
                    写入配置WToolStripMenuItem.Enabled = False
                    读取配置RToolStripMenuItem.Enabled = False
                    ' Tag alternates between 0 and 1 on each failing tick, swapping the two images
                    ' so the status icon flashes at the 800 ms interval.
                    If .Tag = 1 Then
                        .Image = My.Resources.通讯连接
                        .Tag = 0
                    Else
                        .Image = My.Resources.通讯故障
                        .Tag = 1
                    End If
                    .Text = Info(ParaSet.info_Text.通讯失败)
                End With
                ' A configuration read or write that was in progress when the link failed leaves
                ' its progress bar hidden.
                If SmartGen.Common.ComCmd.RModeConfig Or SmartGen.Common.ComCmd.WConfig Then
                    ToolStripProgressBar1.Visible = False
                End If
                ToolStripStatusLabel6.Visible = False
            Else
                ' Healthy path: the interval drops to 5 ms, so controller cycles follow each other
                ' almost continuously.
                TmrMain.Interval = 5
                If times > 15 Then '3秒检测一次
                    ReadMoudleInfo()
                    times = 0
                Else
                    times += 1
                End If

                ' HAT520N, HAT530N and HAT560N are cycled through MainF.HAT560_Main. Every other
                ' name, including HAT560NBC, goes through the controller objects below.
                If SmartGen.Common.ContrMonitorName = "HAT520N" Or SmartGen.Common.ContrMonitorName = "HAT530N" Or SmartGen.Common.ContrMonitorName = "HAT560N" Then
                    MainF.HAT560_Main()
                Else
                    If CurrentContr Is Nothing Then   '获取当前的控制器
                        SetContrClass(CurrentContr, True)
                    End If

                    ' When the model loaded in the editor (InitValue(0)) differs from the
                    ' connected controller's name, a second object is created with False. While it
                    ' exists, its Main_Cycle runs instead of CurrentContr's.
                    If SmartGen.Common.InitValue(0) <> SmartGen.Common.ContrMonitorName And CurrentMonitorContr Is Nothing Then
                        SetContrClass(CurrentMonitorContr, False) '初始化对控制器的操作类
                    End If
                    If SmartGen.Common.InitValue(0) <> SmartGen.Common.ContrMonitorName And Not CurrentMonitorContr Is Nothing Then
                        CurrentMonitorContr.Main_Cycle()
                    Else
                        CurrentContr.Main_Cycle()   '主循环
                    End If
                End If
                ' HAT560N and HAT560NBC share one status caption. Other models show the connected
                ' name as reported.
                If SmartGen.Common.ContrMonitorName = "HAT560N" Or SmartGen.Common.ContrMonitorName = "HAT560NBC" Then
                    ToolStripStatusLabel2.Text = Info(ParaSet.info_Text.已连接) & " - HAT560N/HAT560NBC"
                Else
                    ToolStripStatusLabel2.Text = Info(ParaSet.info_Text.已连接) & " - " & SmartGen.Common.ContrMonitorName
                End If
                ToolStripStatusLabel2.Image = My.Resources.通讯正常
                ToolStripButton1.Enabled = True

                读取配置RToolStripMenuItem.Enabled = True
                ' Writing is disabled while the open child form is named Frm_实时. Reading stays
                ' enabled for every form.
                If SmartGen.Common.fr.Name = "Frm_实时" Then
                    ToolStripButton2.Enabled = False
                    写入配置WToolStripMenuItem.Enabled = False
                Else
                    ToolStripButton2.Enabled = True
                    写入配置WToolStripMenuItem.Enabled = True
                End If
                ' The connect prompt appears only while FirstConnect is False and a real model
                ' name has been reported. FirstConnect is set True at the end whichever button is
                ' pressed, so this block is skipped from then on.
                If Not FirstConnect And SmartGen.Common.ContrMonitorName <> "XXX" Then
                    If MsgBox(Info(ParaSet.info_Text.通讯已连接是否读取配置), vbOKCancel + MsgBoxStyle.Information) = vbOK Then
                        Select Case SmartGen.Common.ContrMonitorName
                            ' For HAT520N and HAT530N the editor model becomes the connected name.
                            ' The old child form is closed before ComCheck and ModelInit(-1)
                            ' rebuild the view.
                            Case "HAT520N", "HAT530N"
                                SmartGen.Common.InitValue(0) = SmartGen.Common.ContrMonitorName
                                Me.Text = SmartGen.Common.InitValue(0) & "  V" & Application.ProductVersion
                                If Not SmartGen.Common.fr Is Nothing Then
                                    SmartGen.Common.fr.Close()
                                End If
                                ComCheck()
                                打印PToolStripMenuItem.Visible = True
                                ModelInit(-1)

                            ' Both HAT560 variants are loaded as the HAT560NBC view, and
                            ' ControllType is set True only for HAT560N. Here ModelInit runs
                            ' before ComCheck, and the title is then replaced without the version.
                            Case "HAT560N", "HAT560NBC"
                                If SmartGen.Common.ContrMonitorName = "HAT560N" Then SmartGen.Common.ControllType = True
                                SmartGen.Common.InitValue(0) = "HAT560NBC"
                                Me.Text = SmartGen.Common.InitValue(0) & "  V" & Application.ProductVersion
                                打印PToolStripMenuItem.Visible = True
                                If Not SmartGen.Common.fr Is Nothing Then
                                    SmartGen.Common.fr.Close()
                                End If
                                ModelInit(-1)
                                ComCheck()
                                Me.Text = SmartGen.Common.InitValue(0)
                                打印PToolStripMenuItem.Visible = True
                                ToolStripTextBox4.Visible = False
                                ToolStripLabel4.Visible = False
                                ToolStripTextBox4.Text = ""
                                ' TreeLanguage relabels the tree before the first child of the
                                ' root is selected. Selecting it needs ModelInit to have built a
                                ' root node that has at least one child.
                                TreeLanguage()
                                TreeView1.Nodes(0).Expand()
                                TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
                            ' For HAT553 and HAT552, a fresh HAT553 object is built for the model
                            ' and fills TreeView1 itself. The title comes from ContrConfigName,
                            ' which the new object is expected to have set.
                            Case "HAT553", "HAT552"
                                打印PToolStripMenuItem.Visible = False
                                If Not SmartGen.Common.fr Is Nothing Then
                                    SmartGen.Common.fr.Close()
                                End If
                                SmartGen.Common.InitValue(0) = SmartGen.Common.ContrMonitorName
                                CurrentContr = New HAT553.HAT553(SmartGen.Common.InitValue(0), True)
                                CurrentContr.LoadTree(TreeView1)
                                Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                                ComCheck()
                                ToolStripTextBox4.Visible = False
                                ToolStripLabel4.Visible = False
                                ToolStripTextBox4.Text = ""
                                TreeLanguage()
                                TreeView1.Nodes(0).Expand()
                                TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
                            ' HAT553LT uses the HAT553V class. Apart from that class, these steps
                            ' match the HAT553 branch.
                            Case "HAT553LT"
                                打印PToolStripMenuItem.Visible = False
                                If Not SmartGen.Common.fr Is Nothing Then
                                    SmartGen.Common.fr.Close()
                                End If
                                SmartGen.Common.InitValue(0) = SmartGen.Common.ContrMonitorName
                                CurrentContr = New HAT553V.HAT553V(SmartGen.Common.InitValue(0), True)
                                CurrentContr.LoadTree(TreeView1)
                                Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                                ComCheck()
                                ToolStripTextBox4.Visible = False
                                ToolStripLabel4.Visible = False
                                ToolStripTextBox4.Text = ""
                                TreeLanguage()
                                TreeView1.Nodes(0).Expand()
                                TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
                            ' HAT530P follows the same steps with its own HAT530P class.
                            Case "HAT530P"
                                打印PToolStripMenuItem.Visible = False
                                If Not SmartGen.Common.fr Is Nothing Then
                                    SmartGen.Common.fr.Close()
                                End If
                                SmartGen.Common.InitValue(0) = SmartGen.Common.ContrMonitorName
                                CurrentContr = New HAT530P.HAT530P(SmartGen.Common.InitValue(0), True)
                                CurrentContr.LoadTree(TreeView1)
                                Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                                ComCheck()
                                ToolStripTextBox4.Visible = False
                                ToolStripLabel4.Visible = False
                                ToolStripTextBox4.Text = ""
                                TreeLanguage()
                                TreeView1.Nodes(0).Expand()
                                TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
                        End Select
                        ' Requests a read of the controller's stored configuration. WorkNum is 2
                        ' for every model: for the N family step 3 must read the module settings
                        ' first (step 5 waits for it, and step 1 drops a request still waiting).
                        Select Case SmartGen.Common.ContrMonitorName
                            Case "HAT520N", "HAT530N", "HAT560N", "HAT560NBC"
                                SmartGen.Common.ComCmd.RConfig = True '直接读取控制器内的配置
                                SmartGen.Common.WorkNum = 2
                            Case Else
                                SmartGen.Common.ComCmd.RConfig = True '直接读取控制器内的配置
                                SmartGen.Common.WorkNum = 2
                        End Select
                    End If
                    ' Set even when the user cancels, so declining the read does not bring the
                    ' prompt back on the next tick.
                    FirstConnect = True
                End If

            End If
        Catch ex As Exception

        Finally
            TmrMain.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Show is non-modal, so the main form and its timer keep running behind the dialog.
    ''' </summary>
    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        Frm_About.Show()
    End Sub
    Private Sub 操作权限ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作权限ToolStripMenuItem.Click
        ' Cancelling the password dialog aborts. The settings dialog opens only when OperatePower
        ' is above 0, and it is closed after ShowDialog returns.
        If InPW.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        If SmartGen.Common.OperatePower > 0 Then
            OperateSet.ShowDialog()
            OperateSet.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to default values for the model already in InitValue(0), after the user
    ''' confirms. The model itself is not changed, and a name outside the listed cases does nothing.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click, ToolStripSplitButton2.ButtonClick
        If MsgBox(Info(ParaSet.info_Text.新建), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.Critical, Info(ParaSet.info_Text.警告)) = vbOK Then
            ' The N family is rebuilt through ModelInit(-1). The other models get a new controller
            ' object, which reloads the tree with that object's initial values.
            Select Case SmartGen.Common.InitValue(0)
                Case "HAT560NBC", "HAT520N", "HAT530N", "HAT560N"
                    If Not SmartGen.Common.fr Is Nothing Then
                        SmartGen.Common.fr.Close()
                    End If
                    ModelInit(-1)
                    ComCheck()
                    Me.Text = SmartGen.Common.InitValue(0)
                    打印PToolStripMenuItem.Visible = True
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                    TreeLanguage()
                    TreeView1.Nodes(0).Expand()
                    TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
                ' Unlike the connect path, these branches do not expand the tree or call
                ' TreeLanguage after LoadTree.
                Case "HAT553", "HAT552"
                    If Not SmartGen.Common.fr Is Nothing Then
                        SmartGen.Common.fr.Close()
                    End If
                    CurrentContr = New HAT553.HAT553(SmartGen.Common.InitValue(0), True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                    ComCheck()
                    打印PToolStripMenuItem.Visible = False
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                Case "HAT553LT"
                    If Not SmartGen.Common.fr Is Nothing Then
                        SmartGen.Common.fr.Close()
                    End If
                    CurrentContr = New HAT553V.HAT553V(SmartGen.Common.InitValue(0), True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                    ComCheck()
                    打印PToolStripMenuItem.Visible = False
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                Case "HAT530P"
                    If Not SmartGen.Common.fr Is Nothing Then
                        SmartGen.Common.fr.Close()
                    End If
                    CurrentContr = New HAT530P.HAT530P(SmartGen.Common.InitValue(0), True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                    ComCheck()
                    打印PToolStripMenuItem.Visible = False
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Opens a .hgm file. LoadConfigsName gives the model name stored in it, and that name selects
    ''' the reader: line-by-line parsing into IndataConfig for the HAT52x/53x/56x family, or the
    ''' controller object's LoadFile for everything else.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        Dim OpenF As New OpenFileDialog
        Dim ConfigName As String = ""
        Dim strid As String = ""
        Dim tempvar As UShort = 0
        Dim tempvar2 As UShort = 0
        Dim tempvar3 As String = ""
        Dim Moudletypetemp As Double = 0
        Dim tempvar4 As UShort = 0
        Dim tempvar5 As UShort = 0
        OpenF.Filter = "config.hgm|*.hgm"
        If OpenF.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then '打开配置
            Dim filename As String = OpenF.FileName
            ConfigName = Common.LoadConfigsName(filename) '获取选择的文件的名称
            ' A Nothing name means the file was not recognised, so the current view is left
            ' untouched.
            If ConfigName Is Nothing Then
                MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                Exit Sub
            End If

            If ConfigName = "HAT520N" Or ConfigName = "HAT530N" Or ConfigName = "HAT560N" Or ConfigName = "HAT560NBC" Or ConfigName = "HAT520" Or ConfigName = "HAT530" Or ConfigName = "HAT560" Then
                If Not SmartGen.Common.fr Is Nothing Then
                    SmartGen.Common.fr.Close()
                End If
                ' Names without the N suffix are opened as their N model. For example, HAT530
                ' becomes HAT530N before ModelInit builds that view.
                If ConfigName = "HAT560" Or ConfigName = "HAT530" Or ConfigName = "HAT520" Then ConfigName = ConfigName & "N"
                SmartGen.Common.InitValue(0) = ConfigName
                ModelInit(-1)
                ' Uses the Visual Basic runtime's numbered-file functions. FreeFile supplies the
                ' number, and Input reads one comma- or line-delimited field per call.
                Dim my_file As Integer ' //先获得一个空闲文件句柄，随后再通过我们获得的句柄来进行打开文件的操作//
                Try
                    my_file = FreeFile() ' 获取一个有效的和文件号 
                    FileOpen(my_file, filename, OpenMode.Input)       '打开文件
                    ' The first two fields are read and discarded. Values are taken only from the
                    ' fields after them.
                    Input(my_file, strid)

                    Input(my_file, strid)
                    Do While Not EOF(my_file)
                        Input(my_file, strid)
                        ' Keeps the text after the first "=": "Delay=15" becomes "15". A field
                        ' with no "=" gives IndexOf -1, so Substring(0) keeps it whole.
                        strid = strid.Substring((strid.IndexOf("=") + 1))
                        ' Values are stored in file order, from index 0 upward. A field that is
                        ' not a whole number from 0 to 65535, or one more field than IndataConfig
                        ' holds, throws and lands in the Catch message.
                        IndataConfig(tempvar) = CType(strid, UShort) '分配给相应的结构体成员，更新到界面
                        tempvar = tempvar + 1

                    Loop
                    ReadWriteFlag = True
                    ' The current child form is switched off and on again after the values are
                    ' stored in IndataConfig.
                    SmartGen.Common.fr.Enabled = False
                    SmartGen.Common.fr.Enabled = True
                    打印PToolStripMenuItem.Visible = True
                    ToolStripTextBox4.Text = filename
                    ToolStripTextBox4.Visible = True
                    ' InitValue(1) = 1 selects the English label. Any other value selects Chinese.
                    ToolStripLabel4.Text = IIf(SmartGen.Common.InitValue(1) = 1, "Config File:", "配置文件：")
                    ToolStripLabel4.Visible = True
                Catch ex As Exception
                    MsgBox(Info(ParaSet.info_Text.打开文件时出错), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                    FileClose(my_file)
                Finally
                    ' The file number is closed here whether parsing succeeded or failed.
                    FileClose(my_file)
                End Try
            Else
                ' Other models get a fresh controller object for the file's model before LoadFile
                ' reads the file into it.
                Select Case ConfigName
                    Case "HAT553", "HAT552"
                        If Not SmartGen.Common.fr Is Nothing Then
                            SmartGen.Common.fr.Close()
                        End If
                        SmartGen.Common.InitValue(0) = ConfigName
                        CurrentContr = New HAT553.HAT553(SmartGen.Common.InitValue(0), True)
                        CurrentContr.LoadTree(TreeView1)
                        Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                        ComCheck()
                        打印PToolStripMenuItem.Visible = False
                        ToolStripTextBox4.Visible = False
                        ToolStripLabel4.Visible = False
                        ToolStripTextBox4.Text = ""
                    Case "HAT553LT"
                        If Not SmartGen.Common.fr Is Nothing Then
                            SmartGen.Common.fr.Close()
                        End If
                        SmartGen.Common.InitValue(0) = ConfigName
                        CurrentContr = New HAT553V.HAT553V(SmartGen.Common.InitValue(0), True)
                        CurrentContr.LoadTree(TreeView1)
                        Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                        ComCheck()
                        打印PToolStripMenuItem.Visible = False
                        ToolStripTextBox4.Visible = False
                        ToolStripLabel4.Visible = False
                        ToolStripTextBox4.Text = ""
                    Case "HAT530P"
                        If Not SmartGen.Common.fr Is Nothing Then
                            SmartGen.Common.fr.Close()
                        End If
                        SmartGen.Common.InitValue(0) = ConfigName
                        CurrentContr = New HAT530P.HAT530P(SmartGen.Common.InitValue(0), True)
                        CurrentContr.LoadTree(TreeView1)
                        Me.Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
                        ComCheck()
                        打印PToolStripMenuItem.Visible = False
                        ToolStripTextBox4.Visible = False
                        ToolStripLabel4.Visible = False
                        ToolStripTextBox4.Text = ""
                    ' A recognised file for a model this form cannot edit is rejected before any
                    ' object is replaced.
                    Case Else
                        MsgBox(Info(ParaSet.info_Text.打开文件时出错), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                        Exit Sub
                End Select

                ' LoadFile reports success as a Boolean. On success the path is shown,
                ' ReadValueFlag is set and UI_Set_fr_From is called, and then the tree root is
                ' selected.
                If CurrentContr.LoadFile(OpenF.FileName) Then
                    ToolStripTextBox4.Text = filename
                    ToolStripTextBox4.Visible = True
                    ToolStripLabel4.Text = IIf(SmartGen.Common.InitValue(1) = 1, "Config File:", "配置文件：")
                    ToolStripLabel4.Visible = True
                    SmartGen.Common.InitValue(0) = ConfigName
                    SmartGen.Common.ReadValueFlag = True
                    SmartGen.Common.UI_Set_fr_From()
                    TreeView1.Nodes(0).Expand()
                    TreeView1.SelectedNode = TreeView1.Nodes(0)
                Else
                    ' On a failed load the path display is cleared, but the object built above
                    ' stays as CurrentContr.
                    MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Visible = False
                    ToolStripTextBox4.Text = ""
                End If

            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves to the path shown in ToolStripTextBox4. When SaveFile returns False, the Save As
    ''' handler runs with the same sender and arguments, so the user can pick a file.
    ''' </summary>
    Private Sub 保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripMenuItem.Click, SaveToolStripButton.Click
        If SaveFile(ToolStripTextBox4.Text) = False Then
            Call 另存为ToolStripMenuItem_Click(sender, e)
        End If

    End Sub

End Class
