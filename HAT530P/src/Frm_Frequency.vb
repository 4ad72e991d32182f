' Binds a frequency-protection settings form to entries in the shared system configuration list: a
' rated frequency, plus an enable flag, threshold, return value and delay for both over- and
' under-frequency. Values flow in through ReadValue and back out through WriteValue; the global
' ReadValueFlag decides which runs when the form is re-enabled or shown, and closing always writes
' back. Each checkbox enables its own group of controls. The percentage fields also show a
' frequency computed from the rated frequency.
Imports SmartGen.Show
Public Class Frm_Frequency
    ''' <summary>
    ''' When the form's Enabled state changes, the shared flag picks the direction: reload from the
    ''' configuration list or push the edits into it.
    ''' </summary>
    Private Sub Frm_Frequency_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If SmartGen.Common.ReadValueFlag Then ReadValue() Else WriteValue()
    End Sub

    ''' <summary>
    ''' Reacts only when the form becomes visible, not when it is hidden, using the same flag-driven
    ''' choice as the Enabled handler.
    ''' </summary>
    Private Sub Frm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            If SmartGen.Common.ReadValueFlag Then ReadValue() Else WriteValue()
        End If
    End Sub

    ''' <summary>
    ''' Closing always saves, whatever the flag says, so edits reach the configuration list even if
    ''' no other event wrote them.
    ''' </summary>
    Private Sub Frm_Frequency_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub

    ''' <summary>
    ''' Labels are set before values are loaded, so the captions already match the language when the
    ''' values first appear.
    ''' </summary>
    Private Sub Frm_Frequency_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' Copies the configuration entries at indexes 2 and 11 to 18 into the controls. Entries 11 and
    ''' 15 are flags: only the value 1 checks the box, and any other value leaves it unchecked. If
    ''' any step throws, a message box names the form and the method, and the fields assigned before
    ''' the failure keep their new values.
    ''' </summary>
    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = [Define_530P].BigConfig_System.ConfigList(2).IndataValue
            CheckBox1.Checked = IIf([Define_530P].BigConfig_System.ConfigList(11).IndataValue = 1, True, False)
            EditConfig_2.CValue = [Define_530P].BigConfig_System.ConfigList(12).IndataValue
            EditConfig_3.CValue = [Define_530P].BigConfig_System.ConfigList(13).IndataValue
            EditConfig_4.CValue = [Define_530P].BigConfig_System.ConfigList(14).IndataValue
            CheckBox2.Checked = IIf([Define_530P].BigConfig_System.ConfigList(15).IndataValue = 1, True, False)
            EditConfig_5.CValue = [Define_530P].BigConfig_System.ConfigList(16).IndataValue
            EditConfig_6.CValue = [Define_530P].BigConfig_System.ConfigList(17).IndataValue
            EditConfig_7.CValue = [Define_530P].BigConfig_System.ConfigList(18).IndataValue
        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, Common_530P.Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ReadValue with the same index-to-control mapping, storing each checkbox as 1 or 0.
    ''' An exception stops the remaining assignments, so the list can be left partly updated.
    ''' </summary>
    Private Sub WriteValue()
        Try
            [Define_530P].BigConfig_System.ConfigList(2).IndataValue = EditConfig_1.CValue
            [Define_530P].BigConfig_System.ConfigList(11).IndataValue = IIf(CheckBox1.Checked, 1, 0)
            [Define_530P].BigConfig_System.ConfigList(12).IndataValue = EditConfig_2.CValue
            [Define_530P].BigConfig_System.ConfigList(13).IndataValue = EditConfig_3.CValue
            [Define_530P].BigConfig_System.ConfigList(14).IndataValue = EditConfig_4.CValue
            [Define_530P].BigConfig_System.ConfigList(15).IndataValue = IIf(CheckBox2.Checked, 1, 0)
            [Define_530P].BigConfig_System.ConfigList(16).IndataValue = EditConfig_5.CValue
            [Define_530P].BigConfig_System.ConfigList(17).IndataValue = EditConfig_6.CValue
            [Define_530P].BigConfig_System.ConfigList(18).IndataValue = EditConfig_7.CValue
        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, Common_530P.Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Sub Linguister()

        ' A zero in the first entry of the shared init values selects the Chinese captions; any
        ' other value selects English.
        If SmartGen.Common.InitValue(1) = 0 Then
            GroupBox2.Text = "频率"                                    '频率
            EditConfig_1.CName = "额定频率"             '额定频率
            CheckBox1.Text = "过频保护"                                         '过频率保护
            EditConfig_2.CName = "阈值"                                    '阈值--过频率
            EditConfig_3.CName = "返回值"                                    '返回值--过频率
            EditConfig_4.CName = "延时值"                                   '延时值--过频率
            CheckBox2.Text = "欠频保护"                                         '欠频率保护
            EditConfig_5.CName = "阈值"                                  '阈值--欠频率
            EditConfig_6.CName = "返回值"                                   '返回值--欠频率
            EditConfig_7.CName = "延时值"                                   '延时值--欠频率
        Else
            GroupBox2.Text = "Frequency"                       '频率
            EditConfig_1.CName = "Rated Frequency"          '额定频率
            CheckBox1.Text = "Over Frequency"                                       '过频率保护
            EditConfig_2.CName = "Set Value"                                  '阈值--过频率
            EditConfig_3.CName = "Return"                                  '返回值--过频率
            EditConfig_4.CName = "Delay"                                  '延时值--过频率
            CheckBox2.Text = "Under Frequency"                                       '欠频率保护
            EditConfig_5.CName = "Set Value"                                '阈值--欠频率
            EditConfig_6.CName = "Return"                                 '返回值--欠频率
            EditConfig_7.CName = "Delay"                                 '延时值--欠频率
        End If
    End Sub

    ''' <summary>
    ''' Ties the over-frequency group's enabled state to its checkbox, so its threshold, return and
    ''' delay fields can only be edited while that protection is on.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        GroupBox6.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        GroupBox7.Enabled = CheckBox2.Checked
    End Sub

    ''' <summary>
    ''' Shows the value with its percent sign and, in brackets, value times rated frequency divided
    ''' by 1000 to one decimal. For example, 110 at rated 50 gives 110*50/1000 = 5.5, so the text is
    ''' "110%(5.5Hz)".
    ''' </summary>
    Private Sub EditConfig_2_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_2.CValueChange
        EditConfig_2.CView = EditConfig_2.CValue & "%" & "(" & Format((EditConfig_2.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
    End Sub

    Private Sub EditConfig_3_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_3.CValueChange
        EditConfig_3.CView = EditConfig_3.CValue & "%" & "(" & Format((EditConfig_3.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
    End Sub

    Private Sub EditConfig_5_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_5.CValueChange
        EditConfig_5.CView = EditConfig_5.CValue & "%" & "(" & Format((EditConfig_5.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
    End Sub

    Private Sub EditConfig_6_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_6.CValueChange
        EditConfig_6.CView = EditConfig_6.CValue & "%" & "(" & Format((EditConfig_6.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
    End Sub

    ''' <summary>
    ''' A new rated frequency changes every derived Hz figure, so all four percentage views are
    ''' rebuilt here. The delay fields are not percentages and are left alone.
    ''' </summary>
    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange
        EditConfig_2.CView = EditConfig_2.CValue & "%" & "(" & Format((EditConfig_2.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
        EditConfig_3.CView = EditConfig_3.CValue & "%" & "(" & Format((EditConfig_3.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
        EditConfig_5.CView = EditConfig_5.CValue & "%" & "(" & Format((EditConfig_5.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
        EditConfig_6.CView = EditConfig_6.CValue & "%" & "(" & Format((EditConfig_6.CValue * EditConfig_1.CValue) / 1000, "0.0") & "Hz)"
    End Sub


End Class
