''' <summary>
''' 旧型号的设置页（各设置节点共用）：一节参数，每行 GetName 的名称和 IndataConfig 中可改的值，有选项表的用下拉框。
''' 改动即写入 IndataConfig；Enabled 变化时若 ReadWriteFlag 为真（读配置、打开文件后）按 IndataConfig 重新显示。
''' （Mono 的模态对话框也会切换 Enabled，所以不靠切换来写回。）
''' </summary>
Public Class Frm_OldConfig
    ''' <summary>打开时的 IndataConfig：换型号（ModelInit 重建数组）后本页不会改到新型号的配置</summary>
    Private ReadOnly Data() As UShort = IndataConfig

    ''' <summary>
    ''' Items are IndataConfig indices. Each one gets a label and an editor whose Tag holds its
    ''' index, and ReadValue and Edit_Changed use that Tag to find the word. Parameters with an
    ''' option list get a drop-down list, and all others get a text box. FillNames runs first so
    ''' that GetName matches the current model.
    ''' </summary>
    Public Sub New(ByVal Items() As Integer)
        InitializeComponent()
        FillNames()
        For Each i As Integer In Items
            Dim Edit As Control
            Dim List As String()() = OptionList(i)
            If List IsNot Nothing Then
                Edit = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 260}
                CboAddItems(Edit, List(0), List(1))
                AddHandler CType(Edit, ComboBox).SelectedIndexChanged, AddressOf Edit_Changed
            Else
                Edit = New TextBox With {.Width = 100}
                AddHandler Edit.TextChanged, AddressOf Edit_Changed
            End If
            Edit.Tag = i
            TableLayoutPanel1.Controls.Add(New Label With {.Text = GetName(i), .AutoSize = True, .Anchor = AnchorStyles.Left})
            TableLayoutPanel1.Controls.Add(Edit)
        Next
    End Sub

    Private Sub Frm_OldConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ReadValue()
    End Sub

    Private Sub Frm_OldConfig_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' Reloads every editor from Data. Setting each value fires Edit_Changed, which stores the
        ' same value back.
        If ReadWriteFlag Then ReadValue()
    End Sub

    Private Sub ReadValue()
        For Each c As Control In TableLayoutPanel1.Controls
            ' Labels have no Tag, so only the editors are filled.
            If c.Tag Is Nothing Then Continue For
            Dim v As UShort = Data(c.Tag)
            If TypeOf c Is ComboBox Then
                ' 控制器中的值超出列表时不选中，原值保留
                CType(c, ComboBox).SelectedIndex = IIf(v < CType(c, ComboBox).Items.Count, v, -1)
            Else
                ' Setting Text raises TextChanged, which writes the same number back into Data.
                c.Text = v
            End If
        Next
    End Sub

    ''' <summary>不是 0-65535 的数字时保留原值</summary>
    Private Sub Edit_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ComboBox Then
            ' An index of -1, used for values outside the list, writes nothing.
            If sender.SelectedIndex >= 0 Then Data(sender.Tag) = sender.SelectedIndex
        ElseIf IsNumeric(sender.Text) AndAlso sender.Text >= 0 AndAlso sender.Text <= 65535 Then
            Data(sender.Tag) = CUShort(sender.Text)
        End If
    End Sub
End Class
