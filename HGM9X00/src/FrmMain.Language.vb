' Switches the main window between Simplified Chinese and English when either menu item of a
' language pair is clicked. Each handler ticks the chosen pair and clears the other language's
' pair and both Traditional Chinese items. It then records the choice in InitValue(1) and
' SmartGen.Common.Language, and copies the module address into ModuleNum. The model name in
' InitValue(0) decides how the title and tree are rebuilt: the listed HGM9xxx models go through
' TreeLanguage, and every other name reloads the tree through CurrentContr. Both handlers finish
' by placing IpAddr1 from InitValue(1) and reselecting the module from ModuleNum.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub 中文ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 中文ToolStripMenuItem.Click, 简体中文ToolStripMenuItem.Click
        英文ToolStripMenuItem.Checked = False
        中文ToolStripMenuItem.Checked = True

        英文EnglishToolStripMenuItem.Checked = False
        简体中文ToolStripMenuItem.Checked = True

        繁体中文ToolStripMenuItem.Checked = False
        繁体中文ToolStripMenuItem1.Checked = False

        ' ModuleNum is refreshed here because the last line of this handler turns it into a list
        ' index.
        ModuleNum = SmartGen.Common.ModAddr
        ' InitValue(1) holds the language code: 0 here for Chinese, 1 in the English handler. The
        ' IpAddr1 placement below reads it.
        InitValue(1) = 0
        ' The shared SmartGen.Common.Language setting is updated alongside the form's own code in
        ' InitValue(1).
        SmartGen.Common.Language = SmartGen.Common._Language.Zh_Cn


        ' The HGM8140 cases differ only in the title text, an HGM9000 model rebuilds its own tree
        ' texts, and an unlisted model takes the HGM8140 title.
        Select Case InitValue(0)
            Case "HGM8140"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM8140M"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140M  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM8140D"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140D  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM8140Z"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140Z  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM8140ZM"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140ZM  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM8140ZD"
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140ZD  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                changeLanguage("zh-CN", Me)
                ' The title is built from the model name itself, e.g. "HGM9320" gives "HGM9320  V"
                ' followed by the product version.
                Me.Text = InitValue(0) + "  V" + Application.ProductVersion
                TreeLanguage()
            Case Else
                changeLanguage("zh-CN", Me)
                Me.Text = "HGM8140  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

        End Select


        ' Codes 0 and 2 put IpAddr1 at 360, and any other code puts it at 560. This handler has
        ' just set the code to 0.
        If InitValue(1) = 0 Or InitValue(1) = 2 Then
            IpAddr1.Left = 360
        Else
            IpAddr1.Left = 560
        End If
        ' ModuleNum is treated as 1-based and the list index as 0-based, so module address 1
        ' selects the first entry.
        ToolStripTextBox3.SelectedIndex = ModuleNum - 1

    End Sub


    ''' <summary>
    ''' Mirrors the Chinese handler with "en-US", but runs inside a Try so that a failure during
    ''' relabeling is reported instead of propagating out of the click.
    ''' </summary>
    Private Sub 英文ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 英文ToolStripMenuItem.Click, 英文EnglishToolStripMenuItem.Click
        Try


        英文ToolStripMenuItem.Checked = True
        中文ToolStripMenuItem.Checked = False


        英文EnglishToolStripMenuItem.Checked = True
        简体中文ToolStripMenuItem.Checked = False


        繁体中文ToolStripMenuItem.Checked = False
        繁体中文ToolStripMenuItem1.Checked = False

            ' Code 1 marks English, which sends the Finally block below to its Else branch.
            InitValue(1) = 1

            ModuleNum = SmartGen.Common.ModAddr
            SmartGen.Common.Language = SmartGen.Common._Language.En
            Select Case InitValue(0)
                Case "HGM8140"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140  V" + Application.ProductVersion
                    CurrentContr.LoadTree(TreeView1)

                Case "HGM8140M"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140M  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

                Case "HGM8140D"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140D  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

                Case "HGM8140Z"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140Z  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

                Case "HGM8140ZM"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140ZM  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)
                Case "HGM8140ZD"
                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140ZD  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)
                Case "HGM9120", "HGM9210", "HGM9220", "HGM9310", "HGM9320", "HGM9310MPU(CAN)", "HGM9320MPU(CAN)", "HGM9410", "HGM9420", "HGM9510", "HGM9520", "HGM9560", "HGM9580", "HGM9610", "HGM9620", "HGM9530", "HGM9540"
                    changeLanguage("en-US", Me)
                    Me.Text = InitValue(0) + "  V" + Application.ProductVersion
                    TreeLanguage()
                Case Else

                    changeLanguage("en-US", Me)
                    Me.Text = "HGM8140  V" + Application.ProductVersion
                CurrentContr.LoadTree(TreeView1)

            End Select

        Catch ex As Exception
            ' Shows the error text. Any steps after the failing one in the Try are skipped, so the
            ' title or tree may stay unchanged.
            MsgBox(ex.Message)
        Finally
            ' Sits in Finally, so IpAddr1 is placed even after a failure. In this handler the Else
            ' position is 400, not the 560 used by the Chinese handler.
            If InitValue(1) = 0 Or InitValue(1) = 2 Then
                IpAddr1.Left = 360
            Else
                IpAddr1.Left = 400
            End If

        End Try
        ' Sits after the Try, so it also runs after a caught error. It uses the ModuleNum read at
        ' the start, which may be stale if the failure happened before that assignment.
        ToolStripTextBox3.SelectedIndex = ModuleNum - 1

    End Sub
End Class
