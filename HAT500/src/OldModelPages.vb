''' <summary>
''' 旧型号（HAT520N/HAT530N/HAT560N/HAT560NBC）由主程序自己驱动：导航树节点打开的页面、各设置节点的参数表与选项表。
''' 树节点只有文字（TreeLanguage），按位置找页面：根节点打开其第一个子节点的页面。
''' </summary>
Public Module OldModelPages

    Public Function Is560() As Boolean
        ' Or evaluates both comparisons, and a match on either model name counts. Every other name
        ' uses the non-560 tables and names.
        Return SmartGen.Common.InitValue(0) = "HAT560N" Or SmartGen.Common.InitValue(0) = "HAT560NBC"
    End Function

    ''' <summary>按型号填 GetName（与保存文件相同）</summary>
    Public Sub FillNames()
        If Is560() Then
            Fun_Name_init()
        Else
            Fun_Name_init520()
        End If
    End Sub

    ''' <summary>树节点选中时打开旧型号的页面</summary>
    Public Sub OpenOldModelPage(ByVal e As TreeViewEventArgs)
        ' A root node uses its own index with child 0. A child uses its parent's index and its
        ' own, so the second child of root 1 gives Root 1, Child 1.
        Dim Root As Integer = e.Node.Index, Child As Integer = 0
        If e.Node.Parent IsNot Nothing Then
            Root = e.Node.Parent.Index
            Child = e.Node.Index
        End If
        ' Closes the page now shown before creating the next one, so at most one page is open
        ' through fr.
        If SmartGen.Common.fr IsNot Nothing AndAlso Not SmartGen.Common.fr.IsDisposed Then SmartGen.Common.fr.Close()
        SmartGen.Common.fr = Nothing
        SmartGen.Common.TopLable.Text = e.Node.Text
        Select Case Root
            Case 0                                  '模块配置：各设置页
                ' A child index past the end of Sections leaves fr as Nothing, so no page opens.
                If Child < Sections.Length Then SmartGen.Common.fr = New Frm_OldConfig(Sections()(Child))
            Case 1                                  '模块监控：远程监控、历史记录及模块信息（HAT560）
                If Child = 0 Then
                    SmartGen.Common.fr = New Frm_实时
                Else
                    ' Uses the default instance of Frm_Event instead of a new one. Once that
                    ' instance is closed and disposed, the default instance supplies a fresh form.
                    SmartGen.Common.fr = Frm_Event
                End If
            Case 2                                  'HAT560：日期/时间、数据校准；HAT520N/530N：数据校准
                ' Opens the clock page only for the first child on a 560 model. Every other case
                ' opens calibration.
                SmartGen.Common.fr = New Frm_Adjust(Is560() And Child = 0)
        End Select
        ' An unknown root or an out-of-range child reaches this line with fr as Nothing and
        ' returns.
        If SmartGen.Common.fr Is Nothing Then Exit Sub
        SmartGen.Common.fr.Text = e.Node.Text
        SmartGen.Common.fr.AutoScroll = True
        ' Shown as a maximized child of the MDI window with no control box, so it changes only
        ' when another node is selected.
        SmartGen.Common.fr.MdiParent = SmartGen.Common.Frm_MDI
        SmartGen.Common.fr.ControlBox = False
        SmartGen.Common.fr.WindowState = FormWindowState.Maximized
        SmartGen.Common.fr.Show()
    End Sub

    ''' <summary>
    ''' "模块配置"下各子节点（按树中顺序）的参数序号。HAT520N/530N 按 PY_ 偏移分节，系统一节分到电压与频率两页，
    ''' 模块页另含供电系统、缺相、逆相序与自投自复（与 HAT530P 的页面相同）；无名称的项（PY_System + 21/22、PY_Module + 4）不列。
    ''' HAT560 的 59 项（0-50 在 HAT560_PY1 之前，51-58 在其后）在哪个节点代码中没有，按名称选定，每项恰在一页。
    ''' </summary>
    Public Function Sections() As Integer()()
        If Is560() Then
            Return New Integer()() {
                New Integer() {28, 29, 24, 51, 53},                                           '模块设置
                New Integer() {15, 16, 17, 18, 19, 20, 21, 22, 23, 30, 31, 32, 33, 55, 56, 57, 58}, '系统设置
                New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 14},                     '定时器设置
                New Integer() {39, 40, 41, 42},                                               '开关量输入口设置
                New Integer() {34, 35, 36, 37, 38},                                           '继电器输出口设置
                New Integer() {52},                                                           '功能设置
                New Integer() {12, 13, 43, 44, 45, 46, 47, 48, 49, 50},                       '定时试机
                New Integer() {25, 26, 27, 54}}                                               '用户信息页
        End If
        ' S and M are section offsets. Every list returned below holds absolute IndataConfig
        ' indices.
        Dim S As Integer = PY_System, M As Integer = PY_Module
        Dim Mods As New List(Of Integer) From {S, S + 19, S + 20, PY_Timers + 8, M, M + 1, M + 2, M + 3}
        ' Adds the extra module word only for the model name compared here.
        If SmartGen.Common.InitValue(0) = "HAT530N" Then Mods.Add(M + 5)       'HAT520N 在 1600 只读 4 个字，M + 5 不是它的设置
        Return New Integer()() {
            Mods.ToArray(),                                                                  '模块设置
            New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 9, 10, 11},                                '定时器设置
            New Integer() {S + 1, S + 3, S + 4, S + 5, S + 6, S + 7, S + 8, S + 9, S + 10},     '电压
            New Integer() {S + 2, S + 11, S + 12, S + 13, S + 14, S + 15, S + 16, S + 17, S + 18}, '频率
            New Integer() {PY_Output, PY_Output + 1}}                                         '继电器输出口设置（HAT530N）
    End Function

    ''' <summary>有选项表的参数：中文表与英文表（页面用 CboAddItems 按语言选）；其余为 Nothing，页面用数字框</summary>
    Public Function OptionList(ByVal i As Integer) As String()()
        ' On 560 models the cases use the same fixed indices as the 560 sections.
        If Is560() Then
            Select Case i
                Case 30 : Return {ACSystemType_C, ACSystemType_E}
                Case 32 : Return {ACSystem_C, ACSystem_E}
                Case 33 : Return {ChangePri_C, ChangePri_E}
                Case 34 To 38 : Return {Output_553_C, Output_553_E}
                Case 39 To 42 : Return {Input_553_C, Input_553_E}
            End Select
        Else
            Select Case i
                Case PY_System : Return {ACSystem_C, ACSystem_E}
                Case PY_Timers + 8 : Return {ATSZTZF_C, ATSZTZF_E}
                Case PY_Module : Return {ChangePri_C, ChangePri_E}
                Case PY_Module + 2 : Return {ATS_Action_C, ATS_Action_E}
                Case PY_Module + 3 : Return {BreakSet530_C, BreakSet530_E}
                Case PY_Output, PY_Output + 1 : Return {Output530_C, Output530_E}
            End Select
        End If
        ' Returning Nothing makes Frm_OldConfig use a numeric text box.
        Return Nothing
    End Function
