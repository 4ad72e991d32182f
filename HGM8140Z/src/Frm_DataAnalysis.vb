''' <summary>
''' 数据分析：先读更多事件的记录头（ReadMoreEventLog_Big，放入 EventRecord），再按所选记录的
''' MoreEvent_SmallAddr 读它的数据快照（ReadMoreEventLog_Small，放入 MoreEventRecord）；清除发 ClrMoreEventLog。
''' 通讯循环完成后由 ReadMoreOverEvent_Big / ReadMoreOverEvent_Small / Clear_MoreEvent 事件刷新表格。
''' </summary>
Public Class Frm_DataAnalysis

    ''' <summary>
    ''' Column headers for the record grid, one array per interface language. Index i picks the same
    ''' column in all three arrays, so the arrays must keep the same length and order.
    ''' </summary>
    Private ReadOnly Head_C() As String = {"事件类型", "事件", "日期", "时间"}
    Private ReadOnly Head_TW() As String = {"事件類型", "事件", "日期", "時間"}
    Private ReadOnly Head_E() As String = {"Type", "Event", "Date", "Time"}
    ''' <summary>
    ''' Captions for Button1 to Button3, at indices 0 to 2 in each language array.
    ''' </summary>
    Private ReadOnly Button_C() As String = {"读取记录", "读取所选记录数据", "清除记录"}
    Private ReadOnly Button_TW() As String = {"讀取記錄", "讀取所選記錄數據", "清除記錄"}
    Private ReadOnly Button_E() As String = {"Read Log", "Read Selected Data", "Clear Log"}

    Private Sub Frm_DataAnalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Head_C.Length - 1
            DataGridView1.Columns.Add("C" & i, SharedFun.GetLanString(i, Head_C, Head_TW, Head_E))
        Next
        ' Display_Item_C sets how many snapshot columns there are and in what order. UI_ReadSmall
        ' adds 16 values per row in that column order.
        For i As Integer = 0 To Display_Item_C.Length - 1
            DataGridView2.Columns.Add("D" & i, SharedFun.GetLanString(i, Display_Item_C, Display_Item_TW, Display_Item_E))
        Next
        Button1.Text = SharedFun.GetLanString(0, Button_C, Button_TW, Button_E)
        Button2.Text = SharedFun.GetLanString(1, Button_C, Button_TW, Button_E)
        Button3.Text = SharedFun.GetLanString(2, Button_C, Button_TW, Button_E)
        ' Each handler attached here is removed in FormClosed with the same AddressOf target.
        ' Without the removal, the events would keep calling into a closed form.
        AddHandler Common_6100N.ReadMoreOverEvent_Big, AddressOf UI_ReadBig
        AddHandler WorkMain_6100N.ReadMoreOverEvent_Small, AddressOf UI_ReadSmall
        AddHandler Common_6100N.Clear_MoreEvent, AddressOf ClearDatagridView
    End Sub

    Private Sub Frm_DataAnalysis_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler Common_6100N.ReadMoreOverEvent_Big, AddressOf UI_ReadBig
        RemoveHandler WorkMain_6100N.ReadMoreOverEvent_Small, AddressOf UI_ReadSmall
        RemoveHandler Common_6100N.Clear_MoreEvent, AddressOf ClearDatagridView
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only raises a request flag. The grid fills later, when ReadMoreOverEvent_Big runs
        ' UI_ReadBig.
        ComCmd.ReadMoreEventLog_Big = True
    End Sub

    ''' <summary>读所选记录的数据快照</summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With no selected row there is no address to read, so no request is raised.
        If DataGridView1.CurrentRow Is Nothing Then Return
        ' The grid row index is used directly as the EventRecord index. This relies on UI_ReadBig
        ' adding exactly one row per record, in array order.
        MoreEventRecord_SmallAddr = EventRecord(DataGridView1.CurrentRow.Index).MoreEvent_SmallAddr
        ' The address is set before the flag is raised, so the requested read uses the newly
        ' selected record.
        ComCmd.ReadMoreEventLog_Small = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ComCmd.ClrMoreEventLog = True
    End Sub

    Private Sub UI_ReadBig()
        ' Both grids are cleared, so a snapshot left from an earlier record list is not shown next
        ' to new records. When EventRecord is Nothing, both grids stay empty.
        ClearDatagridView()
        If EventRecord Is Nothing Then Return
        For Each r As _EventRecord In EventRecord
            DataGridView1.Rows.Add(r.EventType, r.EventItem, r.EventDate, r.EventTime)
        Next
    End Sub

    Private Sub UI_ReadSmall()
        ' Only the snapshot grid is cleared. The record list stays, so another row can be picked
        ' and read.
        DataGridView2.Rows.Clear()
        If MoreEventRecord Is Nothing Then Return
        For Each r As _MoreEventRecord In MoreEventRecord
            DataGridView2.Rows.Add(r.发电UA, r.发电UB, r.发电UC, r.发电UAB, r.发电UBC, r.发电UCA, r.发电频率, r.A相电流, r.B相电流, r.C相电流,
                                   r.水温温度值, r.油压值, r.液位值, r.转速, r.电池电压, r.有功功率)
        Next
    End Sub

    ''' <summary>
    ''' Also handles Clear_MoreEvent, so after the log is cleared both grids are empty.
    ''' </summary>
    Private Sub ClearDatagridView()
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
    End Sub
End Class
