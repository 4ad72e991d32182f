''' <summary>替身 HAT560N 与 HAT520N（USB 链路）：配置、实时数据、线圈、时钟、校准块、16 条事件记录</summary>
Public Class OldModelStandIns
    Implements IDisposable
    Public ReadOnly Hid560, Hid520, Log560 As String
    Private ReadOnly Stops As New List(Of String)

    Public Sub New()
        Hid560 = Start("HAT560N", "15=220" & vbLf & "102=1" & vbLf & "200=231" & vbLf & "c0=1" & vbLf & "300=&H2406" & vbLf & "301=&H0112" & vbLf &
                       "302=&H3045" & vbLf & "420=1000" & vbLf & "e0=&H1010" & vbLf & "e320=&H2405" & vbLf & "e321=&H2008" & vbLf, Log560)
        Hid520 = Start("HAT520N", "1001=7" & vbLf & "1601=3" & vbLf, Nothing)
    End Sub

    Private Function Start(ByVal model As String, ByVal regs As String, ByRef log As String) As String
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "Controllers.sln"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, regs)
        Dim sh As String = IO.Path.Combine(root, "stubs/controller/start.sh")
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", sh & " " & model & " " & file) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim out As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Stops.Add(sh & " stop " & Text.RegularExpressions.Regex.Match(out, "stand-in (\d+)").Groups(1).Value)
        log = Text.RegularExpressions.Regex.Match(out, "log:\s+(\S+)").Groups(1).Value
        Return Text.RegularExpressions.Regex.Match(out, "HID device:\s+(\S+)").Groups(1).Value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s As String In Stops
            Process.Start("bash", s).WaitForExit()
        Next
    End Sub
End Class

''' <summary>
''' HAT500 的旧型号：主窗口（默认实例，不显示，故不启动定时器）建树、打开页面（页面放在测试显示的 MDI 窗口里），
''' 测试代替定时器调用 MainF.HAT560_Main。弹出的模态窗口由 Answer 定时器回答（文件名，然后按确定；打印时取消）。
''' </summary>
Public Class HAT500OldModelsTests
    Implements IClassFixture(Of OldModelStandIns), IDisposable

    Private ReadOnly Stub As OldModelStandIns
    Private WithEvents Answer As New Timer With {.Interval = 100, .Enabled = True}
    Private FileName As String, Accept As Boolean = True
    Private F As HAT500.FrmMain
    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}

    Public Sub New(ByVal stub As OldModelStandIns)
        Me.Stub = stub
    End Sub

    ''' <summary>新建该型号的配置（ModelInit：数组、树、第一页），经 USB 连到替身并识别型号</summary>
    Private Sub Start(ByVal model As String, Optional ByVal hid As String = Nothing)
        F = HAT500.My.MyProject.Forms.FrmMain
        Mdi.Show()
        Common.Frm_MDI = Mdi : Common.TopLable = F.Label1 : Common.fr = Nothing
        Common.InitValue(0) = model : Common.InitValue(1) = "0" : Common.InitValue(2) = "USB"
        Common.OperatePower = 1 : Common.ComCmd = New Common.Cmd
        F.ModelInit()
        If hid Is Nothing Then Return
        USB_HID.DevicePath = hid
        Common.Com_Err = False
        HAT500.Common.OpenCom()
        HAT500.Common.ReadMoudleInfo()
        Assert.Equal(model, Common.ContrMonitorName)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer.Dispose()
        F.Dispose()
        Mdi.Dispose()
    End Sub

    Private Sub Answer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answer.Tick
        For Each m As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToArray()
            If FileName IsNot Nothing Then
                For Each cb As ComboBox In m.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                    cb.Text = FileName
                Next
            End If
            If m.AcceptButton IsNot Nothing And Accept Then CType(m.AcceptButton, Button).PerformClick() Else m.Close()
        Next
    End Sub

    ''' <summary>代替 TmrMain 推进通讯循环，直到条件成立</summary>
    Private Shared Function Cycle(ByVal done As Func(Of Boolean)) As Boolean
        Dim t As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > t
            HAT500.MainF.HAT560_Main()
            Application.DoEvents()
        Loop
        Return done()
    End Function

    Private Function Select_(ByVal ParamArray path() As Integer) As Form
        Dim n As TreeNode = F.TreeView1.Nodes(path(0))
        If path.Length > 1 Then n = n.Nodes(path(1))
        F.TreeView1.SelectedNode = n
        Return Common.fr
    End Function

    Private Shared Function Edit(ByVal page As Form, ByVal index As Integer) As Control
        Return CType(page, HAT500.Frm_OldConfig).TableLayoutPanel1.Controls.Cast(Of Control)().Single(Function(c) Equals(c.Tag, index))
    End Function

    <Fact>
    Public Sub NewConfigBuildsEachTreeAndItsPagesEditTheValues()
        Dim counts As New Dictionary(Of String, Integer) From {{"HAT520N", 4}, {"HAT530N", 5}, {"HAT560NBC", 8}, {"HAT560N", 8}}
        For Each model As String In counts.Keys
            Start(model)
            Assert.Equal(counts(model), F.TreeView1.Nodes(0).Nodes.Count)
            Assert.IsType(Of HAT500.Frm_OldConfig)(Common.fr)
        Next
        Dim shown As New List(Of Integer)                                     'HAT560：59 项每项恰在一页
        For k As Integer = 0 To 7
            shown.AddRange(CType(Select_(0, k), HAT500.Frm_OldConfig).TableLayoutPanel1.Controls.Cast(Of Control)().Where(Function(c) c.Tag IsNot Nothing).Select(Function(c) CInt(c.Tag)))
        Next
        Assert.Equal(Enumerable.Range(0, 59), shown.OrderBy(Function(i) i))
        Dim page As Form = Select_(0, 1)                                      '系统设置
        Assert.Equal("额定电压", page.Controls(0).Controls(0).Text)
        Edit(page, 15).Text = "240"
        CType(Edit(page, 33), ComboBox).SelectedIndex = 2
        Assert.Equal(240US, HAT500.Define.IndataConfig(15))
        Assert.Equal(2US, HAT500.Define.IndataConfig(33))

        F.打印PToolStripMenuItem.Available = True                             'HAT552 也隐藏打印
        F.HAT552ToolStripMenuItem.PerformClick()
        Assert.False(F.打印PToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub SaveAndOpenTheTextFile()
        Start("HAT560N")
        Edit(Select_(0, 1), 15).Text = "240"
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        F.ToolStripTextBox4.Text = file
        F.SaveToolStripButton.PerformClick()
        Assert.Contains("额定电压=240", IO.File.ReadAllLines(file))
        Edit(Common.fr, 15).Text = "1"
        FileName = file
        F.OpenToolStripButton.PerformClick()
        Assert.Equal(240US, HAT500.Define.IndataConfig(15))
        Assert.Equal("240", Edit(Select_(0, 1), 15).Text)
    End Sub

    <Fact>
    Public Sub ReadAndWriteTheConfigurationThroughTheCycle()
        Start("HAT560N", Stub.Hid560)
        Dim page As Form = Select_(0, 1)
        F.ToolStripButton1.PerformClick()                                     '读配置
        Assert.True(Cycle(Function() Not Common.ComCmd.RConfig))
        Assert.Equal(220US, HAT500.Define.IndataConfig(15))
        Assert.Equal(1US, HAT500.Define.IndataConfig(53))                     '第二段 HAT560_WConfig_Addr2 + 2
        Assert.Equal("220", Edit(page, 15).Text)
        Edit(page, 15).Text = "231"
        F.ToolStripButton2.PerformClick()                                     '写配置（确认）
        Assert.True(Cycle(Function() Not Common.ComCmd.WConfig))
        Assert.Contains("-06-00-0F-00-E7-", IO.File.ReadAllText(Stub.Log560))
    End Sub

    <Fact>
    Public Sub MonitorShowsLiveValuesAndSendsRemoteControl()
        Start("HAT560N", Stub.Hid560)
        Dim page As HAT500.Frm_实时 = Select_(1, 0)
        Assert.Equal("Frm_实时", page.Name)
        Assert.True(Cycle(Function() HAT500.Define.RealTimeData(0) = 231 And HAT500.Common.BitDataN(0, 0)))
        Assert.True(Cycle(Function() page.ListView1.Items(0).SubItems(1).Text = "231"))
        page.Button1.PerformClick()                                           '远控开机：线圈 0
        Assert.True(Cycle(Function() Common.ComCmd.RemoteControl = 0))
        Assert.Contains("-05-00-00-FF-00-", IO.File.ReadAllText(Stub.Log560))
    End Sub

    <Fact>
    Public Sub EventLogReadsEveryRecordAndClears()
        Start("HAT560N", Stub.Hid560)
        Dim page As HAT500.Frm_Event = Select_(1, 1)
        page.Button1.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.ReadEventLog))
        Assert.Equal(17, page.DataGridView1.RowCount)                         '16 条，最新在前
        Assert.StartsWith("2024/05/20", page.DataGridView1.Rows(0).Cells(0).Value)
        page.Button2.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.ClrEventLog))
        Assert.Equal(1, page.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub ClockAndCalibrationAreReadAndWritten()
        Start("HAT560N", Stub.Hid560)
        Dim clock As HAT500.Frm_Adjust = Select_(2, 0)
        Assert.True(Cycle(Function() clock.Label1.Text = "2024/06/01 12:30:45"))
        clock.Button1.PerformClick()                                          '写入电脑时间
        Assert.True(Cycle(Function() HAT500.Define.ZJDataTime(0) <> &H2406))
        Dim key As Reflection.MethodInfo = GetType(HAT500.FrmMain).GetMethod("FrmMain_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        key.Invoke(F, {F, New KeyPressEventArgs(ChrW(10))})                   'Ctrl+J Ctrl+Z：数据校准
        key.Invoke(F, {F, New KeyPressEventArgs(ChrW(26))})
        Dim adjust As HAT500.Frm_Adjust = Common.fr
        Assert.True(Cycle(Function() adjust.DataGridView1.Rows(0).Cells(1).Value = 1000))
        adjust.DataGridView1.Rows(2).Cells(2).Value = "1234"
        adjust.Button1.PerformClick()
        Assert.True(Cycle(Function() HAT500.Define.JZSJData(2) = 1234))
        Assert.Equal(1000US, HAT500.Define.JZSJData(0))
    End Sub

    <Fact>
    Public Sub HAT520NIsIdentifiedAndReadsItsBlocks()
        Start("HAT520N", Stub.Hid520)
        F.ToolStripButton1.PerformClick()
        Assert.True(Cycle(Function() Not Common.ComCmd.RConfig))
        Assert.Equal(7US, HAT500.Define.IndataConfig(HAT500.Define.PY_Timers + 1))
        Assert.Equal("3", Edit(Select_(0, 0), HAT500.Define.PY_Module + 1).Text)     '模块地址
    End Sub

    <Fact>
    Public Sub PrintListsEveryNameWithItsValue()
        Start("HAT520N")
        Accept = False
        F.打印PToolStripMenuItem.PerformClick()                               '打印对话框由 Answer 取消
        Assert.Equal("Controller Type=HAT520N", HAT500.PrintConfig.Lines(0))
        Assert.Equal(HAT500.Define.Config_Count + 1, HAT500.PrintConfig.Lines.Count)
        Assert.Equal("额定电压=230", HAT500.PrintConfig.Lines(HAT500.Define.PY_System + 2))
    End Sub
End Class
