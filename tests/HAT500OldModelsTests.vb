''' <summary>替身 HAT560N 与 HAT520N（USB 链路）：配置、实时数据、线圈、时钟、校准块、16 条事件记录</summary>
Public Class HAT560NStandIn
    Inherits StandIn
    Public Sub New()
        ' The tests below assert values that appear in this list: 220 for configuration item 15,
        ' 231 as the first live value, 1000 as the first calibration value, and &H2406 as the
        ' first clock word before the clock is written.
        MyBase.New("HAT560N", "15=220 102=1 200=231 c0=1 300=&H2406 301=&H0112 302=&H3045 420=1000 e0=&H1010 e320=&H2405 e321=&H2008")
    End Sub
End Class

Public Class HAT520NStandIn
    Inherits StandIn
    Public Sub New()
        ' Only two values are given; HAT520NIsIdentifiedAndReadsItsBlocks expects them back as 7
        ' in the timers block and 3 as the module address after a configuration read.
        MyBase.New("HAT520N", "1001=7 1601=3")
    End Sub
End Class

''' <summary>
''' HAT500 的旧型号：主窗口（默认实例，不显示，故不启动定时器）建树、打开页面（页面放在测试显示的 MDI 窗口里），
''' 测试代替定时器调用 MainF.HAT560_Main。弹出的模态窗口填上文件名后按确定（打印时取消）。
''' </summary>
Public Class HAT500OldModelsTests
    Implements IClassFixture(Of HAT560NStandIn), IClassFixture(Of HAT520NStandIn), IDisposable

    Private ReadOnly Stub560 As HAT560NStandIn, Stub520 As HAT520NStandIn
    ''' <summary>
    ''' Accepts every modal window that pops up; a test sets FileName before Open and sets Accept =
    ''' False so the print dialog is cancelled.
    ''' </summary>
    Private ReadOnly Answer As New Dialogs(True)
    ''' <summary>
    ''' Assigned only in Start, so Dispose works only because every test here calls Start first.
    ''' </summary>
    Private F As HAT500.FrmMain
    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}

    Public Sub New(ByVal stub560 As HAT560NStandIn, ByVal stub520 As HAT520NStandIn)
        Me.Stub560 = stub560
        Me.Stub520 = stub520
    End Sub

    ''' <summary>新建该型号的配置（ModelInit：数组、树、第一页），经 USB 连到替身并识别型号</summary>
    Private Sub Start(ByVal model As String, Optional ByVal stub As StandIn = Nothing)
        ' The My.Forms default instance is disposed in Dispose, so the next access creates a fresh
        ' main window for the next test.
        F = HAT500.My.MyProject.Forms.FrmMain
        Mdi.Show()
        ' Even without a stub the link is reset against Stub560, but the method returns before
        ' OpenCom, so the file-only tests never exchange frames.
        ResetLink(Mdi, If(stub, Stub560))
        Common.TopLable = F.Label1
        ' Must be set before ModelInit, because the tree it builds depends on the model (four
        ' config nodes for HAT520N, eight for HAT560N in the first test).
        Common.InitValue(0) = model : Common.InitValue(2) = "USB"
        F.ModelInit()
        If stub Is Nothing Then Return
        HAT500.Common.OpenCom()
        HAT500.Common.ReadMoudleInfo()
        Assert.Equal(model, Common.ContrMonitorName)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer.Dispose()
        F.Dispose()
        Mdi.Dispose()
    End Sub

    ''' <summary>代替 TmrMain 推进通讯循环，直到条件成立</summary>
    Private Shared Function Cycle(ByVal done As Func(Of Boolean)) As Boolean
        ' Until calls HAT560_Main repeatedly and reports whether done became true; the main window
        ' is never shown, so its timer never runs and only these calls advance the link.
        Return Until(done, AddressOf HAT500.MainF.HAT560_Main)
    End Function

    ''' <summary>
    ''' path(0) picks a top-level node and an optional path(1) picks its child; for example,
    ''' Select_(0, 1) opens the system settings page.
    ''' </summary>
    Private Function Select_(ByVal ParamArray path() As Integer) As Form
        Dim n As TreeNode = F.TreeView1.Nodes(path(0))
        If path.Length > 1 Then n = n.Nodes(path(1))
        ' Setting SelectedNode runs the tree's selection handling, which opens the page; the page
        ' is then read back through Common.fr.
        F.TreeView1.SelectedNode = n
        Return Common.fr
    End Function

    Private Shared Function Edit(ByVal page As Form, ByVal index As Integer) As Control
        ' Each editor on an Frm_OldConfig page carries its configuration index in Tag; Single
        ' fails the test if no editor has that index or if several do.
        Return CType(page, HAT500.Frm_OldConfig).TableLayoutPanel1.Controls.Cast(Of Control)().Single(Function(c) Equals(c.Tag, index))
    End Function

    <Fact>
    Public Sub NewConfigBuildsEachTreeAndItsPagesEditTheValues()
        ' HAT560N is the last key, so the page loop below runs on its tree.
        Dim counts As New Dictionary(Of String, Integer) From {{"HAT520N", 4}, {"HAT530N", 5}, {"HAT560NBC", 8}, {"HAT560N", 8}}
        For Each model As String In counts.Keys
            Start(model)
            Assert.Equal(counts(model), F.TreeView1.Nodes(0).Nodes.Count)
            Assert.IsType(Of HAT500.Frm_OldConfig)(Common.fr)
        Next
        Dim shown As New List(Of Integer)                                     'HAT560：59 项每项恰在一页
        For k As Integer = 0 To 7
            ' Controls without a Tag are skipped; each tagged editor contributes its index.
            shown.AddRange(CType(Select_(0, k), HAT500.Frm_OldConfig).TableLayoutPanel1.Controls.Cast(Of Control)().Where(Function(c) c.Tag IsNot Nothing).Select(Function(c) CInt(c.Tag)))
        Next
        ' Comparing the sorted list with 0..58 fails both on a missing index and on an index shown
        ' on two pages.
        Assert.Equal(Enumerable.Range(0, 59), shown.OrderBy(Function(i) i))
        Dim page As Form = Select_(0, 1)                                      '系统设置
        Assert.Equal("额定电压", page.Controls(0).Controls(0).Text)
        ' Typing into the editor updates IndataConfig at once, with no apply step; for the combo,
        ' the selected index becomes the stored value.
        Edit(page, 15).Text = "240"
        CType(Edit(page, 33), ComboBox).SelectedIndex = 2
        Assert.Equal(240US, HAT500.Define.IndataConfig(15))
        Assert.Equal(2US, HAT500.Define.IndataConfig(33))

        ' The item is made visible first, so the assertion shows that the click hides it.
        F.打印PToolStripMenuItem.Available = True                             'HAT552 也隐藏打印
        F.HAT552ToolStripMenuItem.PerformClick()
        Assert.False(F.打印PToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub SaveAndOpenTheTextFile()
        Start("HAT560N")
        Edit(Select_(0, 1), 15).Text = "240"
        ' GetTempFileName creates an empty file; appending ".hgm" gives a new path next to it.
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        F.ToolStripTextBox4.Text = file
        F.SaveToolStripButton.PerformClick()
        Assert.Contains("额定电压=240", IO.File.ReadAllLines(file))
        ' Overwritten with 1 on the still-open page, so only a real load can bring back 240.
        Edit(Common.fr, 15).Text = "1"
        Answer.FileName = file
        F.OpenToolStripButton.PerformClick()
        Assert.Equal(240US, HAT500.Define.IndataConfig(15))
        ' The page is reopened to show that the editor, not just the array, holds the loaded
        ' value.
        Assert.Equal("240", Edit(Select_(0, 1), 15).Text)
    End Sub

    <Fact>
    Public Sub ReadAndWriteTheConfigurationThroughTheCycle()
        Start("HAT560N", Stub560)
        Assert.True(HAT500.Common.ReadWriteData(Common.ModAddr, 3, 40, 150))  'USB 分两帧（93 + 57）读，第一帧的 102 还在
        Assert.Equal(1US, HAT500.Define.InData(62))
        Dim page As Form = Select_(0, 1)
        F.ToolStripButton1.PerformClick()                                     '读配置
        ' RConfig stays set until the cycle has finished the read; Cycle returns False if it never
        ' clears.
        Assert.True(Cycle(Function() Not Common.ComCmd.RConfig))
        Assert.Equal(220US, HAT500.Define.IndataConfig(15))
        Assert.Equal(1US, HAT500.Define.IndataConfig(53))                     '第二段 HAT560_WConfig_Addr2 + 2
        Assert.Equal("220", Edit(page, 15).Text)
        Edit(page, 15).Text = "231"
        ' The confirmation prompt is accepted by Answer.
        F.ToolStripButton2.PerformClick()                                     '写配置（确认）
        Assert.True(Cycle(Function() Not Common.ComCmd.WConfig))
        ' Frames gives the exchanged frames as hex text: function 06 writes register 0x000F (15)
        ' with 0x00E7 (231), the value typed into item 15.
        Assert.Contains("-06-00-0F-00-E7-", Stub560.Frames())
    End Sub

    <Fact>
    Public Sub MonitorShowsLiveValuesAndSendsRemoteControl()
        Start("HAT560N", Stub560)
        Dim page As HAT500.Frm_实时 = Select_(1, 0)
        Assert.Equal("Frm_实时", page.Name)
        Assert.True(Cycle(Function() HAT500.Define.RealTimeData(0) = 231 And HAT500.Common.BitDataN(0, 0)))
        Assert.True(Cycle(Function() page.ListView1.Items(0).SubItems(1).Text = "231"))
        page.Button1.PerformClick()                                           '远控开机：线圈 0
        Assert.True(Cycle(Function() Common.ComCmd.RemoteControl = 0))
        ' Function 05 on coil 0 with FF00, the standard Modbus "on" value.
        Assert.Contains("-05-00-00-FF-00-", Stub560.Frames())
    End Sub

    <Fact>
    Public Sub EventLogReadsEveryRecordAndClears()
        Start("HAT560N", Stub560)
        Dim page As HAT500.Frm_Event = Select_(1, 1)
        page.Button1.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.ReadEventLog))
        ' Sixteen records plus one more row; after clearing, only that one row remains.
        Assert.Equal(17, page.DataGridView1.RowCount)                         '16 条，最新在前
        Assert.StartsWith("2024/05/20", page.DataGridView1.Rows(0).Cells(0).Value)
        page.Button2.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.ClrEventLog))
        Assert.Equal(1, page.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub ClockAndCalibrationAreReadAndWritten()
        Start("HAT560N", Stub560)
        Dim clock As HAT500.Frm_Adjust = Select_(2, 0)
        Assert.True(Cycle(Function() clock.Label1.Text = "2024/06/01 12:30:45"))
        clock.Button1.PerformClick()                                          '写入电脑时间
        Assert.True(Cycle(Function() HAT500.Define.ZJDataTime(0) <> &H2406))
        ' FrmMain_KeyPress is non-public, so it is called through reflection; the two keys must
        ' arrive in this order to open calibration.
        Dim key As Reflection.MethodInfo = GetType(HAT500.FrmMain).GetMethod("FrmMain_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        key.Invoke(F, {F, New KeyPressEventArgs(ChrW(10))})                   'Ctrl+J Ctrl+Z：数据校准
        key.Invoke(F, {F, New KeyPressEventArgs(ChrW(26))})
        Dim adjust As HAT500.Frm_Adjust = Common.fr
        Assert.True(Cycle(Function() adjust.DataGridView1.Rows(0).Cells(1).Value = 1000))
        ' Column 2 of row 2 is edited; the read-back must show 1234 there while row 0 keeps 1000.
        adjust.DataGridView1.Rows(2).Cells(2).Value = "1234"
        adjust.Button1.PerformClick()
        Assert.True(Cycle(Function() HAT500.Define.JZSJData(2) = 1234))
        Assert.Equal(1000US, HAT500.Define.JZSJData(0))
    End Sub

    <Fact>
    Public Sub HAT520NIsIdentifiedAndReadsItsBlocks()
        Start("HAT520N", Stub520)
        F.ToolStripButton1.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.RConfig))
        Assert.Equal(7US, HAT500.Define.IndataConfig(HAT500.Define.PY_Timers + 1))
        Assert.Equal("3", Edit(Select_(0, 0), HAT500.Define.PY_Module + 1).Text)     '模块地址
    End Sub

    <Fact>
    Public Sub PrintListsEveryNameWithItsValue()
        ' Without a stub, printing uses the values that ModelInit set up, with no link.
        Start("HAT520N")
        Answer.Accept = False
        F.打印PToolStripMenuItem.PerformClick()                               '打印对话框由 Answer 取消
        Assert.Equal("Controller Type=HAT520N", HAT500.PrintConfig.Lines(0))
        ' One header line plus one line per configuration item.
        Assert.Equal(HAT500.Define.Config_Count + 1, HAT500.PrintConfig.Lines.Count)
        ' Line i + 1 holds item i, so this checks item PY_System + 1 with its value of 230.
        Assert.Equal("额定电压=230", HAT500.PrintConfig.Lines(HAT500.Define.PY_System + 2))
    End Sub
End Class
