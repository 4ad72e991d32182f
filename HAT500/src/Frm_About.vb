''' <summary>
''' 关于：程序名称与版本。
''' </summary>
Public Class Frm_About

    ''' <summary>
    ''' Picks English text only when the shared Language setting is English; any other value shows
    ''' Chinese. The name and version are read from the running assembly's own metadata.
    ''' </summary>
    Private Sub Frm_About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim en As Boolean = (SmartGen.Common.Language = SmartGen.Common._Language.English)
        Me.Text = IIf(en, "About", "关于")
        LabelName.Text = My.Application.Info.AssemblyName
        LabelVersion.Text = IIf(en, "Version ", "版本 ") & My.Application.Info.Version.ToString
        OK_Button.Text = IIf(en, "OK", "确定")
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
