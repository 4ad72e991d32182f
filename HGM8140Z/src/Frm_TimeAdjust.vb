''' <summary>
''' 时间调整：打开期间置 ReadMonitorData，显示控制器时钟与累计量（RealTimeData）；
''' 写入所选时间或电脑时间：JZDataBuf 按 AdjustDateTime 排列，WriteJZData = AddrAdjustDateTime，由通讯循环以功能码 6 逐字写入。
''' </summary>
Public Class Frm_TimeAdjust

    Private ReadOnly Button_C() As String = {"写入时间", "写入电脑时间"}
    Private ReadOnly Button_TW() As String = {"寫入時間", "寫入電腦時間"}
    Private ReadOnly Button_E() As String = {"Write Time", "Write PC Time"}

    Private Sub Frm_TimeAdjust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The three ranges select by value. The middle one includes every Monitor member between
        ' 油机运行累计小时高位 and 累计电能低位.
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.控制器时间年, Monitor.控制器时间秒)
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.油机运行累计小时高位, Monitor.累计电能低位)
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.累计燃油消耗低位, Monitor.累计燃油消耗高位)
        Button1.Text = SharedFun.GetLanString(0, Button_C, Button_TW, Button_E)
        Button2.Text = SharedFun.GetLanString(1, Button_C, Button_TW, Button_E)
        ' The picker starts at the PC's current time.
        DateTimePicker1.Value = Now
        ComCmd.ReadMonitorData = True
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_TimeAdjust_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ComCmd.ReadMonitorData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Frm_GenStatus.ShowMonitorRows(DataGridView1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        WriteTime(DateTimePicker1.Value)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        WriteTime(Now)
    End Sub

    ''' <summary>年只写后两位（事件记录的年份也是两位）；前一次写入未完成时不写</summary>
    Private Sub WriteTime(ByVal t As Date)
        ' While WriteJZData is nonzero, the click is dropped rather than queued, and the user has
        ' to click again.
        If ComCmd.WriteJZData <> 0 Then Exit Sub
        ' ReDim without Preserve zeroes the buffer. Any AdjustDateTime slot not set below is sent
        ' as 0.
        ReDim JZDataBuf(AdjustDateTime.总数 - 1)
        ' Mod 100 keeps the last two digits of the year.
        JZDataBuf(AdjustDateTime.控制器时间年) = t.Year Mod 100
        JZDataBuf(AdjustDateTime.控制器时间月) = t.Month
        JZDataBuf(AdjustDateTime.控制器时间日) = t.Day
        ' DayOfWeek converts as Sunday = 0 through Saturday = 6.
        JZDataBuf(AdjustDateTime.控制器时间星期) = t.DayOfWeek
        JZDataBuf(AdjustDateTime.控制器时间时) = t.Hour
        JZDataBuf(AdjustDateTime.控制器时间分) = t.Minute
        JZDataBuf(AdjustDateTime.控制器时间秒) = t.Second
        ' The address is set only after the buffer is fully filled, so the write request never
        ' sees a partly built buffer.
        ComCmd.WriteJZData = AddrAdjustDateTime
    End Sub
End Class
