''' <summary>
''' 模块设置：供电系统、缺相/逆相序、自投自复、优先级、模块地址、自动/手动、分断位、上电等待。
''' </summary>
Public Class Frm_Module

    ''' <summary>
    ''' ReadValueFlag sets the direction. When it is set, the block values are loaded into the
    ''' controls. Otherwise the control states are stored back into the blocks.
    ''' </summary>
    Private Sub Frm_Module_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If ReadValueFlag Then ReadValue() Else WriteValue()
    End Sub

    ''' <summary>
    ''' Showing the page syncs in the same direction as an Enabled change.
    ''' </summary>
    Private Sub Frm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If ReadValueFlag Then ReadValue() Else WriteValue()
        End If
    End Sub

    Private Sub Frm_Module_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing stores the controls so that edits made on this page reach the blocks.
        WriteValue()
    End Sub

    Private Sub Frm_Module_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Linguister must run first, since it fills the combo lists. With empty lists, ToIndex
        ' would turn every value into -1.
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' Indices point into the shared blocks: system words 0, 19 and 20, timer word 8, and module
    ''' words 0, 1, 2, 3 and 5. An exception (for example, a block not yet built) skips the
    ''' remaining controls.
    ''' </summary>
    Private Sub ReadValue()
        Try
            ComboBox1.SelectedIndex = ToIndex(ComboBox1, BigConfig_System.ConfigList(0).IndataValue)     '供电系统
            CheckBox1.Checked = (BigConfig_System.ConfigList(19).IndataValue = 1)                     '缺相
            CheckBox2.Checked = (BigConfig_System.ConfigList(20).IndataValue = 1)                     '逆相序
            ComboBox2.SelectedIndex = ToIndex(ComboBox2, BigConfig_Timers.ConfigList(8).IndataValue)     '自投自复
            ComboBox3.SelectedIndex = ToIndex(ComboBox3, BigConfig_Module.ConfigList(0).IndataValue)     '优先级
            EditConfig_1.CValue = BigConfig_Module.ConfigList(1).IndataValue                             '模块地址
            ComboBox4.SelectedIndex = ToIndex(ComboBox4, BigConfig_Module.ConfigList(2).IndataValue)     '自动/手动
            ComboBox5.SelectedIndex = ToIndex(ComboBox5, BigConfig_Module.ConfigList(3).IndataValue)     '分断位
            CheckBox3.Checked = (BigConfig_Module.ConfigList(5).IndataValue = 1)                      '上电等待
        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, Info(info_Text.提示))
        End Try
    End Sub

    Private Sub WriteValue()
        Try
            ' 没有选中项（控制器中的值超出列表）时保留原值
            If ComboBox1.SelectedIndex >= 0 Then BigConfig_System.ConfigList(0).IndataValue = ComboBox1.SelectedIndex
            ' A checked box stores 1 and a cleared box stores 0. ReadValue treats only 1 as
            ' checked.
            BigConfig_System.ConfigList(19).IndataValue = IIf(CheckBox1.Checked, 1, 0)
            BigConfig_System.ConfigList(20).IndataValue = IIf(CheckBox2.Checked, 1, 0)
            If ComboBox2.SelectedIndex >= 0 Then BigConfig_Timers.ConfigList(8).IndataValue = ComboBox2.SelectedIndex
            If ComboBox3.SelectedIndex >= 0 Then BigConfig_Module.ConfigList(0).IndataValue = ComboBox3.SelectedIndex
            BigConfig_Module.ConfigList(1).IndataValue = EditConfig_1.CValue
            If ComboBox4.SelectedIndex >= 0 Then BigConfig_Module.ConfigList(2).IndataValue = ComboBox4.SelectedIndex
            If ComboBox5.SelectedIndex >= 0 Then BigConfig_Module.ConfigList(3).IndataValue = ComboBox5.SelectedIndex
            BigConfig_Module.ConfigList(5).IndataValue = IIf(CheckBox3.Checked, 1, 0)
        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, Info(info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' This gives -1 (no selection) for values outside the list. For example, with four AC system
    ''' entries, value 3 selects the fourth item and value 4 gives -1.
    ''' </summary>
    Private Function ToIndex(ByVal Combo As ComboBox, ByVal Value As UShort) As Integer
        Return IIf(Value < Combo.Items.Count, Value, -1)
    End Function

    ''' <summary>
    ''' Items are appended on each call, so this runs only once, from Load.
    ''' </summary>
    Private Sub Linguister()
        ' InitValue(1) = 0 选中文，其余英文（与其它页面相同）
        Dim cn As Boolean = (InitValue(1) = 0)
        GroupBox1.Text = IIf(cn, "模块设置", "Module Settings")
        Label1.Text = IIf(cn, "供电系统", "AC System")
        CheckBox1.Text = IIf(cn, "缺相监测使能", "Loss of Phase")
        CheckBox2.Text = IIf(cn, "逆相序监测使能", "Phase Sequence Wrong")
        Label2.Text = IIf(cn, "自投自复", "Auto Trans/Restore")
        Label3.Text = IIf(cn, "切换优先级", "Priority")
        EditConfig_1.CName = IIf(cn, "模块地址", "Module Address")
        Label4.Text = IIf(cn, "自动/手动", "Auto/Hand")
        Label5.Text = IIf(cn, "分断位设置", "Neutral Position")
        CheckBox3.Text = IIf(cn, "上电等待鉴别完成使能", "PowerOnWaitDelay")
        ' The arrays come from ParaSet_530P. Their order must match the values the controller
        ' uses.
        ComboBox1.Items.AddRange(IIf(cn, ACSystem_C, ACSystem_E))
        ComboBox2.Items.AddRange(IIf(cn, ATSZTZF_C, ATSZTZF_E))
        ComboBox3.Items.AddRange(IIf(cn, ChangePri_C, ChangePri_E))
        ComboBox4.Items.AddRange(IIf(cn, ATS_Action_C, ATS_Action_E))
        ComboBox5.Items.AddRange(IIf(cn, BreakSet530_C, BreakSet530_E))
    End Sub
End Class
