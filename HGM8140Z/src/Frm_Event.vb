''' <summary>
''' 事件记录：按钮只发出读取/清除请求（ReadEventLog / ClrEventLog），通讯循环读完或清除后
''' 由 Common_6100N 的 ReadOverEvent / Clear_Event 事件刷新表格。
''' </summary>
Public Class Frm_Event

    ''' <summary>
    ''' Column headers per language. Each index is the same column in every array.
    ''' </summary>
    Private ReadOnly Head_C() As String = {"事件类型", "事件", "日期", "时间"}
    Private ReadOnly Head_TW() As String = {"事件類型", "事件", "日期", "時間"}
    Private ReadOnly Head_E() As String = {"Type", "Event", "Date", "Time"}
    ''' <summary>
    ''' Index 0 labels Button1 (read) and index 1 labels Button2 (clear).
    ''' </summary>
    Private ReadOnly Button_C() As String = {"读取记录", "清除记录"}
    Private ReadOnly Button_TW() As String = {"讀取記錄", "清除記錄"}
    Private ReadOnly Button_E() As String = {"Read Log", "Clear Log"}

    Private Sub Frm_Event_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Head_C.Length - 1
            DataGridView1.Columns.Add("C" & i, SharedFun.GetLanString(i, Head_C, Head_TW, Head_E))
        Next
        Button1.Text = SharedFun.GetLanString(0, Button_C, Button_TW, Button_E)
        Button2.Text = SharedFun.GetLanString(1, Button_C, Button_TW, Button_E)
        ' Removal in FormClosed must name the same methods, or the events keep calling this form
        ' after it closes.
        AddHandler Common_6100N.ReadOverEvent, AddressOf UI_ReadLog
        AddHandler Common_6100N.Clear_Event, AddressOf ClearDatagridView
    End Sub

    Private Sub Frm_Event_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler Common_6100N.ReadOverEvent, AddressOf UI_ReadLog
        RemoveHandler Common_6100N.Clear_Event, AddressOf ClearDatagridView
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only sets a request flag. The grid is filled by UI_ReadLog once ReadOverEvent fires.
        ComCmd.ReadEventLog = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The grid is not cleared here. It keeps its rows until Clear_Event runs
        ' ClearDatagridView.
        ComCmd.ClrEventLog = True
    End Sub

    ''' <summary>显示 EventRecord（最新的在前）</summary>
    Private Sub UI_ReadLog()
        ' Rows are rebuilt from scratch, so repeated reads never append duplicates. When
        ' EventRecord is Nothing, the grid is left empty.
        DataGridView1.Rows.Clear()
        If EventRecord Is Nothing Then Return
        For Each r As _EventRecord In EventRecord
            DataGridView1.Rows.Add(r.EventType, r.EventItem, r.EventDate, r.EventTime)
        Next
    End Sub

    Private Sub ClearDatagridView()
        DataGridView1.Rows.Clear()
    End Sub
End Class
