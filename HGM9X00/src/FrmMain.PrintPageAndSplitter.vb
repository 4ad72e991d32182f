' The main form's partial code prints a configuration listing in two columns per page, switches
' the interface to Traditional Chinese, starts a new configuration and runs the collapsible tree
' panel beside Splitter1. Printing depends on state shared across calls: streamToPrint keeps its
' read position and PageNum keeps counting, so each PrintPage call continues where the last page
' stopped. InitValue(1) holds the language code that picks the printed titles and IpAddr1's
' offset. InitValue(0) holds the model name that picks the branch in the language switch, in the
' new-configuration command and in TreeLanguage. TreeFix is shared by the splitter hover handler
' and the pin picture box, so a pinned panel ignores hovering.
Imports SmartGen.Com
Imports System.Drawing.Printing
Imports System.IO
Imports SmartGen
Imports SmartGen.Common
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page. It fills at most linesPerPage lines from streamToPrint and then
    ''' reports through HasMorePages whether another page follows.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Integer = 0
        Dim Yposition As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = ev.MarginBounds.Left - 50        'ev.MarginBounds.Left 处于纸左边界，设置为50
        Dim topMargin As Single = ev.MarginBounds.Top - 50          'ev.MarginBounds.Top 处于纸上边界，设置为50
        Dim line As String = Nothing
        Dim titleFont As Font = New Font("Arial", 14)
        Dim pageFont As Font = New Font("Arial", 10)
        Dim sf As StringFormat = New StringFormat()
        ' 设定每页真正打印行数
        linesPerPage = 2 * (CInt(ev.MarginBounds.Height / _
           printFont.GetHeight(ev.Graphics)) + 7)
        ' PageNum is incremented before anything is drawn, so a counter starting at 0 labels the
        ' first page 1. For linesPerPage, computed just above, take a margin height of 900 and a
        ' font height of 15: 900/15 = 60, plus 7 is 67, doubled is 134 lines, which is 67 per
        ' column. Because of the doubling, linesPerPage is always even.
        PageNum = PageNum + 1
        '初始化
        If InitValue(1) = 0 Then
            '标题大小，位置
            ev.Graphics.DrawString("HGM9XXX模块配置清单", _
            titleFont, Brushes.Black, leftMargin, 10, sf)
            '页码，ev.MarginBounds.Width-100为纸张的右边，30为距上边
            ev.Graphics.DrawString("第" & (PageNum) & "页", _
            pageFont, Brushes.Black, ev.MarginBounds.Width - 100, 30, sf)
            '循环，左右两列打印
            Do While count < linesPerPage
                ' ReadLine returns Nothing at the end of the stream, so the last page may hold
                ' fewer lines, or only its right column may be partly filled.
                line = streamToPrint.ReadLine()
                If line Is Nothing Then Exit Do
                ' The first half of count goes to the left column. With 134 lines, counts 0 to 66
                ' go on the left, and counts 67 to 133 restart at row count - 67 in the right
                ' column.
                If count < linesPerPage / 2 Then
                    Yposition = topMargin + (count * printFont.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, Yposition, sf)
                Else
                    Yposition = CSng(topMargin + ((count - linesPerPage / 2) * printFont.GetHeight(ev.Graphics)))
                    ' The right column sits 300 units right of the left one in both Chinese
                    ' branches. The English branch uses 400, at the right-column call further
                    ' down.
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin + 300, Yposition, sf)  '左边范围/300:两列字符串间距
                End If
                count += 1
            Loop
        ElseIf InitValue(1) = 2 Then
            ' Code "2" is the value the Traditional Chinese handler below stores in InitValue(1).
            ' The VB comparison with the number 2 converts the string.
            ev.Graphics.DrawString("HGM9XXX模塊配置清單", _
            titleFont, Brushes.Black, leftMargin, 10, sf)
            ev.Graphics.DrawString("第" & (PageNum) & "頁", _
            pageFont, Brushes.Black, ev.MarginBounds.Width - 100, 30, sf)
            Do While count < linesPerPage
                line = streamToPrint.ReadLine()
                If line Is Nothing Then Exit Do
                If count < linesPerPage / 2 Then
                    Yposition = topMargin + (count * printFont.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, Yposition, sf)
                Else
                    Yposition = CSng(topMargin + ((count - linesPerPage / 2) * printFont.GetHeight(ev.Graphics)))
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin + 300, Yposition, sf)
                End If
                count += 1
            Loop
        Else
            ' Any code other than 0 or 2 falls here and prints English titles.
            ev.Graphics.DrawString("HGM9XXX Configuration", _
            titleFont, Brushes.Black, leftMargin, 10, sf)
            ev.Graphics.DrawString("Page " & (PageNum), _
            pageFont, Brushes.Black, ev.MarginBounds.Width - 100, 30, sf)
            Do While count < linesPerPage
                line = streamToPrint.ReadLine()
                If line Is Nothing Then Exit Do
                If count < linesPerPage / 2 Then
                    ' 左边
                    Yposition = topMargin + (count * printFont.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin, Yposition, sf)
                Else
                    ' 右边
                    Yposition = CSng(topMargin + ((count - linesPerPage / 2) * printFont.GetHeight(ev.Graphics)))
                    ev.Graphics.DrawString(line, printFont, Brushes.Black, leftMargin + 400, Yposition, sf)
                End If
                count += 1
            Loop
        End If
        ' Choosing HasMorePages from EndOfStream means a page that ends exactly on the last line
        ' asks for no empty extra page. The "done" message box shows from inside the print
        ' callback, on the final page only.
        If Not streamToPrint.EndOfStream Then   '未到文件结尾则继续打印，已到文件末尾则终止打印
            ev.HasMorePages = True
        Else
            ev.HasMorePages = False
            MsgBox(Common.Info(info_Text.打印完毕), MsgBoxStyle.Information, Common.Info(info_Text.提示))
        End If
        ' Only the fonts and format created in this call are disposed. printFont is reused by
        ' every page, so it stays alive.
        titleFont.Dispose()
        pageFont.Dispose()
        sf.Dispose()
    End Sub
    '定义打开
    Private Sub 系统工具TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统工具TToolStripMenuItem.Click
        ' The current child form is closed before fr is pointed at Frm_Translate. That form is
        ' then shown as a maximized MDI child without a control box.
        fr.Close()
        fr = Frm_Translate
        Label1.Text = 系统工具TToolStripMenuItem.Text
        fr.AutoScroll = True
        fr.AutoSize = True
        fr.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        fr.MdiParent = Me
        fr.ControlBox = False
        fr.WindowState = FormWindowState.Maximized
        fr.Show()
    End Sub
    '改变IP设置
    Private Sub IpAddr1_IpAddr_ValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpAddr1.IpAddr_ValueChange
        ' An address change matters only for Ethernet with a live client. The old client is
        ' disconnected and cleared before OpenCom runs again. With no client, nothing reconnects.
        If ComStyle = _ComType.Ethernet Then
            If Not TCPClient Is Nothing Then
                TCPClient.DisConnect()
                TCPClient = Nothing
                OpenCom()
            Else
                Exit Sub
            End If
        End If
    End Sub
    '切换到繁体中文
    Private Sub 繁体中文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 繁体中文ToolStripMenuItem.Click, 繁体中文ToolStripMenuItem1.Click
        ' Both Traditional Chinese menu items share this handler, so it updates the check marks in
        ' both menu groups.
        Try
            '主窗体切换为繁体中文
            Me.英文ToolStripMenuItem.Checked = False
            Me.中文ToolStripMenuItem.Checked = False
            Me.繁体中文ToolStripMenuItem.Checked = True
            ' ModuleNum is captured here for the Finally block. A ModAddr of 1 reselects index 0
            ' in ToolStripTextBox3.
            ModuleNum = ModAddr
            '参数窗口切换为繁体中文
            Me.英文EnglishToolStripMenuItem.Checked = False
            Me.简体中文ToolStripMenuItem.Checked = False
            Me.繁体中文ToolStripMenuItem1.Checked = True
            ' The language code is stored as a string here, while Common.Language below gets the
            ' number 2.
            InitValue(1) = "2"

            SmartGen.Common.Language = 2
            ' Every branch applies the same culture. The HGM8140 branches reload the tree and differ
            ' only in the title, an HGM9000 model rebuilds its own tree texts, and unknown models get
            ' the HGM8140 title.
            Select Case InitValue(0)
                Case "HGM8140"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140M"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140M  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140D"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140D  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140Z"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140Z  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140ZM"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140ZM  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140ZD"
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140ZD  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                    changeLanguage("zh-TW", Me)
                    Me.Text = InitValue(0) + "  V" + Application.ProductVersion
                    TreeLanguage()
                Case Else
                    changeLanguage("zh-TW", Me)
                    Me.Text = "HGM8140  V" + Application.ProductVersion
                    CurrentContr.LoadTree(Me.TreeView1)
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally runs even when a branch throws. IpAddr1 and the module selection are
            ' therefore always restored: Left is 360 for codes 0 and 2 and 400 for any other code.
            If (InitValue(1) = 0) Or (InitValue(1) = 2) Then
                Me.IpAddr1.Left = 360
            Else
                Me.IpAddr1.Left = 400
            End If
            Me.ToolStripTextBox3.SelectedIndex = ModuleNum - 1
        End Try
    End Sub
    ''' <summary>
    ''' Draws an arrow at the splitter's middle: "&lt;" when SplitState is True and "&gt;"
    ''' otherwise. The -8 and -20 offsets shift the glyph toward the center. Drawing through
    ''' CreateGraphics is not kept, so a later repaint erases it unless this runs again.
    ''' </summary>
    Private Sub DrawSplit()
        Dim g As Graphics = Splitter1.CreateGraphics()
        Dim f As Font = New Font("宋体", 14)
        Dim br As SolidBrush = New SolidBrush(Color.Black)
        g.Clear(Splitter1.BackColor)
        If SplitState Then
            g.DrawString("<", f, br, Splitter1.Width / 2 - 8, Splitter1.Height / 2 - 20)
        Else
            g.DrawString(">", f, br, Splitter1.Width / 2 - 8, Splitter1.Height / 2 - 20)
        End If
        g.Dispose()
        f.Dispose()
        br.Dispose()
    End Sub

    Private Sub Splitter1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.MouseCaptureChanged
    End Sub

    Private Sub Splitter1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Splitter1.MouseMove

    End Sub

    Private Sub Splitter1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Splitter1.MouseUp
    End Sub

    Private Sub Splitter1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Splitter1.Paint
    End Sub

    Private Sub FrmMain_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
    End Sub

    Private Sub FrmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
    ''' <summary>
    ''' While the tree is not pinned, each entry into the splitter flips Panel1's visibility. A
    ''' second hover therefore hides a panel that the first hover showed.
    ''' </summary>
    Private Sub Splitter1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.MouseEnter
        If Not TreeFix Then
            If Panel1.Visible = False Then
                Panel1.Visible = True
            Else
                Panel1.Visible = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Keeps the pin icon at the splitter's top-left corner whenever the splitter moves.
    ''' </summary>
    Private Sub Splitter1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.LocationChanged
        PictureBox1.Location = New Point(Splitter1.Location.X, Splitter1.Location.Y)
    End Sub

    ''' <summary>
    ''' Pinning shows the panel and the fix icon and stops hover toggling. Unpinning hides the panel
    ''' at once and shows the unfix icon.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If TreeFix = True Then
            TreeFix = False
            Panel1.Visible = False
            PictureBox1.Image = My.Resources.unfix
        Else
            TreeFix = True
            Panel1.Visible = True
            PictureBox1.Image = My.Resources.fix
        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' Color.FromArgb takes alpha first, so this hover colour has alpha &HE6, while the leave
        ' colour below is fully opaque.
        PictureBox1.BackColor = Color.FromArgb(&HE6, &HDC, &HD2, &HFF)
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.BackColor = Color.FromArgb(&HFF, &HD7, &HE4, &HF2)
    End Sub
    Sub Display_MenuTypeName(ByVal tsmstring As String)

    End Sub
    ''' <summary>
    ''' Nothing changes unless the user answers OK. A model that matches no case also leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub ToolStripSplitButton2_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If (MsgBox(Common.Info(info_Text.新建), vbOKCancel + vbCritical + MsgBoxStyle.Question, Common.Info(info_Text.警告)) = MsgBoxResult.Ok) Then   '增加删除命令，根据窗体选择处理数据
            Select Case InitValue(0)
                Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                    ' The order matters here. The child form closes, the data is re-initialised,
                    ' the current control is set, and InitConfig is then copied into IndataConfig
                    ' from index 0. Array.CopyTo throws if IndataConfig is shorter than
                    ' InitConfig.
                    fr.Close() '结束，重连打开
                    PLC_Count = 0
                    IndataConfig_Init()
                    SetCurrentControl()
                    InitConfig.CopyTo(IndataConfig, 0)
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    ToolStripTextBox4.Text = ""
                    Display_MenuTypeName(InitValue(0))
                    ComCheck() '后面增加
                    TreeLanguage()
                    ' Expanding and selecting Nodes(0).Nodes(0) assumes TreeLanguage built a root
                    ' with at least one child. Otherwise the index throws.
                    TreeView1.Nodes(0).Expand()
                    TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)
                ' This group and the next are identical. Each builds a fresh HGM8140Z controller
                ' for the current model name and reloads the tree from it.
                Case "HGM8140", "HGM8140M", "HGM8140D"
                    ToolStripTextBox4.Text = ""
                    ToolStripTextBox4.Visible = False '添加子项目零件型号选择
                    ToolStripLabel4.Visible = False
                    SmartGen.Common.fr.Close()
                    CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
                    CurrentContr.LoadTree(Me.TreeView1)
                Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                    ToolStripTextBox4.Text = ""
                    ToolStripTextBox4.Visible = False '添加子项目零件型号选择
                    ToolStripLabel4.Visible = False
                    SmartGen.Common.fr.Close()
                    CurrentContr = New HGM8140Z.HGM8140Z(InitValue(0), True)
                    CurrentContr.LoadTree(Me.TreeView1)
            End Select
        End If
    End Sub
    Private Sub 打开dat文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开dat文件ToolStripMenuItem.Click
        ' Starts ReadLog.exe from the application folder with the language code as its argument.
        ' Process.Start throws if the file is missing, and nothing here catches it.
        Process.Start(Application.StartupPath + "\ReadLog.exe", InitValue(1))
    End Sub
    ''' <summary>
    ''' Maps each model name to its tree builder. Models sharing a layout share a builder, and any
    ''' unlisted name leaves the tree as it is.
    ''' </summary>
    Sub TreeLanguage()
        Select Case InitValue(0)
            Case "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9410", "HGM9420"
                Call HGM9000_Basic()
            Case "HGM9510", "HGM9520"
                Call HGM9000_9510_20()
            Case "HGM9610", "HGM9620"
                Call HGM9000_9610_20()
            Case "HGM9560"
                Call HGM9000_9560()
            Case "HGM9580"
                Call HGM9000_9580()
            Case "HGM9310MPU(CAN)", "HGM9320MPU(CAN)"
                Call HGM9000_9300MPU()
            Case "HGM9120"
                Call HGM9000_9120()
            Case "HGM9530", "HGM9540"
                Call HGM9000_9530_40()
        End Select
    End Sub
End Class
