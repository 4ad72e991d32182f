' Menu and toolbar handlers of the main form cover saving the configuration, picking a controller
' model, checking operating rights, cancelling a running job, online update, starting a new
' configuration and printing. The model string kept in Define.InitValue(0) drives most of them: it
' chooses whether saving goes through the form's own SaveFile or through Define.CurrentContr, and
' which PrintConfig routine prints. Choosing a model writes that string first, then calls
' Common.SetCurrentControl, menu display, ComCheck and TreeLanguage, so each later step reads the
' new model. The path in ToolStripTextBox4 is shared by Save and Save As.
Imports System.IO
Imports HGM9X00.ParaSet
Imports SmartGen.Modbus
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 保存
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click, SaveToolStripButton.Click
        ' Models in this list save through the form's SaveFile; every other model saves through
        ' the current controller object. Whatever the cause, a False result opens the Save As
        ' dialog so the user can pick a path.
        Select Case Define.InitValue(0)
            Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                If SaveFile(ToolStripTextBox4.Text) = False Then
                    另存为ToolStripMenuItem_Click(sender, e)
                End If
            Case Else
                If Define.CurrentContr.SaveFile(ToolStripTextBox4.Text) = False Then
                    Call 另存为ToolStripMenuItem_Click(sender, e)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' 另存为
    ''' </summary>
    Private Sub 另存为ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 另存为ToolStripMenuItem.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim i As Integer = 0
        Dim j As Integer = 0

        With SaveFileDialog1
            .FileName = ""
            ' The filter lists only .hgm files in the dialog.
            .Filter = "config.hgm|*.hgm"
            If (.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' When InitValue(1) is 1 the label is English; any other value gives the Chinese
                ' label.
                Me.ToolStripLabel4.Text = IIf(Define.InitValue(1) = 1, "Config File:", "配置文件：")
                Me.ToolStripLabel4.Visible = True
                ' The chosen path goes into the same text box that Save reads, so a later Save
                ' writes to this file without asking again.
                Me.ToolStripTextBox4.Text = SaveFileDialog1.FileName
                Me.ToolStripTextBox4.Visible = True

                ' This model list repeats the one in the Save handler. A model added to one list
                ' must also be added to the other, or the two commands save by different routes.
                Select Case Define.InitValue(0)
                    Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                        If SaveFile(ToolStripTextBox4.Text) = True Then
                            MsgBox(Common.Info(info_Text.文件保存成功), MsgBoxStyle.Exclamation, Common.Info(info_Text.保存))
                        Else
                            MsgBox(Common.Info(info_Text.错误))
                        End If
                    Case Else
                        If (Define.CurrentContr.SaveFile(ToolStripTextBox4.Text) = True) Then
                            MsgBox(Common.Info(info_Text.文件保存成功), MsgBoxStyle.Exclamation, Common.Info(info_Text.保存))
                        Else
                            MsgBox(Common.Info(info_Text.错误))
                        End If
                End Select

            End If
        End With
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Frm_About.ShowDialog()
    End Sub

    Private Sub HGM9X00MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HGM9120MenuItem.Click, HGM9210MenuItem.Click, HGM9220MenuItem.Click, _
                                                                                                                HGM9310MenuItem.Click, HGM9320MenuItem.Click, _
                                                                                                                HGM9310MPUMenuItem.Click, HGM9320MPUMenuItem.Click, _
                                                                                                                HGM9410MenuItem.Click, HGM9420MenuItem.Click, _
                                                                                                                HGM9510MenuItem.Click, HGM9520MenuItem.Click, _
                                                                                                                HGM9610MenuItem.Click, HGM9620MenuItem.Click, HGM9560MenuItem.Click, HGM9580MenuItem.Click, HGM9530ToolStripMenuItem.Click, HGM9540ToolStripMenuItem.Click
        Dim sTypeName As String = ""
        Dim iTem As ToolStripMenuItem
        iTem = sender
        ' The model is the first seven characters of the menu item's name. For example,
        ' "HGM9120MenuItem" gives "HGM9120" and "HGM9530ToolStripMenuItem" gives "HGM9530".
        ' "HGM9310MPUMenuItem" gives only "HGM9310", so the MPU items are overridden below.
        sTypeName = iTem.Name.ToString.Substring(0, 7)


        '选择型号 
        Define.InitValue(0) = sTypeName
        ' Only InitValue(0) receives the full MPU(CAN) name. Display_MenuTypeName further down
        ' still gets the seven-character string.
        If iTem.Name = HGM9310MPUMenuItem.Name Then
            Define.InitValue(0) = "HGM9310MPU(CAN)"
        ElseIf iTem.Name = HGM9320MPUMenuItem.Name Then
            Define.InitValue(0) = "HGM9320MPU(CAN)"
        End If


        ' SetCurrentControl runs after InitValue(0) is set, so it sees the newly chosen model.
        Common.SetCurrentControl()

        Display_MenuTypeName(sTypeName)
        ComCheck()
        TreeLanguage()


        ' The tree's root node is expanded and selected after TreeLanguage has rebuilt the tree
        ' for the new model.
        TreeView1.Nodes(0).Expand()
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub
    Private Sub 密码修改ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作权限ToolStripMenuItem.Click
        ' Cancelling the password dialog ends the handler without changing anything.
        If (InPW.ShowDialog() = System.Windows.Forms.DialogResult.Cancel) Then '输入密码
            Exit Sub
        End If
        ' The settings dialog opens only when the entered password left OperatePower above zero.
        If SmartGen.Common.OperatePower > 0 Then
            OperateSet.ShowDialog() '修改密码
            OperateSet.Close() '修改密码
        End If

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ss As MsgBoxResult
        ' The job is stopped only after the user confirms with OK. DoEvents lets the hidden
        ' progress bar and button repaint at once.
        ss = MsgBox(Common.Info(info_Text.确定要取消), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, Common.Info(info_Text.警告))
        If ss = MsgBoxResult.Ok Then
            SmartGen.Common.CancelFlag = False
            ToolStripProgressBar1.Visible = False
            Button1.Visible = False
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub
    Private Sub 在线更新ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在线更新ToolStripMenuItem.Click
        ' The flag is set before the update form opens.
        Define.Click_OnLineUpdate = True
        Frm_UpDate.ShowDialog()
    End Sub
    Private Sub HGM9XXXToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ss As MsgBoxResult
        ' The OK answer to the warning resets the whole configuration to the defaults of the model
        ' taken from the menu item name.
        ss = MsgBox(Common.Info(info_Text.新建), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel, Common.Info(info_Text.警告))
        If ss = MsgBoxResult.Ok Then
            Dim sTypeName As String = ""
            Me.系统工具TToolStripMenuItem.Visible = True '系统设置 根据标准库标识来删选工具栏功能是否显示
            Me.打印PToolStripMenuItem.Visible = True '系统设置 根据标准库标识来删选工具栏功能是否显示
            Define.fr.Close()
            Dim iTem As ToolStripMenuItem
            iTem = sender
            sTypeName = iTem.Name.ToString.Substring(0, 7)

            '选择型号 
            Define.InitValue(0) = sTypeName
            ' This handler only ever sets the dat-file menu visible, and only for HGM9610 and
            ' HGM9620. It never hides that menu for other models.
            If Define.InitValue(0) = "HGM9610" Or Define.InitValue(0) = "HGM9620" Then  '根据设备类型与当前选择的语言来判断dat文件显示的情况
                Me.打开dat文件ToolStripMenuItem.Visible = True '根据标准库标识来删选工具栏功能是否显示	
            End If
            ' The steps run in this order: PLC_Count and the data are reset, then the controller
            ' is set, and then InitConfig is copied over IndataConfig from index 0.
            PLC_Count = 0
            IndataConfig_Init() '初始化赋值
            Common.SetCurrentControl()
            InitConfig.CopyTo(IndataConfig, 0)

            ' The path box is hidden and emptied, so the new configuration is tied to no file.
            ToolStripTextBox4.Visible = False '显示当前打开或另存为的文件路径
            ToolStripLabel4.Visible = False
            Display_MenuTypeName(Define.InitValue(0))
            ComCheck()
            ToolStripTextBox4.Text = ""

            TreeLanguage()
            TreeView1.Nodes(0).Expand()
            ' This selects the first child of the root node, while choosing a model selects the
            ' root node itself.
            TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
            SmartGen.Common.fr.Close()
        End If
    End Sub
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        ' Fun_Name_init runs before any print path. The HGM9560, HGM9580, HGM9120 and both
        ' MPU(CAN) models each have their own PrintConfig, and every other model uses
        ' printButton_Click.
        Fun_Name_init()
        If Define.InitValue(0) = "HGM9560" Then
            HGM9560.PrintConfig()
        ElseIf Define.InitValue(0) = "HGM9580" Then
            HGM9580.PrintConfig()
        ElseIf Define.InitValue(0) = "HGM9120" Then
            HGM91XX.PrintConfig()
        ElseIf Define.InitValue(0) = "HGM9310MPU(CAN)" Or Define.InitValue(0) = "HGM9320MPU(CAN)" Then
            HGM93XXMPU.PrintConfig()
        Else
            printButton_Click()
        End If

    End Sub
End Class
