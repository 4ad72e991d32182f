''' <summary>
''' 只由项目表组成的配置页：每项一行，左边是名称（寄存器取 Mod_Enum_6100N 的枚举名），右边是可编辑的值，
''' 有选项表时为下拉框（下标即存储值）。各页在构造时用 AddItems/AddRow 给出自己的项目表。
''' </summary>
Public Class Frm_ItemPage
    ' 每行一对动作：读把表中的值放进控件，写把控件的值存回表
    Private ReadList As New List(Of Action)
    ''' <summary>
    ''' AddRow appends to both lists together, so ReadList(i) and WriteList(i) always belong to the
    ''' same row, in constructor order.
    ''' </summary>
    Private WriteList As New List(Of Action)

#Region "Form_Event"
    Private Sub Frm_ItemPage_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        ' On re-enable, ReadValueFlag picks the direction. True reloads the controls from the
        ' tables; false stores the controls into the tables.
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub
    Private Sub Frm_ItemPage_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing stores the controls, so edits made on the page reach the tables.
        WriteValue()
    End Sub
    Private Sub Frm_ItemPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Controls stay at their defaults until this first read.
        ReadValue()
    End Sub
#End Region

    Private Sub ReadValue()
        For Each m As Action In ReadList
            m()
        Next
    End Sub
    Private Sub WriteValue()
        For Each m As Action In WriteList
            m()
        Next
    End Sub

    ''' <summary>
    ''' 加入 Block 的第 First 到 Last 项，名称取自枚举 Names；给出选项表时用下拉框。
    ''' 存储值超出选项表时不选任何项，不选时写回保留原值。
    ''' </summary>
    Protected Sub AddItems(ByVal Block As BigConfig, ByVal Names As Type, ByVal First As Integer, ByVal Last As Integer, Optional ByVal Str_C() As String = Nothing, Optional ByVal Str_TW() As String = Nothing, Optional ByVal Str_E() As String = Nothing)
        ' i indexes both Block.ConfigList and the enum Names. The enum's value i must therefore
        ' name the item at position i, or the label is wrong; an undefined value gives a blank
        ' label.
        For i As Integer = First To Last
            Dim m As Config = Block.ConfigList(i)
            If Str_C Is Nothing Then
                ' A maximum of 65535 keeps CUShort in the write action within UShort range.
                Dim n As New NumberBox With {.Maximum = UShort.MaxValue, .Width = 100}
                ' The lambdas capture this iteration's m and n, so each row reads and writes its
                ' own config item.
                AddRow([Enum].GetName(Names, i), n, Sub() n.Value = m.IndataValue, Sub() m.IndataValue = CUShort(n.Value))
            Else
                Dim c As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
                AddComboItem(c, Str_C, Str_TW, Str_E)
                ' The stored value is used as the list index. For example, a stored 3 with only
                ' three options (0 to 2) selects nothing.
                AddRow([Enum].GetName(Names, i), c, Sub() c.SelectedIndex = If(m.IndataValue < c.Items.Count, m.IndataValue, -1),
                       Sub()
                           ' With nothing selected, the stored value is left unchanged.
                           If c.SelectedIndex >= 0 Then m.IndataValue = c.SelectedIndex
                       End Sub)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 加入一行：名称标签和值控件，以及该行的读、写动作
    ''' </summary>
    Protected Sub AddRow(ByVal Name As String, ByVal Box As Control, ByVal Read As Action, ByVal Write As Action)
        ' Each row is a fixed 420×26 panel: a 250-wide label at the left and the value control at
        ' x 256. The flow panel stacks the rows in call order.
        Dim row As New Panel With {.Size = New Size(420, 26)}
        row.Controls.Add(New Label With {.Text = Name, .Location = New Point(3, 6), .Size = New Size(250, 16)})
        Box.Location = New Point(256, 2)
        row.Controls.Add(Box)
        FlowLayoutPanel1.Controls.Add(row)
        ReadList.Add(Read)
        WriteList.Add(Write)
    End Sub

    ''' <summary>
    ''' 字符串一行（Config_String 的字段）
    ''' </summary>
    Protected Sub AddText(ByVal Name As String, ByVal GetText As Func(Of String), ByVal SetText As Action(Of String))
        ' The getter and setter let a page bind any string field. Read puts GetText into the box,
        ' and write passes the box text to SetText.
        Dim t As New TextBox With {.Width = 160}
        AddRow(Name, t, Sub() t.Text = GetText(), Sub() SetText(t.Text))
    End Sub
End Class
