''' <summary>
''' 口令输入框：与 Common.OperatePW 比较，得到操作权限 Common.OperatePower。
''' 工程师口令 (1,0) 为 1（配置、校准、清除记录、遥控都可），技术员1 (0,0) 为 2（配置写入），
''' 技术员2 (0,1) 为 3（校准）。未设口令时空口令即可通过。口令错误时不关闭；取消不改变权限。
''' </summary>
Public Class InPW

    Private Sub InPW_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim cn As Boolean = Common.Language <> Common._Language.English
        Me.Text = If(cn, "输入密码", "Password")
        Label1.Text = If(cn, "请输入操作密码：", "Enter the password:")
        OK_Button.Text = If(cn, "确定", "OK")
        Cancel_Button.Text = If(cn, "取消", "Cancel")
        ' Cleared on each load so a previous password is not offered again.
        TextBox1.Text = ""
    End Sub

    ''' <summary>口令对应的权限，0 = 无</summary>
    Public Shared Function PowerOf(ByVal password As String) As Byte
        ' Order matters: if two stored passwords are equal the first match wins, so an engineer
        ' password that equals a technician's gives 1.
        If password = Common.OperatePW(1, 0) Then Return 1
        If password = Common.OperatePW(0, 0) Then Return 2
        If password = Common.OperatePW(0, 1) Then Return 3
        Return 0
    End Function

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim power As Byte = PowerOf(TextBox1.Text)
        ' A wrong password keeps the dialog open with the text selected for retyping, and
        ' OperatePower is left unchanged.
        If power = 0 Then
            MsgBox(If(Common.Language = Common._Language.English, "Wrong password", "密码错误"), MsgBoxStyle.Exclamation)
            TextBox1.SelectAll()
            Return
        End If
        Common.OperatePower = power
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