End Module

''' <summary>
''' 打印旧型号的配置：型号一行，然后每项 GetName(i)=IndataConfig(i)（与保存的 .hgm 相同），一页排不下时分页。
''' 经打印对话框选打印机或打印到文件（Mono 的打印预览不能送打印机）；没有打印机时提示错误。
''' </summary>
Public Class PrintConfig
    ''' <summary>要打印的各行（f 填写，PrintPage 按页画出）</summary>
    Friend Shared Lines As New List(Of String)
    ''' <summary>
    ''' Index of the next line to print. BeginPrint resets it, and PrintPage advances it across
    ''' pages.
    ''' </summary>
    Private Shared Line As Integer

    Public Shared Sub f()
        FillNames()
        Lines.Clear()
        Lines.Add("Controller Type=" & SmartGen.Common.InitValue(0))
        ' Writes one line per GetName entry, so FillNames must run first for the current model,
        ' and IndataConfig must have at least as many words.
        For i As Integer = 0 To GetName.Length - 1
            Lines.Add(GetName(i) & "=" & IndataConfig(i))
        Next
        Dim Doc As New Printing.PrintDocument With {.DocumentName = SmartGen.Common.InitValue(0)}
        ' Resets at the start of each print job, so printing again starts from the first line.
        AddHandler Doc.BeginPrint, Sub() Line = 0
        AddHandler Doc.PrintPage, AddressOf PrintPage
        ' Any exception from the dialog or from printing, such as having no printer installed, is
        ' shown in the message box.
        Try
            Using Dlg As New PrintDialog With {.Document = Doc, .AllowPrintToFile = True}
                If Dlg.ShowDialog() = DialogResult.OK Then Doc.Print()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Shared Sub PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        ' Mono 打印时不管 PageUnit，总按磅（1/72 英寸）画；设为磅，行高和页面区域（MarginBounds 以 1/100 英寸计）都按磅算
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' Margins are in 1/100 inch, and multiplying by 0.72 converts them to points. For example,
        ' a margin of 100 becomes 72 pt, which is one inch.
        Dim X As Single = e.MarginBounds.Left * 0.72F, Bottom As Single = e.MarginBounds.Bottom * 0.72F
        Using Font As New Font(FontFamily.GenericSansSerif, 10)
            Dim y As Single = e.MarginBounds.Top * 0.72F, H As Single = Font.GetHeight(e.Graphics)
            ' Draws only whole lines, and only while the next line fits above the bottom margin.
            Do While Line < Lines.Count AndAlso y + H <= Bottom
                e.Graphics.DrawString(Lines(Line), Font, Brushes.Black, X, y)
                y += H
                Line += 1
            Loop
        End Using
        ' Asks for another page while lines remain. Line carries over to the next PrintPage call.
        e.HasMorePages = Line < Lines.Count
    End Sub
End Class
