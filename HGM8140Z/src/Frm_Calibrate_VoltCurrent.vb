''' <summary>
''' 校准：打开期间置 ReadMonitorData 与 ReadJZData（校准系数 1086-1105 读入 JZSJData），每行显示一个 Adjust 系数、
''' 对应的测量值和可填的标准值。设置：新系数 = 标准值 × 当前系数 ÷ 测量值，只接受 700-1300；
''' 未填标准值的系数写 &amp;HFFFF（通讯循环跳过不写），WriteJZData = Addr_Adjust_1086。
''' </summary>
Public Class Frm_Calibrate_VoltCurrent

    ''' <summary>各系数对应的测量值（Monitor 项），-1 为没有测量值，不能设置</summary>
    Private ReadOnly Reading() As Integer = {Monitor.可编程4电阻值, Monitor.发电UA, Monitor.发电UB, Monitor.发电UC,
        Monitor.A相电流, Monitor.B相电流, Monitor.C相电流, Monitor.水温电阻值, Monitor.油压电阻值, Monitor.燃油位电阻值,
        Monitor.电池电压, Monitor.D正电压, Monitor.功率因数, -1, Monitor.传感器公共端, Monitor.电池组电压值, -1,
        Monitor.A相功率因数, Monitor.B相功率因数, Monitor.C相功率因数}
    Private ReadOnly Head_C() As String = {"名称", "系数", "测量值", "标准值"}
    Private ReadOnly Head_TW() As String = {"名稱", "係數", "測量值", "標準值"}
    Private ReadOnly Head_E() As String = {"Name", "Factor", "Reading", "Reference"}
    Private ReadOnly Button_C() As String = {"设置", "默认值"}
    Private ReadOnly Button_TW() As String = {"設置", "默認值"}
    Private ReadOnly Button_E() As String = {"Set", "Default"}

    Private Sub Frm_Calibrate_VoltCurrent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        For i As Integer = 0 To Head_C.Length - 1
            DataGridView1.Columns.Add("C" & i, SharedFun.GetLanString(i, Head_C, Head_TW, Head_E))
            ' Only the reference column (index 3) can be edited; the name, factor and reading
            ' columns are filled by code.
            DataGridView1.Columns(i).ReadOnly = i < 3
        Next
        DataGridView1.Columns(0).Width = 200
        ' Row i corresponds to Adjust value i, so Reading needs at least Adjust.总数 entries, kept
        ' in the same order.
        For i As Integer = 0 To Adjust.总数 - 1
            DataGridView1.Rows.Add(CType(i, Adjust).ToString(), "", "", "")
            DataGridView1.Rows(i).Cells(3).ReadOnly = Reading(i) < 0
        Next
        Button1.Text = SharedFun.GetLanString(0, Button_C, Button_TW, Button_E)
        Button2.Text = SharedFun.GetLanString(1, Button_C, Button_TW, Button_E)
        ComCmd.ReadMonitorData = True
        ComCmd.ReadJZData = True            '读校准数据
        ' Timer1_Tick refreshes the factor and reading columns from JZSJData and RealTimeData
        ' while the form is open.
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_Calibrate_VoltCurrent_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ComCmd.ReadJZData = False
        ComCmd.ReadMonitorData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        For i As Integer = 0 To Adjust.总数 - 1
            DataGridView1.Rows(i).Cells(1).Value = JZSJData(i)
            If Reading(i) >= 0 Then DataGridView1.Rows(i).Cells(2).Value = RealTimeData(Reading(i))
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A nonzero WriteJZData means an earlier write request is still set, so the click is
        ' ignored rather than replacing JZDataBuf.
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' Commits the cell still being edited so its typed value is read below.
        DataGridView1.EndEdit()
        ReDim JZDataBuf(Adjust.总数 - 1)
        For i As Integer = 0 To Adjust.总数 - 1
            JZDataBuf(i) = &HFFFF
            ' Appending an empty string turns an empty cell into text, so Val gives 0 and the row
            ' keeps &HFFFF.
            Dim ref As Double = Val(DataGridView1.Rows(i).Cells(3).Value & "")
            If Reading(i) >= 0 And ref > 0 Then
                ' The denominator equals the reading when the reading is 1 or more, and is 2 when
                ' the reading is 0. For example, reference 230, factor 1000 and reading 220 give
                ' about 1045.45, stored as 1045.
                JZDataBuf(i) = ref * JZSJData(i) / (Math.Abs(RealTimeData(Reading(i)) - 1) + 1)
                ' A single out-of-range result abandons the whole set before WriteJZData is
                ' assigned, so no coefficient is written.
                If JZDataBuf(i) < 700 Or JZDataBuf(i) > 1300 Then
                    MsgBox(Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.Information, Info(ParaSet_6100N.info_Text.提示))
                    Exit Sub
                End If
            End If
        Next
        ' Assigned only after every buffer entry is filled, so the request is raised with a
        ' complete buffer.
        ComCmd.WriteJZData = Addr_Adjust_1086
    End Sub

    ''' <summary>有测量值的系数恢复为 1000，其余不写</summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ReDim JZDataBuf(Adjust.总数 - 1)
        For i As Integer = 0 To Adjust.总数 - 1
            JZDataBuf(i) = If(Reading(i) < 0, &HFFFF, 1000)
        Next
        ComCmd.WriteJZData = Addr_Adjust_1086
    End Sub
End Class
