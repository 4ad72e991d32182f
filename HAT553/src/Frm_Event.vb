''' <summary>
''' 历史事件记录。按钮只发出读取/清除请求，通讯循环（状态 7、8）完成后调用 UI_ReadLog / ClearDatagridView。
''' </summary>
Public Class Frm_Event

    ''' <summary>列标题，与 Mod_Event._EventRecord 的字段顺序相同</summary>
    Private ReadOnly Head_C() As String = {"事件类型", "事件", "时间", "A电源UA(V)", "A电源UB(V)", "A电源UC(V)", "B电源UA(V)", "B电源UB(V)", "B电源UC(V)", "A电源频率(Hz)", "B电源频率(Hz)", "A电源状态", "B电源状态"}
    ''' <summary>
    ''' Each language array has one entry per column. Load counts columns from Head_C only, so a
    ''' shorter translation would leave that column's header empty.
    ''' </summary>
    Private ReadOnly Head_TW() As String = {"事件類型", "事件", "時間", "A电源UA(V)", "A电源UB(V)", "A电源UC(V)", "B电源UA(V)", "B电源UB(V)", "B电源UC(V)", "A电源頻率(Hz)", "B电源頻率(Hz)", "A电源狀態", "B电源狀態"}
    Private ReadOnly Head_E() As String = {"Type", "Event", "Time", "A UA(V)", "A UB(V)", "A UC(V)", "B UA(V)", "B UB(V)", "B UC(V)", "A Freq.(Hz)", "B Freq.(Hz)", "A Status", "B Status"}
    ''' <summary>
    ''' Index 0 labels Button1 (read) and index 1 labels Button2 (clear), in every language.
    ''' </summary>
    Private ReadOnly Button_C() As String = {"读取记录", "清除记录"}
    Private ReadOnly Button_TW() As String = {"讀取記錄", "清除記錄"}
    Private ReadOnly Button_E() As String = {"Read Log", "Clear Log"}

    Private Sub Frm_Event_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Head_C.Length - 1
            ' The columns are named C0 to C12, and the rows that UI_ReadLog adds later fill them
            ' by position.
            DataGridView1.Columns.Add("C" & i, GetDisplayStr(Head_C, Head_TW, Head_E, i))
        Next
        Button1.Text = GetDisplayStr(Button_C, Button_TW, Button_E, 0)
        Button2.Text = GetDisplayStr(Button_C, Button_TW, Button_E, 1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ComCmd.ReadEventLog = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The clear request is raised only when the user answers Yes. Answering No leaves
        ' ClrEventLog untouched.
        If MsgBox(Info(ParaSet_553.info_Text.清除历史记录提示), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Info(ParaSet_553.info_Text.提示)) = MsgBoxResult.Yes Then
            ComCmd.ClrEventLog = True
        End If
    End Sub

    ''' <summary>显示 Mod_Event.EventRecord（最新的在前）</summary>
    Public Sub UI_ReadLog()
        ' Rows are cleared before the Nothing check, so when no record has been read yet the grid
        ' ends up empty instead of keeping old rows.
        DataGridView1.Rows.Clear()
        If EventRecord Is Nothing Then Return
        For Each r As Mod_Event._EventRecord In EventRecord
            ' The cell order must match the header arrays: type, event, time, three A voltages,
            ' three B voltages, two frequencies, then two statuses.
            DataGridView1.Rows.Add(r.EventType, r.EventItem, r.EventTime, r.VA1, r.VB1, r.VC1, r.VA2, r.VB2, r.VC2, r.Frequency1, r.Frequency2, r.VoltStatus1, r.VoltStatus2)
        Next
    End Sub

    Public Sub ClearDatagridView()
        DataGridView1.Rows.Clear()
    End Sub
End Class
