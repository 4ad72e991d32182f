''' <summary>
''' 电量显示：打开期间置 ReadMonitorData，定时器显示 RealTimeData 中的电压、频率、电流、功率、功率因数与相位各项
''' </summary>
Public Class Frm_Electric

    Private Sub Frm_Electric_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each call adds every Monitor member whose value lies between the two bounds, skipping 保留
        ' members. The four calls therefore show four value ranges of the enum, and the shown rows
        ' depend on the enum's numbering.
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.发电UA, Monitor.C相电流)
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.有功功率, Monitor.功率因数)
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.A相有功功率, Monitor.负载输出百分比)
        Frm_GenStatus.AddMonitorRows(DataGridView1, Monitor.发电UA相位, Monitor.C相视在功率)
        ' Monitor reads are requested only while this form is open. FormClosed clears the flag
        ' after stopping the timer.
        ComCmd.ReadMonitorData = True
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_Electric_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ComCmd.ReadMonitorData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick only copies the latest RealTimeData into the value column. It does not ask for
        ' a new read.
        Frm_GenStatus.ShowMonitorRows(DataGridView1)
    End Sub
End Class
