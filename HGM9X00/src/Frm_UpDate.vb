''' <summary>
''' 在线更新：程序中没有更新服务器的地址，只显示当前版本。
''' </summary>
Public Class Frm_UpDate
    Inherits Frm_About

    ''' <summary>
    ''' Handlers run in the order they were wired, so this replaces the About title set by the base
    ''' Load handler.
    ''' </summary>
    Private Sub Frm_UpDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = IIf(SmartGen.Common.Language = SmartGen.Common._Language.English, "Online Update", "在线更新")
    End Sub
End Class
