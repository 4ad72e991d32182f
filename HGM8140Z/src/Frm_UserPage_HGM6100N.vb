''' <summary>
''' 自定义主题：Config_3000 中 OEM 工厂主题（0-59）与终端用户主题（60-119）各 12 页、每页 5 个字，以及主题选择（120）。
''' 页面经 UserPageData 显示所选主题的一组字，每页一个 DefinePage_HGM6100N；5 个字全为 0 的页为空页（NewPage），不编页号。
''' </summary>
Public Class Frm_UserPage_HGM6100N
    ''' <summary>
    ''' Word k of page p is at index p × 5 + k. ShowTheme and StoreTheme use the same index into
    ''' UserPageData, so UserPageData.Length must equal PageCount × 5.
    ''' </summary>
    Private Words(PageCount * 5 - 1) As NumericUpDown
    ' 正在显示的主题（下标即主题选择的值），-1 为没有
    Private ShownTheme As Integer = -1

#Region "Form_Event"
    Private Sub Frm_UserPage_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            ' The same rule as Frm_ItemPage: on re-enable, ReadValueFlag decides between reloading
            ' the page and storing it.
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub
    Private Sub Frm_UserPage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub
    Private Sub Frm_UserPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 页面按最大化显示、超出部分滚动；Mono 下自动大小（TreeViewEvents 设的 AutoSize）的最大化子窗体会反复重排而卡住
        Me.AutoSize = False
        AddComboItem(ComboBox1, Theme_C, Theme_TW, Theme_E)
        ' Only the English case is set here. Other languages keep the label's existing text.
        If Language = _Language.English Then Label1.Text = "Theme"
        For p As Integer = 0 To PageCount - 1
            Dim m As New DefinePage_HGM6100N With {.Size = New Size(410, 24)}
            For k As Integer = 0 To 4
                ' Boxes sit at x 36, 108, 180, 252 and 324 (36 + k × 72). At width 66 this leaves
                ' a 6-pixel gap inside the 410-wide page.
                Words(p * 5 + k) = New NumberBox With {.Maximum = UShort.MaxValue, .Width = 66, .Location = New Point(36 + k * 72, 0)}
                ' Every value change, including those made by ShowTheme, re-evaluates the page
                ' types.
                AddHandler Words(p * 5 + k).ValueChanged, AddressOf Word_ValueChanged
                m.Controls.Add(Words(p * 5 + k))
            Next
            FlowLayoutPanel1.Controls.Add(m)
        Next
        ReadValue()
    End Sub
#End Region

    Private Sub ReadValue()
        ' Setting SelectedIndex fires SelectedIndexChanged, which calls StoreTheme. With
        ' ShownTheme at -1 that store does nothing, so words still on screen cannot overwrite the
        ' table that was just read.
        ShownTheme = -1
        Dim v As Integer = BigConfig_3000.ConfigList(Config_3000.主题选择).IndataValue
        ' A stored selection past the end of the list selects nothing.
        ComboBox1.SelectedIndex = If(v < ComboBox1.Items.Count, v, -1)
        ShowTheme()
    End Sub
    Private Sub WriteValue()
        ' The words are stored first, under the theme being shown. A selection of -1 leaves 主题选择
        ' unchanged.
        StoreTheme()
        If ComboBox1.SelectedIndex >= 0 Then
            BigConfig_3000.ConfigList(Config_3000.主题选择).IndataValue = ComboBox1.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' 把所选主题的 60 个字经 UserPageData 放进各页
    ''' </summary>
    Private Sub ShowTheme()
        ' With no selection, theme 0 is shown. Theme t maps to items t × UserPageData.Length
        ' onward; for example, theme 1 with 60 words starts at item 60.
        ShownTheme = Math.Max(0, ComboBox1.SelectedIndex)
        For i As Integer = 0 To UserPageData.Length - 1
            UserPageData(i) = BigConfig_3000.ConfigList(ShownTheme * UserPageData.Length + i).IndataValue
            Words(i).Value = UserPageData(i)
        Next
    End Sub
    ''' <summary>
    ''' 把各页的字经 UserPageData 存回正在显示的主题
    ''' </summary>
    Private Sub StoreTheme()
        If ShownTheme < 0 Then Return
        For i As Integer = 0 To UserPageData.Length - 1
            ' CUShort cannot overflow, because each box's Maximum is 65535.
            UserPageData(i) = CUShort(Words(i).Value)
            BigConfig_3000.ConfigList(ShownTheme * UserPageData.Length + i).IndataValue = UserPageData(i)
        Next
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The old theme is stored before ShowTheme changes ShownTheme. Swapping these two calls
        ' would save the old words into the new theme.
        StoreTheme()
        ShowTheme()
    End Sub

    Private Sub Word_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every page is re-checked, not only the sender's. A page whose five boxes are all zero
        ' becomes NewPage, and SetPageID then renumbers the pages.
        For Each m As DefinePage_HGM6100N In FlowLayoutPanel1.Controls
            m.PageType = If(m.Controls.OfType(Of NumericUpDown).All(Function(n) n.Value = 0), Enum_PageType.NewPage, Enum_PageType.NormalPage)
        Next
        SetPageID(FlowLayoutPanel1)
    End Sub
End Class
