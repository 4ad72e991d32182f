' Switches the current thread's culture and reapplies a form's localized designer resources to the
' form, its child controls at every depth and the items of any ToolStrip, including nested
' drop-down items. SetLanguage is the entry point; the ApplyResouce overloads recurse through the
' tree.
Imports System.ComponentModel
Imports System.Threading
Imports System.Globalization

Public Class LanguageHelper
    ''' <summary>
    ''' 设置窗体控件上显示文本的语言，从而达到多语言目的。
    ''' 使用之前请先调用Application.EnableVisualStyles()，否则窗体将不会启用Windows视觉效果。
    ''' </summary>
    ''' <param name="languageName">语言名称</param>
    Public Shared Function SetLanguage(languageName As String, frm As Form) As Boolean
        Try
            ' Both the UI and formatting cultures are set; an unknown culture name throws here,
            ' and the method returns False before any text changes.
            Thread.CurrentThread.CurrentUICulture = CultureInfo.GetCultureInfo(languageName)
            Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo(languageName)
            ' 创建 ComponentResourceManager 对象用以加载窗体和控件的资源
            Dim resources As New ComponentResourceManager(frm.GetType())
            ' 应用到窗体本身
            resources.ApplyResources(frm, "$this")
            ApplyResouce(frm, resources)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Sub ApplyResouce(control As Control, res As ComponentResourceManager)
        For Each ctr As Control In control.Controls
            ' 应用到控件，ctr.Name必须与Designer中指定的控件名一致
            ' 如果在Form设计器中修改了控件名，此处ctr.Name 需用设计器中指定的名称代替
            res.ApplyResources(ctr, ctr.Name)
            ApplyResouce(ctr, res)
            ' ToolStrip items are not in the Controls collection, so the cast selects the
            ' ToolStrip overload to reach them.
            If ctr.[GetType]() Is GetType(ToolStrip) Or ctr.[GetType]().IsSubclassOf(GetType(ToolStrip)) Then
                ApplyResouce(DirectCast(ctr, ToolStrip), res)
            End If
        Next
    End Sub

    Private Shared Sub ApplyResouce(toolstrip As ToolStrip, resources As ComponentResourceManager)
        If toolstrip.Items.Count > 0 Then
            For Each item As ToolStripItem In toolstrip.Items
                ApplyResouce(item, resources)
            Next
        End If
    End Sub

    Private Shared Sub ApplyResouce(item As ToolStripItem, resources As ComponentResourceManager)
        resources.ApplyResources(item, item.Name)
        ' Drop-down items recurse so that nested menu entries at any depth get their text.
        If item.[GetType]().IsSubclassOf(GetType(ToolStripDropDownItem)) Then
            Dim subItem As ToolStripDropDownItem = DirectCast(item, ToolStripDropDownItem)
            If subItem.DropDownItems.Count > 0 Then
                For Each it As ToolStripItem In subItem.DropDownItems
                    ApplyResouce(it, resources)
                Next
            End If
        End If
    End Sub
End Class
