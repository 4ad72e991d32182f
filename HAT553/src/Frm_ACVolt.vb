' Binds an AC voltage settings page to entries of the shared BigConfig_2000.ConfigList: ReadValue
' copies stored values into the edit controls and check boxes, and WriteValue copies them back. On
' an Enabled or Visible change, the shared ReadValueFlag picks which direction runs. Loading
' always sets the captions through Linguister and then reads, and closing always writes. Check
' boxes enable or disable their panels, and the warning fields show their percentage next to the
' volts worked out from the rated voltage in EditConfig_10.
Imports SmartGen.Common

Public Class Frm_ACVolt

    Private Sub Frm_Gen2_Volt_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If ReadValueFlag = True Then
            Call ReadValue()
        Else
            Call WriteValue()
        End If
    End Sub

    ''' <summary>
    ''' Only becoming visible triggers a read or write; hiding the form does nothing.
    ''' </summary>
    Private Sub Frm_ACVolt_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If ReadValueFlag = True Then
                Call ReadValue()
            Else
                Call WriteValue()
            End If
        End If
    End Sub

    Private Sub Frm_Gen2_Volt_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing writes regardless of ReadValueFlag, so edits made on the page reach ConfigList.
        Call WriteValue()
    End Sub

    Private Sub Frm_Gen2_Volt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Linguister()
        Call ReadValue()
    End Sub

    Private Sub ReadValue()
        Try
            ' The rated voltage is loaded before the percentage fields, so any view they compute
            ' from EditConfig_10 uses the new rated value rather than the old one.
            Me.EditConfig_10.CValue = BigConfig_2000.ConfigList(7).IndataValue '额定电压
            ' Panel6 is set directly because CheckedChanged fires only when Checked actually
            ' changes; if CheckBox4 already had the stored state, its handler would not run. Any
            ' stored value other than exactly 1 counts as off.
            Me.Panel6.Enabled = IIf(BigConfig_2000.ConfigList(27).IndataValue = 1, True, False)
            Me.CheckBox4.Checked = IIf(BigConfig_2000.ConfigList(27).IndataValue = 1, True, False)
            Me.EditConfig_13.CValue = BigConfig_2000.ConfigList(28).IndataValue '初級
            Me.EditConfig_14.CValue = BigConfig_2000.ConfigList(29).IndataValue '次級
            Me.CheckBox1.Checked = IIf(BigConfig_2000.ConfigList(8).IndataValue = 1, True, False)
            Me.EditConfig_1.CValue = BigConfig_2000.ConfigList(9).IndataValue    '过压预警设定值
            Me.EditConfig_2.CValue = BigConfig_2000.ConfigList(10).IndataValue    '过压预警返回值
            Me.CheckBox2.Checked = IIf(BigConfig_2000.ConfigList(12).IndataValue = 1, True, False)
            Me.EditConfig_4.CValue = BigConfig_2000.ConfigList(13).IndataValue   '欠压预警设定值
            Me.EditConfig_5.CValue = BigConfig_2000.ConfigList(14).IndataValue     '欠压预警返回值
        Catch ex As Exception

            ' An exception stops the copy at the failing entry, so controls above it already show
            ' new values while the rest keep their previous ones.
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    Private Sub WriteValue()
        Try
            BigConfig_2000.ConfigList(7).IndataValue = EditConfig_10.CValue '额定电压
            ' Check boxes are stored as 1 or 0, which matches the = 1 test ReadValue uses to
            ' restore them.
            BigConfig_2000.ConfigList(27).IndataValue = IIf(CheckBox4.Checked, 1, 0)
            BigConfig_2000.ConfigList(28).IndataValue = EditConfig_13.CValue   '初級
            BigConfig_2000.ConfigList(29).IndataValue = EditConfig_14.CValue   '次級
            BigConfig_2000.ConfigList(8).IndataValue = IIf(CheckBox1.Checked, 1, 0)    '是否设置过压预警
            BigConfig_2000.ConfigList(9).IndataValue = EditConfig_1.CValue    '过压预警设定值
            BigConfig_2000.ConfigList(10).IndataValue = EditConfig_2.CValue    '过压预警返回值
            BigConfig_2000.ConfigList(12).IndataValue = IIf(CheckBox2.Checked, 1, 0)  '是否设置欠压预警
            BigConfig_2000.ConfigList(13).IndataValue = EditConfig_4.CValue   '欠压预警设定值
            BigConfig_2000.ConfigList(14).IndataValue = EditConfig_5.CValue    '欠压预警返回值
        Catch ex As Exception

            ' As in ReadValue, a failure leaves ConfigList partly updated: entries before the
            ' failing line are written and later ones are not.
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Me.Panel3.Enabled = Me.CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Panel4.Enabled = Me.CheckBox2.Checked
    End Sub

    Private Sub EditConfig_1_CValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange
        ' The volts figure is percent times rated voltage, integer-divided by 100, dropping the
        ' remainder; for example 110 with a rated 230 gives 25300 \ 100 = 253, shown as
        ' "110%(253V)", and 105 with 231 gives 24255 \ 100 = 242.
        Me.EditConfig_1.CView = Me.EditConfig_1.CValue & "%(" & (Me.EditConfig_1.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
    End Sub

    Private Sub EditConfig_2_CValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_2.CValueChange, EditConfig_5.CValueChange
        Me.EditConfig_2.CView = Me.EditConfig_2.CValue & "%(" & (Me.EditConfig_2.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
    End Sub

    Private Sub EditConfig_4_CValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_4.CValueChange
        Me.EditConfig_4.CView = Me.EditConfig_4.CValue & "%(" & (Me.EditConfig_4.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
    End Sub

    Private Sub EditConfig_5_CValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_5.CValueChange
        Me.EditConfig_5.CView = Me.EditConfig_5.CValue & "%(" & (Me.EditConfig_5.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
    End Sub
    ''' <summary>
    ''' Every warning view depends on the rated voltage, so a change here recomputes all four
    ''' instead of waiting for each field's own CValueChange.
    ''' </summary>
    Private Sub EditConfig_10_CValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_10.CValueChange
        Me.EditConfig_1.CView = Me.EditConfig_1.CValue & "%(" & (Me.EditConfig_1.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
        Me.EditConfig_2.CView = Me.EditConfig_2.CValue & "%(" & (Me.EditConfig_2.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
        Me.EditConfig_4.CView = Me.EditConfig_4.CValue & "%(" & (Me.EditConfig_4.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
        Me.EditConfig_5.CView = Me.EditConfig_5.CValue & "%(" & (Me.EditConfig_5.CValue * Me.EditConfig_10.CValue) \ 100 & "V)"
    End Sub

    Private Sub Linguister()
        ' Only the two Chinese language values get their own captions; any other Language value
        ' falls through to the English branch.
        If Language = _Language.中文 Then
            GroupBox1.Text = "交流电压"

            EditConfig_10.CName = "额定电压"

            CheckBox4.Text = "电压互感器"
            EditConfig_13.CName = "初级"
            EditConfig_14.CName = "次级"
            CheckBox1.Text = "电压过高设置"
            EditConfig_1.CName = "设置值"
            EditConfig_2.CName = "返回值"
            CheckBox2.Text = "电压过低设置"

            EditConfig_4.CName = "设置值"
            EditConfig_5.CName = "返回值"
        ElseIf Language = _Language.繁体 Then
            GroupBox1.Text = "交流電壓"

            EditConfig_10.CName = "額定電壓"

            CheckBox4.Text = "電壓互感器"

            EditConfig_13.CName = "初級"
            EditConfig_14.CName = "次級"
            CheckBox1.Text = "電壓過高設置"
            EditConfig_1.CName = "設置值"
            EditConfig_2.CName = "返回值"
            CheckBox2.Text = "電壓過低設置"

            EditConfig_4.CName = "設置值"
            EditConfig_5.CName = "返回值"
        Else
            GroupBox1.Text = "AC Supply Voltage"

            EditConfig_10.CName = "Rated Voltage"

            CheckBox4.Text = "PT Fitted"
            EditConfig_13.CName = "Primary"
            EditConfig_14.CName = "Secondary"
            CheckBox1.Text = "Over Voltage Warn"
            EditConfig_1.CName = "Set Value"
            EditConfig_2.CName = "Return"
            CheckBox2.Text = "Under Voltage Warn"

            EditConfig_4.CName = "Set Value"
            EditConfig_5.CName = "Return"
        End If
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        ' Panel6 follows the check box both here and in ReadValue, which sets it directly when the
        ' stored state would not raise this event.
        Me.Panel6.Enabled = Me.CheckBox4.Checked
    End Sub
End Class
