''' <summary>
''' 替身 HGM8140Z：发电UA 231，发电机状态 9（正常运行），B相视在功率 77，线圈 8（紧急停机）置位，口令 318，
''' UA 校准系数 1000；事件记录 2 条；更多事件 1 条（超速报警停机，2 个数据快照）。
''' </summary>
Public Class HGM8140ZMonitorStandIn
    Inherits StandIn
    Public Sub New()
        ' Entries are register=value pairs, and the c8 entry sets coil 8, which the status page
        ' lists as its alarm.
        MyBase.New("HGM8140Z", "7=231 34=9 105=77 c8=1 1073=318 1087=1000 10000=2 10002=257 10003=6149 10004=1548 10005=7725 " &
                   "10007=6149 10008=1800 10009=1 20000=1 20002=2 20004=258 20008=231 20014=500 20028=232 20034=500")
    End Sub
End Class

''' <summary>监控、事件、数据分析与校准页：页面发出请求，通讯循环与替身交换后页面显示结果</summary>
Public Class HGM8140ZMonitorTests
    Implements IClassFixture(Of HGM8140ZMonitorStandIn), IDisposable

    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True, .Size = New Size(1200, 800)}
    Private ReadOnly Tree As New TreeView
    Private ReadOnly Closer As New Dialogs(False)                            '通讯循环弹出的提示框自动关掉
    Private ReadOnly Contr As HGM8140Z.HGM8140Z

    Public Sub New(ByVal stub As HGM8140ZMonitorStandIn)
        ResetLink(Mdi, stub)
        Mdi.Show()
        ' The controller is created only after the link is reset and the window shown, and its
        ' tree is loaded once for all tests.
        Contr = New HGM8140Z.HGM8140Z("HGM8140Z")
        Contr.LoadTree(Tree)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
        Mdi.Close()
    End Sub

    Private Function Open(ByVal key As String) As Form
        ' If no node has the key, a detached node named after it is passed, so TreeViewEvents
        ' still dispatches on the name.
        Contr.TreeViewEvents(New TreeViewEventArgs(If(Tree.Nodes.Find(key, True).LastOrDefault(), New TreeNode With {.Name = key})))
        ' Open returns only after the loop has left state 1, since that state clears every request
        ' and would drop the page's.
        Cycle(Function() Common.WorkNum > 1)      '循环已过复位（状态 1 清除一切请求），页面已显示
        Return Common.fr
    End Function

    ''' <summary>表中各行第 col 列的值</summary>
    Private Shared Function Cells(ByVal grid As String, Optional ByVal col As Integer = 1) As String()
        Return Find(Of DataGridView)(grid).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray()
    End Function

    ''' <summary>DataGridView1 中名为 name 的行的值</summary>
    Private Shared Function Value(ByVal name As String) As String
        ' Returns Nothing when no row has that name, which the electrical test uses to show an
        ' item is absent.
        Return Find(Of DataGridView)("DataGridView1").Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) = name).Select(Function(r) CStr(r.Cells(1).Value)).FirstOrDefault()
    End Function

    ''' <summary>跑通讯循环（页面定时器同时刷新），直到 done</summary>
    Private Sub Cycle(ByVal done As Func(Of Boolean))
        ' Until keeps running Main_Cycle while it polls done, and the test fails with "cycle" if
        ' done never becomes true.
        Assert.True(Until(done, AddressOf Contr.Main_Cycle), "cycle")
    End Sub

    <Fact>
    Public Sub GenStatusShowsLiveValuesAndAlarmsAndItsButtonSwitchesACoil()
        Open("GenStatus")
        Dim alarms As ListBox = Find(Of ListBox)("ListBox1")
        Cycle(Function() Value("发电UA") = "231")
        Assert.Equal("正常运行", Value("发电机状态"))
        Assert.Equal({"紧急停机"}, alarms.Items.Cast(Of String)())
        Find(Of FlowLayoutPanel)("FlowLayoutPanel1").Controls.Cast(Of Button).First(Function(b) b.Text = "停机").PerformClick()
        ' 停机是线圈 1，即报警字节 0 的第 1 位（公共警告报警）
        Cycle(Function() alarms.Items.Contains("公共警告报警"))
        Common.fr.Close()
        ' Closing the status page must also stop the monitor-data request.
        Assert.False(Common.ComCmd.ReadMonitorData)
    End Sub

    <Fact>
    Public Sub ElectricShowsTheElectricalValuesOnly()
        Open("Electricity Display")
        Cycle(Function() Value("B相视在功率") = "77")
        Assert.Equal("231", Value("发电UA"))
        ' A speed row would mean non-electrical items were listed too.
        Assert.Null(Value("转速"))
    End Sub

    <Fact>
    Public Sub EventLogIsReadNewestFirstAndCleared()
        Open("EventLog")
        Find(Of Button)("Button1").PerformClick()
        Cycle(Function() Cells("DataGridView1").Length = 2)
        Assert.Equal({"开机", "紧急停机"}, Cells("DataGridView1"))
        Assert.Equal({"2024-05-07", "2024-05-06"}, Cells("DataGridView1", 2))
        Find(Of Button)("Button2").PerformClick()
        Cycle(Function() Cells("DataGridView1").Length = 0)
        ' The count register read back as 0 shows the clear reached the controller.
        Assert.True(Common_6100N.ReadWriteData(1, 3, 10000, 1))
        Assert.Equal(0US, InData(0))
    End Sub

    <Fact>
    Public Sub DataAnalysisReadsRecordsThenTheChosenRecordsSnapshotsAndClears()
        Open("DataAnalysis")
        Find(Of Button)("Button1").PerformClick()
        Cycle(Function() Cells("DataGridView1").Length = 1)
        Assert.Equal("超速报警停机", Cells("DataGridView1")(0))
        Find(Of Button)("Button2").PerformClick()
        ' Button2 reads the snapshots of the chosen record, by default the first row.
        Cycle(Function() Cells("DataGridView2").Length = 2)
        ' Snapshots start at 20008 (231) and 20028 (232), and the later one is listed first.
        Assert.Equal({"232", "231"}, Cells("DataGridView2", 0))
        ' Column 6 is 6 words into a snapshot: 20008 + 6 = 20014 and 20028 + 6 = 20034, each 500
        ' and shown with one decimal as 50.0.
        Assert.Equal({"50.0", "50.0"}, Cells("DataGridView2", 6))
        Find(Of Button)("Button3").PerformClick()
        Cycle(Function() Cells("DataGridView1").Length = 0)
        Assert.True(Common_6100N.ReadWriteData(1, 3, 20000, 1))
        Assert.Equal(0US, InData(0))
    End Sub

    <Fact>
    Public Sub TimeAdjustWritesTheChosenClock()
        Open("TimeAdjust")
        Find(Of DateTimePicker)("DateTimePicker1").Value = New Date(2031, 2, 3, 4, 5, 6)
        Find(Of Button)("Button1").PerformClick()
        Cycle(Function() Value("控制器时间秒") = "6")
        ' The first seven rows are year modulo 100, month, day, a 1 for this date, hour, minute
        ' and second.
        Assert.Equal({"31", "2", "3", "1", "4", "5", "6"}, Cells("DataGridView1").Take(7))
    End Sub

    <Fact>
    Public Sub CalibrationWritesTheFactorFromReferenceAndReading()
        Open("DataAdjust")
        ' Waits for both the current factor and the live reading, since the new factor is worked
        ' out from the reading.
        Cycle(Function() Value("UA2系数") = "1000" And Cells("DataGridView1", 2)(Adjust.UA2系数) = "231")
        Find(Of DataGridView)("DataGridView1").Rows(Adjust.UA2系数).Cells(3).Value = "220"
        Find(Of Button)("Button1").PerformClick()
        ' 220 × 1000 ÷ 231 ≈ 952
        Cycle(Function() Value("UA2系数") = "952")
        ' UB2 staying 0 shows the unedited row was given no factor.
        Assert.Equal("0", Value("UB2系数"))
    End Sub
End Class
