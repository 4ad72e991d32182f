' Handles the main window's menu and toolbar commands for choosing a controller model, switching
' language, saving the configuration to an .hgm file and requesting configuration reads and
' writes. The HAT520N, HAT530N, HAT560N and HAT560NBC models keep their data in form-level arrays
' sized by ModelInit, while HAT552, HAT553, HAT553LT and HAT530P go through a CurrentContr object
' that builds its own tree. Each model switch sets InitValue(0) first, because ModelInit, SaveFile
' and the read and write handlers all branch on it. The read and write handlers only raise ComCmd
' flags and set WorkNum; the transfer itself is driven from those flags.
Imports Microsoft.Win32
Imports System.IO
Imports SmartGen
Imports SmartGen.Common
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the text file was written or CurrentContr reports success; every early
    ''' exit returns the default False.
    ''' </summary>
    Private Function SaveFile(ByVal FileName As String) As Boolean
        Dim FileNumb As Integer
        Dim RecordNumb As Integer = 0

        Dim result As Boolean = False
        ' A name shorter than five characters cannot hold a base name plus ".hgm", so the function
        ' returns False.
        If (Len(FileName) < 5) Then Exit Function
        ' Mid from Len-3 takes the last four characters: for "a.HGM" (length 5) it reads from
        ' position 2 and gets ".HGM", which LCase turns into ".hgm", so the check ignores case.
        If (LCase(Mid(FileName, Len(FileName) - 3, 4)) <> ".hgm") Then Exit Function

        ' The four built-in models are written as text here, and every other model hands the save
        ' to CurrentContr.
        Select Case InitValue(0)
            Case "HAT520N", "HAT530N", "HAT560N", "HAT560NBC"
                ' The HAT560 pair and the 520/530 models use different name initialisers, matching
                ' the 59-entry and Config_Count-entry layouts that ModelInit allocates.
                If InitValue(0) = "HAT560N" = True Or InitValue(0) = "HAT560NBC" = True Then
                    Fun_Name_init()
                Else
                    Fun_Name_init520()
                End If
                ' FreeFile returns an unused file number, and OpenMode.Output creates the file or
                ' overwrites an existing one.
                FileNumb = FreeFile()
                FileOpen(FileNumb, FileName, OpenMode.Output)
                ReadWriteFlag = False
                fr.Enabled = False
                fr.Enabled = True

                ' Print adds no line end, so each record carries its own vbCrLf; the file is two
                ' header lines followed by one Name=Value line per record.
                Print(FileNumb, "Controller Type=" & InitValue(0) & vbCrLf)
                Print(FileNumb, "Version=" & My.Application.Info.Version.ToString & vbCrLf)
                If InitValue(0) = "HAT560N" = True Or InitValue(0) = "HAT560NBC" = True Then
                    ' 0 To 58 writes 59 records, the size ModelInit gives IndataConfig and GetName
                    ' for the HAT560 pair.
                    For RecordNumb = 0 To 58
                        Print(FileNumb, GetName(RecordNumb) & "=" & IndataConfig(RecordNumb) & vbCrLf)
                    Next
                Else
                    ' For HAT520N and HAT530N the record count follows Config_Count, matching the
                    ' arrays ModelInit allocated.
                    For RecordNumb = 0 To Config_Count - 1
                        Print(FileNumb, GetName(RecordNumb) & "=" & IndataConfig(RecordNumb) & vbCrLf)
                    Next
                End If

                FileClose(FileNumb)
                result = True

            Case Else
                ' CurrentContr is given the path in ToolStripTextBox4 rather than the FileName
                ' argument; the Save As handler puts the chosen path there before calling.
                Result = CurrentContr.SaveFile(ToolStripTextBox4.Text)
                If Result = True Then
                    Result = True
                End If
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Asks for a target path, shows it in the toolbar, saves through SaveFile and reports success
    ''' or a file type error.
    ''' </summary>
    Private Sub 另存为ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 另存为ToolStripMenuItem.Click
        Dim FileNumb, i As Integer
        Dim Strtemp As String
        Dim SaveDialog As New SaveFileDialog()
        i = 0
        FileNumb = 0
        With SaveDialog
            .FileName = ""
            .Filter = "config.hgm|*.hgm"
            If .ShowDialog() = DialogResult.OK = True Then
                Strtemp = fr.Text
                ' InitValue(1) holds the language, 1 for English and 0 for Chinese, as the
                ' language menu handlers set it.
                ToolStripLabel4.Text = IIf(InitValue(1) = 1, "Config File:", "配置文件：")
                ToolStripLabel4.Visible = True
                ' Stored before SaveFile runs because the CurrentContr branch of SaveFile reads
                ' the path from this text box.
                ToolStripTextBox4.Text = .FileName
                ToolStripTextBox4.Visible = True
                If SaveFile(ToolStripTextBox4.Text) = True Then
                    MsgBox(Info(info_Text.文件保存成功), MsgBoxStyle.Exclamation, Info(info_Text.保存))
                Else
                    ' A False result is reported as a wrong file type, which also covers names
                    ' that fail the .hgm check.
                    MsgBox(Info(info_Text.文件类型错误))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts a configuration read by raising ComCmd.RConfig, first switching the editor to the
    ''' model in ContrMonitorName when it differs from InitValue(0).
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click, 读取配置RToolStripMenuItem.Click
        ' And binds tighter than Or, so no switch happens when the names match exactly or when
        ' both belong to the HAT560N/HAT560NBC pair; for example, HAT560N selected with HAT560NBC
        ' in ContrMonitorName keeps the current model.
        If InitValue(0) = ContrMonitorName = True Or (ContrMonitorName = "HAT560NBC" Or ContrMonitorName = "HAT560N") And (InitValue(0) = "HAT560NBC" Or InitValue(0) = "HAT560N") Then
        Else
            Select Case ContrMonitorName
                Case "HAT560N", "HAT560NBC"
                    ' Either member of the pair is opened as HAT560NBC.
                    InitValue(0) = "HAT560NBC"
                    Me.Text = InitValue(0) & "  V" & System.Windows.Forms.Application.ProductVersion
                    If fr IsNot Nothing Then fr.Close()
                    ModelInit()
                    ComCheck()
                    Me.Text = InitValue(0)
                    打印PToolStripMenuItem.Visible = True
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                    TreeLanguage()
                    Me.TreeView1.Nodes.Item(0).Expand()
                    Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)

                Case "HAT520N", "HAT530N"
                    If fr IsNot Nothing Then fr.Close()
                    ComCheck()
                    ' HAT530N is opened under the HAT520N name; ModelInit runs after the
                    ' assignment because it sizes the arrays from InitValue(0).
                    InitValue(0) = "HAT520N"
                    打印PToolStripMenuItem.Visible = True
                    ModelInit()

                Case "HAT553", "HAT552"
                    打印PToolStripMenuItem.Visible = False
                    If fr IsNot Nothing Then fr.Close()
                    InitValue(0) = ContrMonitorName
                    ' HAT552 and HAT553 share one class, told apart by the name passed in, and
                    ' LoadTree rebuilds TreeView1 for it.
                    CurrentContr = New HAT553.HAT553(InitValue(0),True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = ContrConfigName & "  V" & System.Windows.Forms.Application.ProductVersion
                    ComCheck()
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                    Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0)

                Case "HAT553LT"
                    打印PToolStripMenuItem.Visible = False
                    If fr IsNot Nothing Then fr.Close()
                    InitValue(0) = ContrMonitorName
                    CurrentContr = New HAT553V.HAT553V(InitValue(0),True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = ContrConfigName & "  V" & System.Windows.Forms.Application.ProductVersion
                    ComCheck()

                Case "HAT530P"
                    打印PToolStripMenuItem.Visible = False
                    If fr IsNot Nothing Then fr.Close()
                    InitValue(0) = ContrMonitorName
                    CurrentContr = New HAT530P.HAT530P(InitValue(0),True)
                    CurrentContr.LoadTree(TreeView1)
                    Me.Text = ContrConfigName & "  V" & System.Windows.Forms.Application.ProductVersion
                    ComCheck()
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                    Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0)

            End Select
        End If
        ' Reached on every path, including names not listed above, which keep the current model;
        ' WorkNum 2 and the reset progress bar go with the read request.
        ComCmd.RConfig = True
        WorkNum = 2
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Visible = True
    End Sub

    ''' <summary>
    ''' Requests a configuration write only after the selected model matches ContrMonitorName and
    ''' the user confirms.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click, 写入配置WToolStripMenuItem.Click
        ' Any two names starting with HAT560N, such as HAT560N and HAT560NBC, count as a match;
        ' otherwise an exact match is required, or the handler stops after a prompt.
        If (ContrMonitorName.StartsWith("HAT560N") = True And InitValue(0).StartsWith("HAT560N") = True) Then
        Else
            If ContrMonitorName <> InitValue(0) Then
                MsgBox(Info(info_Text.请选择正确的控制器型号), MsgBoxStyle.Information, Info(info_Text.提示))
                Exit Sub
            End If
        End If

        Select Case InitValue(0)
            Case "HAT552", "HAT553", "HAT553LT"
                '警告标识
                Dim WarningForm As Form
                ' FrmWarning must return OK; closing or cancelling it leaves every flag unchanged.
                WarningForm = New FrmWarning
                If WarningForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If fr IsNot Nothing Then
                        ReadValueFlag = False
                        fr.Visible = False
                        fr.Visible = True
                    End If
                    ComCmd.WConfig = True
                    ' WorkNum 3 goes with a write just as 2 goes with a read.
                    If (WorkNum <> 3) Then WorkNum = 3
                End If

            Case "HAT530P"
                If MsgBox(Info(info_Text.确认将配置写入模块_非专业人员请勿操作), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
                    If fr IsNot Nothing Then
                        ReadValueFlag = False
                        fr.Visible = False
                        fr.Visible = True
                    End If
                    ComCmd.WConfig = True
                    If (WorkNum <> 3) Then WorkNum = 3
                End If

            Case Else
                ' The built-in models set RModeConfig together with WConfig and leave WorkNum as
                ' it is.
                If MsgBox(Info(info_Text.确认将配置写入模块_非专业人员请勿操作), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
                    ComCmd.RModeConfig = True
                    ComCmd.WConfig = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The print item is made visible only on paths that select HAT520N, HAT530N, HAT560N or
    ''' HAT560NBC; the CurrentContr models hide it.
    ''' </summary>
    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        PrintConfig.f()
    End Sub

    Private Sub 中文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中文ToolStripMenuItem.Click
        英文ToolStripMenuItem.Checked = False
        中文ToolStripMenuItem.Checked = True
        ' InitValue(1) = 0 marks Chinese; the Save As label reads this value.
        InitValue(1) = 0
        Language = _Language.Chinese
        ' Tree text is rebuilt first, then the other controls through Linguister, and the root
        ' node is expanded and reselected afterwards.
        TreeLanguage()
        Linguister()
        Me.TreeView1.Nodes.Item(0).Expand()
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0)
    End Sub

    Private Sub 英文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 英文ToolStripMenuItem.Click
        英文ToolStripMenuItem.Checked = True
        中文ToolStripMenuItem.Checked = False
        InitValue(1) = 1
        Language = _Language.English
        TreeLanguage()
        Linguister()
        Me.TreeView1.Nodes.Item(0).Expand()
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0)
    End Sub

    ''' <summary>
    ''' Creates a new HAT560N configuration after an OK/Cancel confirmation; Cancel changes nothing.
    ''' </summary>
    Private Sub HAT560ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT560ToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            ' InitValue(0) is set before ModelInit, which sizes the 59-entry arrays from it.
            InitValue(0) = "HAT560N"
            ModelInit()
            ComCheck()
            Me.Text = "HAT560N"
            ' ControllType is True here and False in the HAT560NBC handler.
            ControllType = True
            打印PToolStripMenuItem.Visible = True
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            ' Nodes(0).Nodes(0) needs the rebuilt root to have at least one child, otherwise this
            ' throws ArgumentOutOfRangeException.
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)

        End If

    End Sub

    Private Sub HAT560NBCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT560NBCToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            InitValue(0) = "HAT560NBC"
            ControllType = False
            ModelInit()
            ComCheck()
            Me.Text = InitValue(0)
            打印PToolStripMenuItem.Visible = True
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

    Private Sub HAT553VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT553VToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            InitValue(0) = "HAT553LT"
            ' HAT553LT uses the HAT553V class instead of ModelInit, and its tree comes from
            ' LoadTree.
            CurrentContr = New HAT553V.HAT553V(InitValue(0),True)
            CurrentContr.LoadTree(TreeView1)
            ComCheck()
            Me.Text = InitValue(0) & "   V" & System.Windows.Forms.Application.ProductVersion
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

    Private Sub HAT553ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT553ToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            InitValue(0) = "HAT553"
            CurrentContr = New HAT553.HAT553(InitValue(0),True)
            CurrentContr.LoadTree(TreeView1)
            ComCheck()
            Me.Text = InitValue(0) & "   V" & System.Windows.Forms.Application.ProductVersion
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

    Private Sub HAT552ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT552ToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            InitValue(0) = "HAT552"
            ' HAT552 is built with the HAT553 class; only the name passed in differs from the
            ' HAT553 handler.
            CurrentContr = New HAT553.HAT553(InitValue(0),True)
            CurrentContr.LoadTree(TreeView1)
            ComCheck()
            Me.Text = InitValue(0) & "   V" & System.Windows.Forms.Application.ProductVersion
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

    Private Sub 模块ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 模块ToolStripMenuItem.Click

    End Sub

    Private Sub HAT520ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT520ToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            ' ModelInit is called without an argument, so First is -1 and it also resets the
            ' title, the file box and the tree.
            ComCheck()
            InitValue(0) = "HAT520N"
            打印PToolStripMenuItem.Visible = True
            '\\\\\\\\\\\\\\\\\\\\\\\初始化结束
            ModelInit()
        End If
    End Sub

    Private Sub HAT530ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT530ToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            ComCheck()
            InitValue(0) = "HAT530N"
            打印PToolStripMenuItem.Visible = True
            '////////////////////////初始化结束
            ModelInit()
        End If
    End Sub

    Private Sub HAT530PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HAT530PToolStripMenuItem.Click
        If MsgBox(Info(info_Text.新建), MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, Info(info_Text.警告)) = vbOK Then
            If fr IsNot Nothing Then fr.Close()
            InitValue(0) = "HAT530P"
            CurrentContr = New HAT530P.HAT530P(InitValue(0),True)
            CurrentContr.LoadTree(TreeView1)
            ComCheck()
            Me.Text = InitValue(0) & "   V" & System.Windows.Forms.Application.ProductVersion
            打印PToolStripMenuItem.Visible = False
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Allocates the data arrays for the selected built-in model and loads defaults into both
    ''' IndataConfig and ModConfig; pass any value other than -1 to skip the window and tree
    ''' refresh.
    ''' </summary>
    Public Sub ModelInit(Optional ByVal First As Integer = -1)
        If InitValue(0) = "HAT560N" = True Or InitValue(0) = "HAT560NBC" = True Then
            ' ReDim without Preserve discards every previous value; the HAT560 pair uses 59 config
            ' entries (0 To 58).
            ReDim IndataConfig(0 To 58)
            ReDim ModConfig(0 To 58)
            ReDim BitData(0 To 3)
            ReDim RealTimeData(0 To 19)
            ReDim JZSJData(0 To 14)
            ReDim GetName(0 To 58)
            ReDim ZJDataTime(0 To 19)
            ReDim ModInfo(0 To 5)
            ' The defaults copied below come from InitConfig; CopyTo throws ArgumentException if
            ' InitConfig holds more elements than the destination has from index 0.
            IndataConfig_Init()
            AlarmName()
            InitConfig.CopyTo(IndataConfig, 0)
            InitConfig.CopyTo(ModConfig, 0)
        Else
            ' For the other built-in models the sizes follow Config_Count; BitData, ZJDataTime and
            ' ModInfo are not reallocated on this path.
            ReDim IndataConfig(0 To Config_Count - 1)
            ReDim ModConfig(0 To Config_Count - 1)
            ReDim RealTimeData(0 To 42)
            ReDim JZSJData(0 To 13)

            ReDim GetName(0 To Config_Count - 1)
            IndataConfig_Init520()
            InitConfig.CopyTo(IndataConfig, 0)
            InitConfig.CopyTo(ModConfig, 0)
        End If
        ' The default of -1 also resets the title, hides the file box and selects the root's first
        ' child.
        If First = -1 Then
            Me.Text = InitValue(0)
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            TreeLanguage()
            Me.TreeView1.Nodes.Item(0).Expand()
            Me.TreeView1.SelectedNode = Me.TreeView1.Nodes.Item(0).Nodes(0)
        End If
    End Sub

End Class
