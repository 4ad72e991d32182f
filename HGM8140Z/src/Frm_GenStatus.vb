''' <summary>
''' 机组状态：打开期间置 ReadMonitorData；定时器显示 RealTimeData 中 Monitor 枚举命名的各项（发电机状态显示 AvTime 的名称）、
''' Monitor_String 的字符串，以及 RealTimeByteData 中置位的报警（JianKong1-22 的成员名）。
''' 遥控按钮按 Fun_05 置 ComCmd.RemoteControl = 线圈 + 1，由通讯循环以功能码 5 发出。
''' </summary>
Public Class Frm_GenStatus

    ''' <summary>
    ''' Shared, because the Shared AddMonitorRows uses these headers for grids on other forms too.
    ''' </summary>
    Private Shared ReadOnly Head_C() As String = {"名称", "数值"}
    Private Shared ReadOnly Head_TW() As String = {"名稱", "數值"}
    Private Shared ReadOnly Head_E() As String = {"Name", "Value"}
    ''' <summary>报警字节 g 的第 b 位 = 枚举 JianKong(g+1) 中值为 b 的成员</summary>
    Private AlarmNames(JianKong.总数 - 1)() As String

    Private Sub Frm_GenStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses Last = 总数 - 1, so every member valued below 总数 is listed, except 保留 ones.
        AddMonitorRows(DataGridView1, 0, Monitor.总数 - 1)
        ' Adds one row per public field of _Config_string. The Tag holds the FieldInfo, so
        ' ShowMonitorRows can read that field from Monitor_String by reflection.
        For Each f As Reflection.FieldInfo In GetType(_Config_string).GetFields()
            DataGridView1.Rows(DataGridView1.Rows.Add(f.Name, "")).Tag = f
        Next
        ' The type name is built by appending g + 1; for g = 0 the code looks up JianKong1 in the
        ' same assembly. Enum.GetNames returns names sorted by value, so AlarmNames(g)(b) is the
        ' name for bit b only when that enum has members valued 0 to 7.
        For g As Integer = 0 To JianKong.总数 - 1
            AlarmNames(g) = [Enum].GetNames(GetType(JianKong).Assembly.GetType(GetType(JianKong).FullName & (g + 1)))
        Next
        ' Creates one button per Fun_05 member. The value written is the member value plus one;
        ' for example, a member valued 3 sets RemoteControl to 4.
        For Each c As Fun_05 In [Enum].GetValues(GetType(Fun_05))
            Dim b As New Button With {.Text = c.ToString(), .AutoSize = True}
            AddHandler b.Click, Sub() ComCmd.RemoteControl = c + 1
            FlowLayoutPanel1.Controls.Add(b)
        Next
        ' Monitor polling is requested only while the form is open. FormClosed stops the timer and
        ' clears the flag.
        ComCmd.ReadMonitorData = True
        Timer1.Enabled = True
    End Sub

    Private Sub Frm_GenStatus_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ComCmd.ReadMonitorData = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ShowMonitorRows(DataGridView1)
        ' The alarm list is rebuilt on every tick. BeginUpdate and EndUpdate stop it redrawing
        ' once per added item.
        ListBox1.BeginUpdate()
        ListBox1.Items.Clear()
        For g As Integer = 0 To JianKong.总数 - 1
            For b As Integer = 0 To 7
                ' Each of the 8 bits that BitByteN reports set in alarm byte g adds the matching
                ' name from AlarmNames(g).
                If SharedFun.BitByteN(RealTimeByteData(g), b) Then ListBox1.Items.Add(AlarmNames(g)(b))
            Next
        Next
        ListBox1.EndUpdate()
    End Sub

    ''' <summary>
    ''' 表中加入 Monitor 第 First 到 Last 项（保留项除外）一行一项，名称取枚举名，Tag 为该项
    ''' </summary>
    Friend Shared Sub AddMonitorRows(ByVal Grid As DataGridView, ByVal First As Monitor, ByVal Last As Monitor)
        ' Columns are added only when the grid has none, so several calls on the same grid (as in
        ' Frm_Electric) share the same two columns.
        If Grid.Columns.Count = 0 Then
            Grid.Columns.Add("Name", SharedFun.GetLanString(0, Head_C, Head_TW, Head_E))
            Grid.Columns.Add("Value", SharedFun.GetLanString(1, Head_C, Head_TW, Head_E))
            Grid.Columns(0).Width = 200
        End If
        ' Members are filtered by value, not by declaration order. Each row's Tag holds its
        ' Monitor member, and ShowMonitorRows uses that Tag to find the value.
        For Each m As Monitor In [Enum].GetValues(GetType(Monitor))
            If m >= First And m <= Last And Not m.ToString().StartsWith("保留") Then Grid.Rows(Grid.Rows.Add(m.ToString(), "")).Tag = m
        Next
    End Sub

    ''' <summary>
    ''' 刷新各行的值：Monitor 项取 RealTimeData，字符串项取 Monitor_String 的同名字段
    ''' </summary>
    Friend Shared Sub ShowMonitorRows(ByVal Grid As DataGridView)
        ' Rows whose Tag is neither a Monitor nor a FieldInfo keep whatever is in them.
        For Each r As DataGridViewRow In Grid.Rows
            If TypeOf r.Tag Is Monitor Then
                Dim m As Monitor = r.Tag
                ' For 发电机状态, the raw value is shown as the AvTime member name (or as a number if
                ' no member has that value). Every other item is formatted by GetMonitorValue with
                ' -1.
                r.Cells(1).Value = If(m = Monitor.发电机状态, CType(RealTimeData(m), AvTime).ToString(), SharedFun.GetMonitorValue(RealTimeData(m), -1))
            ElseIf TypeOf r.Tag Is Reflection.FieldInfo Then
                r.Cells(1).Value = CType(r.Tag, Reflection.FieldInfo).GetValue(Monitor_String)
            End If
        Next
    End Sub
End Class
