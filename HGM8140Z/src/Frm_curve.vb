''' <summary>
''' 曲线编辑：CurveDefine.Sensor_Type 所选传感器在 BigConfig_1106 中的 8 点曲线，从 Sensor_Type * 16 起，
''' 先 8 个 X（存储值为 X × 10），后 8 个 Y。按确定才写回表中。
''' </summary>
Public Class Frm_curve
    Private PointX(7), PointY(7) As NumericUpDown

    Private Sub Frm_curve_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each sensor type owns 16 registers. For example, Sensor_Type 2 gives Start 32, with X
        ' values at 32 to 39 and Y values at 40 to 47.
        Dim Start As Integer = CurveDefine.Sensor_Type * 16
        Me.Text = CurveDefine.Curve_Caption
        Label1.Text = CurveDefine.Curve_Name
        If Language = _Language.English Then
            Button1.Text = "OK"
            Button2.Text = "Cancel"
        End If
        For i As Integer = 0 To 7
            Me.Controls.Add(New Label With {.Text = CStr(i + 1), .Location = New Point(12, 34 + i * 28), .AutoSize = True})
            ' X is shown with one decimal place. Its maximum of 6553.5 is 65535 / 10, so X × 10
            ' still fits in a UShort when written back.
            PointX(i) = New NumberBox With {.DecimalPlaces = 1, .Maximum = 6553.5D, .Location = New Point(40, 30 + i * 28), .Width = 90}
            PointY(i) = New NumberBox With {.Maximum = UShort.MaxValue, .Location = New Point(140, 30 + i * 28), .Width = 90}
            ' 内置温度曲线（下标 2-8）显示曲线表中的点，即页面写回时会用的点
            If CurveDefine.Sensor_Type = _Sensor_Type.温度 And CurveDefine.Curve_Index >= 2 And CurveDefine.Curve_Index <= 8 Then
                ' Point i is a 5-character slice of the table string, from character 1 + i × 5.
                ' Row 0 holds X values and row 1 holds Y values. Val reads the leading number and
                ' gives 0 for a blank slice.
                PointX(i).Value = CDec(Val(Mid(Edit_TemIn_Curve(0, CurveDefine.Curve_Index), 1 + i * 5, 5)))
                PointY(i).Value = CUShort(Val(Mid(Edit_TemIn_Curve(1, CurveDefine.Curve_Index), 1 + i * 5, 5)))
            Else
                ' The stored X is divided by 10; for example, 125 is shown as 12.5.
                PointX(i).Value = BigConfig_1106.ConfigList(Start + i).IndataValue / 10D
                PointY(i).Value = BigConfig_1106.ConfigList(Start + 8 + i).IndataValue
            End If
            ' Handlers are attached only after the values are set, so loading does not redraw once
            ' per box. A single explicit call follows the loop.
            AddHandler PointX(i).ValueChanged, AddressOf Point_ValueChanged
            AddHandler PointY(i).ValueChanged, AddressOf Point_ValueChanged
            Me.Controls.Add(PointX(i))
            Me.Controls.Add(PointY(i))
        Next
        ' The handler ignores its arguments. This call builds the first curve from the loaded
        ' values.
        Point_ValueChanged(Nothing, Nothing)
    End Sub

    Private Sub Point_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The 8 points are rebuilt in stored units: X × 10, and Y unchanged.
        ReDim DisCurve.Points(7)
        For i As Integer = 0 To 7
            DisCurve.Points(i) = New Point(CInt(PointX(i).Value * 10), CInt(PointY(i).Value))
        Next
        PictureBox1.Invalidate()
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        If DisCurve.Points Is Nothing Then Return
        Dim w As Integer = PictureBox1.ClientSize.Width - 1
        Dim h As Integer = PictureBox1.ClientSize.Height - 1
        ' Max(1, …) prevents division by zero when every point is 0.
        Dim MaxX As Integer = Math.Max(1, DisCurve.Points.Max(Function(p) p.X))
        Dim MaxY As Integer = Math.Max(1, DisCurve.Points.Max(Function(p) p.Y))
        ' Each point maps to x × w \ MaxX, and y is flipped because screen y grows downward. For
        ' example, with w = 199 and MaxX = 1000, X = 500 maps to 99. DrawLines joins the points in
        ' array order, not sorted by X.
        e.Graphics.DrawLines(Pens.Blue, DisCurve.Points.Select(Function(p) New Point(p.X * w \ MaxX, h - p.Y * h \ MaxY)).ToArray())
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Start As Integer = CurveDefine.Sensor_Type * 16
        For i As Integer = 0 To 7
            ' Only this handler writes to BigConfig_1106, so closing any other way leaves the
            ' table unchanged. X × 10 is exact because the box has one decimal place.
            BigConfig_1106.ConfigList(Start + i).IndataValue = CUShort(PointX(i).Value * 10)
            BigConfig_1106.ConfigList(Start + 8 + i).IndataValue = CUShort(PointY(i).Value)
        Next
        ' 编辑过的内置曲线成为自定义电阻曲线（下标 1），否则页面写回时又换成曲线表中的点
        If Not CurveDefine.Curve_User Then
            CurveDefine.Curve_Index = 1
        End If
        ' Mono 在对话框关闭时切换页面的 Enabled，页面随即按下拉框写回，所以先选中曲线
        If TypeOf fr Is Frm_TemperatureSensor Then CType(fr, Frm_TemperatureSensor).ComboBox1.SelectedIndex = CurveDefine.Curve_Index
        ' Setting DialogResult closes the dialog once the table and the curve selection are
        ' updated.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
