''' <summary>
''' 选择传感器曲线：从已存曲线（程序目录下 Curves.txt，每行 名称;X,Y;…8 点）中选一条或直接输入 8 个点，
''' 确定后写入 Common.selectCurve.PointXY。"保存" 以名称存下当前 8 个点。
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class frm_SelectCurve
    Inherits Form

    Private Sub InitializeComponent()
        Me.ComboBox1 = New ComboBox()
        Me.DataGridView1 = New DataGridView()
        Me.Save_Button = New Button()
        Me.OK_Button = New Button()
        Me.Cancel_Button = New Button()
        Me.SuspendLayout()
        Me.ComboBox1.Location = New Point(12, 12)
        Me.ComboBox1.Size = New Size(200, 20)
        Me.Save_Button.Location = New Point(218, 10)
        Me.Save_Button.Size = New Size(75, 25)
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New Point(12, 42)
        Me.DataGridView1.Size = New Size(281, 220)
        Me.DataGridView1.Columns.Add("X", "X")
        Me.DataGridView1.Columns.Add("Y", "Y")
        Me.DataGridView1.Rows.Add(8)
        Me.OK_Button.Location = New Point(137, 270)
        Me.OK_Button.Size = New Size(75, 25)
        Me.Cancel_Button.DialogResult = DialogResult.Cancel
        Me.Cancel_Button.Location = New Point(218, 270)
        Me.Cancel_Button.Size = New Size(75, 25)
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New Size(305, 307)
        Me.Controls.AddRange(New Control() {Me.ComboBox1, Me.Save_Button, Me.DataGridView1, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Save_Button As Button
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button

    ''' <summary>
    ''' Curves.txt in the program's start-up folder.
    ''' </summary>
    Public Shared CurveFile As String = Path.Combine(Application.StartupPath, "Curves.txt")

    Private Sub frm_SelectCurve_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim cn As Boolean = Common.Language <> Common._Language.English
        Me.Text = If(cn, "选择曲线", "Select curve")
        Save_Button.Text = If(cn, "保存", "Save")
        OK_Button.Text = If(cn, "确定", "OK")
        Cancel_Button.Text = If(cn, "取消", "Cancel")
        ComboBox1.Items.Clear()
        If File.Exists(CurveFile) Then
            For Each line As String In File.ReadAllLines(CurveFile)
                ' Lines without ";" (blank lines among them) are skipped; the whole line is the
                ' item.
                If line.Contains(";") Then ComboBox1.Items.Add(line)
            Next
        End If
    End Sub

    Private Sub ComboBox1_Format(ByVal sender As Object, ByVal e As ListControlConvertEventArgs) Handles ComboBox1.Format
        ' Only the name before ";" is shown; the item keeps the full line, which the selection
        ' handler parses.
        e.Value = CStr(e.ListItem).Split(";"c)(0)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim parts() As String = CStr(ComboBox1.SelectedItem).Split(";"c)
        For i As Integer = 0 To 7
            ' Missing points become 0,0 and a missing Y "0"; e.g. "Oil;0,0;10,5" fills rows 0 and
            ' 1 and sets rows 2 to 7 to 0,0.
            Dim xy() As String = If(i + 1 < parts.Length, parts(i + 1), "0,0").Split(","c)
            DataGridView1.Rows(i).Cells(0).Value = xy(0)
            DataGridView1.Rows(i).Cells(1).Value = If(xy.Length > 1, xy(1), "0")
        Next
    End Sub

    Private Function GridPoint(ByVal i As Integer) As PointF
        ' Val reads a leading number with "." as decimal point; an empty or non-numeric cell gives
        ' 0.
        Return New PointF(CSng(Val(CStr(DataGridView1.Rows(i).Cells(0).Value))), CSng(Val(CStr(DataGridView1.Rows(i).Cells(1).Value))))
    End Function

    Private Sub Save_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Save_Button.Click
        ' The name before ";" is used, so a selected curve saves under its own name; each save
        ' appends, so saving one name twice gives two entries.
        Dim name As String = ComboBox1.Text.Split(";"c)(0).Trim()
        If name = "" Then Return
        Dim line As String = name
        For i As Integer = 0 To 7
            Dim p As PointF = GridPoint(i)
            ' Invariant culture keeps "." as decimal point, as Val expects, and away from the ","
            ' between X and Y.
            line &= ";" & p.X.ToString(Globalization.CultureInfo.InvariantCulture) & "," & p.Y.ToString(Globalization.CultureInfo.InvariantCulture)
        Next
        File.AppendAllText(CurveFile, line & vbLf)
        ComboBox1.Items.Add(line)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        For i As Integer = 0 To 7
            ' OK copies the grid whether or not a curve was chosen; Cancel leaves selectCurve
            ' unchanged.
            Common.selectCurve.PointXY(i) = GridPoint(i)
        Next
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
