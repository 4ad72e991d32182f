' Keeps two delay settings in sync between the form's EditConfig controls and the first two
' entries of Define_553.BigConfig_2400.ConfigList. On load it sets localized labels and then reads
' values in. When the form is enabled or becomes visible, the shared ReadValueFlag decides whether
' values are pulled into the controls or pushed out. Closing always pushes them out.
Imports SmartGen.Common

Public Class Frm_Gen

    Private Sub Frm_Gen_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If ReadValueFlag Then
            ReadValue()
        Else
            WriteValue()
        End If
    End Sub

    Private Sub Frm_Gen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub

    Private Sub Frm_Gen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Linguister()
        ReadValue()
    End Sub

    Private Sub ReadValue()
        Try
            ' Index 0 pairs with the start-delay control and index 1 with the stop-delay control,
            ' matching the labels Linguister assigns. If the list has fewer than two entries, the
            ' exception is logged and shown in a message box instead of being thrown.
            EditConfig_1.CValue = Define_553.BigConfig_2400.ConfigList(0).IndataValue
            EditConfig_2.CValue = Define_553.BigConfig_2400.ConfigList(1).IndataValue
        Catch ex As Exception
            debugPrint("Frm_Gen" & ex.Message, False)
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    Private Sub WriteValue()
        Try
            Define_553.BigConfig_2400.ConfigList(0).IndataValue = EditConfig_1.CValue
            Define_553.BigConfig_2400.ConfigList(1).IndataValue = EditConfig_2.CValue
        Catch ex As Exception
            debugPrint("Frm_Gen" & ex.Message, False)
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    Private Sub Linguister()
        ' Any language other than the two Chinese variants falls back to English.
        If Language = _Language.SimpChinese_ Then        '简体中文
            GroupBox2.Text = "基本设置"
            EditConfig_1.CName = "开机延时时间"
            EditConfig_2.CName = "停机延时时间"
        ElseIf Language = _Language.TradChinese_ Then        '繁体中文
            GroupBox2.Text = "基本設置"
            EditConfig_1.CName = "開機延時時間"
            EditConfig_2.CName = "停機延時時間"
        Else       '英语
            GroupBox2.Text = "Basic Settings"
            EditConfig_1.CName = "Genset Start Delay"
            EditConfig_2.CName = "Genset Stop Delay"
        End If
    End Sub

    Private Sub Frm_Gen_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Only the change to visible triggers a read or write; hiding the form does nothing here.
        If Visible = True Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If

    End Sub
End Class
