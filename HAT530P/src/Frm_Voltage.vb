' Moves voltage protection settings between this form's controls and BigConfig_System.ConfigList.
' ReadValue copies entries 1, 3–6 and 8–10 into the EditConfig editors and CheckBox1, and
' WriteValue copies them back by the same index mapping. On load the form sets its labels and then
' reads. When the form becomes visible or its Enabled state changes, it reads or writes according
' to the shared ReadValueFlag, and closing always writes. The value-change handlers show each
' threshold and return editor's percentage next to the voltage it represents.
Imports SmartGen
Public Class Frm_Voltage
    ''' <summary>
    ''' Fires on both enabling and disabling, so the transfer direction comes only from
    ''' ReadValueFlag, never from the new Enabled state.
    ''' </summary>
    Private Sub Frm_Voltage_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged

        If (ReadValueFlag = True) Then
            ReadValue()
        Else
            WriteValue()
        End If
    End Sub

    ''' <summary>
    ''' Hiding the form does nothing; only becoming visible triggers a transfer.
    ''' </summary>
    Private Sub Frm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If (Me.Visible = True) Then
            If (ReadValueFlag = True) Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes back regardless of ReadValueFlag, so whatever is on screen at close reaches the list.
    ''' </summary>
    Private Sub Frm_Voltage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub

    Private Sub Frm_Voltage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Linguister()
        ReadValue()
    End Sub

    ''' <summary>
    ''' Any exception, such as a missing list index, stops at that entry: editors before it hold new
    ''' values, those after keep old ones, and only a message box reports it.
    ''' </summary>
    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = BigConfig_System.ConfigList(1).IndataValue           '额定电压
            ' Only a stored 1 checks the box; any other value leaves it unchecked.
            CheckBox1.Checked = IIf(BigConfig_System.ConfigList(3).IndataValue = 1, True, False)
            EditConfig_2.CValue = BigConfig_System.ConfigList(4).IndataValue           '过压阈值
            EditConfig_3.CValue = BigConfig_System.ConfigList(5).IndataValue           '过压返回值
            EditConfig_4.CValue = BigConfig_System.ConfigList(6).IndataValue           '过压延时值

            EditConfig_5.CValue = BigConfig_System.ConfigList(8).IndataValue           '欠压阈值
            EditConfig_6.CValue = BigConfig_System.ConfigList(9).IndataValue           '欠压返回值
            EditConfig_7.CValue = BigConfig_System.ConfigList(10).IndataValue           '欠压延时值
        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, Info(info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of ReadValue with identical indices; a mapping changed in one but not the other would
    ''' shift values between entries on a read/write round trip.
    ''' </summary>
    Private Sub WriteValue()
        Try
            BigConfig_System.ConfigList(1).IndataValue = EditConfig_1.CValue         '额定电压

            ' Stored as 1 or 0, matching the test in ReadValue.
            BigConfig_System.ConfigList(3).IndataValue = IIf(CheckBox1.Checked = True, 1, 0)
            BigConfig_System.ConfigList(4).IndataValue = EditConfig_2.CValue         '过压阈值
            BigConfig_System.ConfigList(5).IndataValue = EditConfig_3.CValue         '过压返回值
            BigConfig_System.ConfigList(6).IndataValue = EditConfig_4.CValue         '过压延时值

            BigConfig_System.ConfigList(8).IndataValue = EditConfig_5.CValue         '欠压阈值
            BigConfig_System.ConfigList(9).IndataValue = EditConfig_6.CValue         '欠压返回值
            BigConfig_System.ConfigList(10).IndataValue = EditConfig_7.CValue         '欠压延时值
        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, Info(info_Text.提示))
        End Try
    End Sub

    Private Sub Linguister()
        ' InitValue(1) equal to 0 selects the Chinese labels; any other value selects English.
        If (InitValue(1) = 0) Then
            Me.GroupBox3.Text = "电压"

            GroupBox2.Text = "欠压保护"
            CheckBox1.Text = "过压保护"
            EditConfig_1.CName = "额定电压"

            EditConfig_2.CName = "阈值"
            EditConfig_3.CName = "返回值"
            EditConfig_4.CName = "延时值"

            EditConfig_5.CName = "阈值"
            EditConfig_6.CName = "返回值"
            EditConfig_7.CName = "延时值"
        Else
            Me.GroupBox3.Text = "Voltage"

            GroupBox2.Text = "Under Voltage"
            CheckBox1.Text = "Over Voltage"
            EditConfig_1.CName = "Rated Voltage"

            EditConfig_2.CName = "Set Value"
            EditConfig_3.CName = "Return"
            EditConfig_4.CName = "Delay"

            EditConfig_5.CName = "Set Value"
            EditConfig_6.CName = "Return"
            EditConfig_7.CName = "Delay"
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        GroupBox1.Enabled = CheckBox1.Checked
    End Sub

    Private Sub EditConfig_2_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_2.CValueChange
        ' Multiplication binds before integer division: with CValue 110 and rated 230, 25300 \ 100
        ' shows "110%(253V)"; 115 gives 26450 \ 100 = 264, dropping the .5.
        EditConfig_2.CView = EditConfig_2.CValue & "%(" & EditConfig_2.CValue * EditConfig_1.CValue \ 100 & "V)"
    End Sub

    Private Sub EditConfig_3_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_3.CValueChange
        EditConfig_3.CView = EditConfig_3.CValue & "%(" & EditConfig_3.CValue * EditConfig_1.CValue \ 100 & "V)"
    End Sub

    Private Sub EditConfig_5_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_5.CValueChange
        EditConfig_5.CView = EditConfig_5.CValue & "%(" & EditConfig_5.CValue * EditConfig_1.CValue \ 100 & "V)"
    End Sub

    Private Sub EditConfig_6_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_6.CValueChange
        EditConfig_6.CView = EditConfig_6.CValue & "%(" & EditConfig_6.CValue * EditConfig_1.CValue \ 100 & "V)"
    End Sub

    ''' <summary>
    ''' Every preview depends on the rated voltage, so changing it redraws all four; the delay
    ''' editors 4 and 7 have no preview.
    ''' </summary>
    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange
        EditConfig_2.CView = EditConfig_2.CValue & "%(" & EditConfig_2.CValue * EditConfig_1.CValue \ 100 & "V)"
        EditConfig_3.CView = EditConfig_3.CValue & "%(" & EditConfig_3.CValue * EditConfig_1.CValue \ 100 & "V)"
        EditConfig_5.CView = EditConfig_5.CValue & "%(" & EditConfig_5.CValue * EditConfig_1.CValue \ 100 & "V)"
        EditConfig_6.CView = EditConfig_6.CValue & "%(" & EditConfig_6.CValue * EditConfig_1.CValue \ 100 & "V)"
    End Sub
End Class
