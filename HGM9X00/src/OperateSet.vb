''' <summary>
''' 操作权限：修改技术员1 (0,0)、技术员2 (0,1)、工程师 (1,0) 的口令 OperatePW，
''' 退出时由 SaveConfig 保存。
''' </summary>
Public Class OperateSet

    Private Sub OperateSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim en As Boolean = (SmartGen.Common.Language = SmartGen.Common._Language.English)
        Me.Text = IIf(en, "Operate Password", "操作权限")
        Label1.Text = IIf(en, "Technician 1:", "技术员1:")
        Label2.Text = IIf(en, "Technician 2:", "技术员2:")
        Label3.Text = IIf(en, "Engineer:", "工程师:")
        OK_Button.Text = IIf(en, "OK", "确定")
        Cancel_Button.Text = IIf(en, "Cancel", "取消")
        ' The three cells read here are the same three written back in OK_Button_Click, so any
        ' other cells of OperatePW are neither shown nor changed.
        TextBox1.Text = SmartGen.Common.OperatePW(0, 0)
        TextBox2.Text = SmartGen.Common.OperatePW(0, 1)
        TextBox3.Text = SmartGen.Common.OperatePW(1, 0)
    End Sub

    ''' <summary>
    ''' The shared array is overwritten without validation, so an empty box stores an empty string;
    ''' setting DialogResult then closes a modally shown dialog.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SmartGen.Common.OperatePW(0, 0) = TextBox1.Text
        SmartGen.Common.OperatePW(0, 1) = TextBox2.Text
        SmartGen.Common.OperatePW(1, 0) = TextBox3.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' OperatePW is left untouched, so anything typed into the boxes is discarded.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
