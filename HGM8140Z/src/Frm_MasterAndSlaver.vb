''' <summary>
''' Edits the master/standby cycling settings. Checkboxes, combo boxes, two EditConfig controls and
''' an IP address control are bound to entries 70–74 and 76 of BigConfig_2000.ConfigList and entries
''' 24–27 of BigConfig_IP_2500.ConfigList. On load, the form sets the captions for the current
''' language, fills the combo boxes and copies stored values into the controls. Whenever the form
''' becomes enabled again, ReadValueFlag decides whether values are reloaded or written back.
''' Closing the form always writes them back.
''' </summary>
Public Class Frm_MasterAndSlaver
    ''' <summary>
    ''' This runs on every Enabled change but acts only when the form turns enabled. The shared
    ''' ReadValueFlag chooses the direction: True refreshes the controls from the config lists, and
    ''' False pushes the controls into them.
    ''' </summary>
    Private Sub Frm_Maintenance_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled = True Then
            If ReadValueFlag = True Then
                Call ReadValue()
            Else
                Call WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits are stored in the config lists on close even if the form is never re-enabled.
    ''' </summary>
    Private Sub Frm_Maintenance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call WriteValue()
    End Sub

    Private Sub Frm_Maintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Linguister()
        AddComboItem(ComboBox1, Master_Obey_C, Master_Obey_TW, Master_Obey_E)
        AddComboItem(ComboBox2, Com_Select_C, Com_Select_C, Com_Select_C)
        ' ReadValue comes last because SelectedIndex can only be set once the combo boxes hold
        ' their items.
        ReadValue()
    End Sub

    Private Sub ReadValue()
        Try
            ' Only a stored 1 checks the box; 0 or any other value, such as 2, leaves it
            ' unchecked.
            CheckBox1.Checked = IIf(BigConfig_2000.ConfigList(70).IndataValue = 1, True, False)
            ' If the stored value is past the last item, SelectedIndex throws. The catch then
            ' skips every later line, so ComboBox2, CheckBox2, the run times and the IP stay
            ' unloaded.
            ComboBox1.SelectedIndex = CInt(BigConfig_2000.ConfigList(71).IndataValue)
            ComboBox2.SelectedIndex = CInt(BigConfig_2000.ConfigList(76).IndataValue)
            CheckBox2.Checked = IIf(BigConfig_2000.ConfigList(72).IndataValue = 1, True, False)
            EditConfig_1.CValue = BigConfig_2000.ConfigList(73).IndataValue
            EditConfig_2.CValue = BigConfig_2000.ConfigList(74).IndataValue
            ' Setting Checked to the value it already has raises no CheckedChanged, so the
            ' handlers are called directly to keep Panel2 and Panel3 in step.
            Call CheckBox1_CheckedChanged(New System.Object, New System.EventArgs)
            Call CheckBox2_CheckedChanged(New System.Object, New System.EventArgs)

            ' The four IP octets live in a separate list, entries 24 to 27.
            IpAddr5.Addr1 = BigConfig_IP_2500.ConfigList(24).IndataValue
            IpAddr5.Addr2 = BigConfig_IP_2500.ConfigList(25).IndataValue
            IpAddr5.Addr3 = BigConfig_IP_2500.ConfigList(26).IndataValue
            IpAddr5.Addr4 = BigConfig_IP_2500.ConfigList(27).IndataValue
        Catch ex As Exception
            ' Exit Sub leaves any controls already assigned with their new values.
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End Try
    End Sub

    Private Sub WriteValue()
        Try
            ' This mirrors ReadValue: checkboxes are stored as 1 or 0, and combo indexes are
            ' stored as they are, -1 if nothing is selected.
            BigConfig_2000.ConfigList(70).IndataValue = IIf(CheckBox1.Checked = True, 1, 0)
            BigConfig_2000.ConfigList(71).IndataValue = ComboBox1.SelectedIndex
            BigConfig_2000.ConfigList(76).IndataValue = ComboBox2.SelectedIndex
            BigConfig_2000.ConfigList(72).IndataValue = IIf(CheckBox2.Checked = True, 1, 0)
            BigConfig_2000.ConfigList(73).IndataValue = EditConfig_1.CValue
            BigConfig_2000.ConfigList(74).IndataValue = EditConfig_2.CValue

            BigConfig_IP_2500.ConfigList(24).IndataValue = IpAddr5.Addr1
            BigConfig_IP_2500.ConfigList(25).IndataValue = IpAddr5.Addr2
            BigConfig_IP_2500.ConfigList(26).IndataValue = IpAddr5.Addr3
            BigConfig_IP_2500.ConfigList(27).IndataValue = IpAddr5.Addr4
        Catch ex As Exception
            ' A failure partway through leaves earlier entries updated and later ones unchanged.
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End Try
    End Sub

    Sub Linguister()
        ' Language 0 gets simplified Chinese captions, 2 gets traditional Chinese, and any other
        ' value gets English.
        If SmartGen.Common.Language = 0 Then
            CheckBox1.Text = "循环开机使能"
            Label1.Text = "主备机选择"
            Label2.Text = "主备循环端口选择"
            CheckBox2.Text = "循环运行时间使能"
            EditConfig_1.CName = "主机运行时间"
            EditConfig_2.CName = "备机运行时间"
            Label6.Text = "服务器IP地址"

        ElseIf SmartGen.Common.Language = 2 Then
            CheckBox1.Text = "主備循環開機使能"
            Label1.Text = "主備機選擇"
            Label2.Text = "主備循環端口選擇"
            CheckBox2.Text = "循環運行時間使能"
            EditConfig_1.CName = "主機運行時間"
            EditConfig_2.CName = "備機運行時間"
            Label6.Text = "服務器IP地址"

        Else
            CheckBox1.Text = "Cycle Start Enable"
            Label1.Text = "Cycle Start"
            Label2.Text = "Com Select"
            CheckBox2.Text = "Cycle Time Enable"
            EditConfig_1.CName = "Master Running"
            EditConfig_2.CName = "Obey Running"
            Label6.Text = "Site IP"
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Panel2 can be used only while cycle start is checked.
        Panel2.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Panel3 follows CheckBox2 the same way.
        Panel3.Enabled = CheckBox2.Checked
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index 1 disables the IP control, but WriteValue still stores its octets.
        If ComboBox1.SelectedIndex = 1 Then
            IpAddr5.Enabled = False
        Else
            IpAddr5.Enabled = True
        End If
    End Sub

End Class
