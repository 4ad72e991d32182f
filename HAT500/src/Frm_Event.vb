''' <summary>
''' HAT560 的历史记录及模块信息。读取、清除按钮置 ComCmd.ReadEventLog / ClrEventLog，由 HAT560_Main 第 7/8 步执行；
''' ReadEventlog560 读完后调用 ReadLog，把 EventLog 的 8 列填入表格。模块信息是功能码 11 读到的 ModInfo（型号、版本，十六进制）。
''' </summary>
Public Class Frm_Event

    Private Sub Frm_Event_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cn As Boolean = (SmartGen.Common.InitValue(1) = 0)
        ' The column order must match the second index of EventLog, because ReadLog copies values
        ' into the grid position by position.
        Dim Head() As String = IIf(cn, {"时间", "一路电压", "二路电压", "一路频率", "二路频率", "事件", "一路", "二路"}, {"Time", "1# Voltage", "2# Voltage", "1# Frequency", "2# Frequency", "Event", "1#", "2#"})
        For i As Integer = 0 To 7
            DataGridView1.Columns(i).HeaderText = Head(i)
        Next
        Button1.Text = IIf(cn, "读取记录", "Read Log")
        Button2.Text = IIf(cn, "清除记录", "Clear Log")
        ' ModInfo stays Nothing until the module info has been read. Until then the label keeps
        ' its designer text.
        If ModInfo IsNot Nothing Then Label1.Text = IIf(cn, "模块型号：", "Module: ") & Hex(ModInfo(0)) & IIf(cn, "  版本：", "  Version: ") & Hex(ModInfo(1))
        Timer1.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button stays disabled until the request ends, either through ReadLog or through the
        ' timer seeing the flag cleared. This blocks repeated requests.
        Button1.Enabled = False
        SmartGen.Common.ComCmd.ReadEventLog = True
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        SmartGen.Common.ComCmd.ClrEventLog = True
    End Sub

    ''' <summary>读取失败时第 7 步只提示，按钮在请求结束后恢复</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not SmartGen.Common.ComCmd.ReadEventLog Then Button1.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the grid and rebuilds it on every call. Each EventLog row becomes one grid row, and
    ''' columns 0 to 7 are copied in order, so EventLog needs at least 8 columns.
    ''' </summary>
    Public Sub ReadLog()
        DataGridView1.Rows.Clear()
        For i As Integer = 0 To EventLog.GetUpperBound(0)
            Dim Row(7) As Object
            For j As Integer = 0 To 7
                Row(j) = EventLog(i, j)
            Next
            DataGridView1.Rows.Add(Row)
        Next
        Button1.Enabled = True
    End Sub

    Private Sub Frm_Event_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
    End Sub
End Class
