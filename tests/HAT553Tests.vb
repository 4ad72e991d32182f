''' <summary>
''' 替身控制器（stubs/controller/start.sh），经 USB 链路（hidraw 方式的伪终端）连接，测试类共用一个。
''' </summary>
Public Class HAT553StandIn
    Implements IDisposable
    Public ReadOnly Number, Hid, Log As String

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "Controllers.sln"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' 2000+7 额定电压 230，2400 开机延时 9；事件记录 2 条（第 1 条 A 电源合闸输出，第 2 条 B 电源合闸失败）
        Dim regs As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(regs, "2007=230" & vbLf & "2400=9" & vbLf & "10000=2" & vbLf & "10002=0" & vbLf & "10015=514" & vbLf)
        Dim out As String = Run(IO.Path.Combine(root, "stubs/controller/start.sh") & " HAT553 " & regs)
        Number = Text.RegularExpressions.Regex.Match(out, "stand-in (\d+)").Groups(1).Value
        Hid = Text.RegularExpressions.Regex.Match(out, "HID device:\s+(\S+)").Groups(1).Value
        Log = Text.RegularExpressions.Regex.Match(out, "log:\s+(\S+)").Groups(1).Value
        Me.Stop = IO.Path.Combine(root, "stubs/controller/start.sh") & " stop " & Number
    End Sub

    Private ReadOnly [Stop] As String

    Private Shared Function Run(ByVal cmd As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", cmd) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim out As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return out
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run([Stop])
    End Sub
End Class

<Collection("HAT553")>
Public Class HAT553Tests
    Implements IClassFixture(Of HAT553StandIn)

    Private ReadOnly Stub As HAT553StandIn
    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private WithEvents Closer As New Timer With {.Interval = 100, .Enabled = True}

    ''' <summary>主程序设置的共用状态：MDI 主窗口、标题标签、进度条、USB 链路</summary>
    Public Sub New(ByVal stub As HAT553StandIn)
        Me.Stub = stub
        Common.Frm_MDI = Mdi
        Common.TopLable = New Label
        Common.ProgressBar = New ToolStripProgressBar
        Common.ToolStripLabel4 = New ToolStripLabel
        Common.ToolStripTextBox4 = New ToolStripTextBox
        Common.fr = Nothing
        Common.ComCmd = New Common.Cmd
        Common.WorkNum = 0
        Common.Com_Err = False
        Common.ModAddr = 1
        Common.OperatePower = 1
        Common.InitValue(0) = "HAT553"
        Common.InitValue(1) = "0"
        Common.USB_Com = True
        USB_HID.DevicePath = stub.Hid
        Mdi.Show()
    End Sub

    ''' <summary>通讯循环弹出的提示框自动关掉</summary>
    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then f.Close()
        Next
    End Sub

    ''' <summary>主定时器走 passes 步</summary>
    Private Shared Sub Cycle(ByVal c As Common, ByVal passes As Integer)
        For i As Integer = 1 To passes
            c.Main_Cycle()
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>页面定时器（500 ms）跑几次</summary>
    Private Shared Sub Pump(ByVal ms As Integer)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Function Reg(ByVal addr As UShort) As UShort
        Assert.True(HAT553.Common_553.ReadWriteData(1, 3, addr, 1))
        Return HAT553.Define_553.InData(0)
    End Function

    Private Shared Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(Common.fr.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub TreeOpensEveryPageInTheMainWindow()
        Dim c As New HAT553.HAT553("HAT553")
        Dim tv As New TreeView
        c.LoadTree(tv)
        Assert.Equal(3, tv.Nodes.Count)
        tv.Nodes(2).Nodes.Add("数据校准", "数据校准")    '主程序 Ctrl+J、Z 加在第三个根下
        For Each page As String() In {({"交流电压", "Frm_ACVolt"}), ({"发电机组", "Frm_Gen"}), ({"通讯设置", "Frm_Communication"}), ({"实时监控", "frmWatch"}), ({"事件记录", "Frm_Event"}), ({"数据校准", "frmAdjust553"})}
            c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find(page(0), True)(0)))
            Assert.Equal(page(1), Common.fr.GetType().Name)
            Assert.Same(Mdi, Common.fr.MdiParent)
            Assert.True(Common.fr.Visible)
            If page(1) = "Frm_ACVolt" Then Assert.Equal("120%(264V)", Find(Of UserControl.EditConfig_)("EditConfig_1").CView)
            If page(1) = "Frm_Gen" Then Assert.Equal(1L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Next
        Common.fr.Close()
    End Sub

    <Fact>
    Public Sub SavedHAT553LTFileOpensWithItsValues()
        Dim c As New HAT553V.HAT553V("HAT553LT")
        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 77
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        Assert.True(c.SaveFile(file))
        Assert.Equal("HAT553LT", Xml.Linq.XDocument.Load(file).Descendants("ConName").First().Value)

        Dim d As New HAT553V.HAT553V("HAT553LT")
        Assert.Equal(5US, HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue)
        Assert.True(d.LoadFile(file))
        Assert.Equal(77US, HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue)
    End Sub

    <Fact>
    Public Sub ReadAndWriteConfiguration()
        Dim c As New HAT553.HAT553("HAT553")
        Common.ComCmd.RConfig = True
        Common.WorkNum = 2
        Cycle(c, 1)
        Assert.Equal(230US, HAT553.Define_553.BigConfig_2000.ConfigList(7).IndataValue)
        Assert.Equal(9US, HAT553.Define_553.BigConfig_2400.ConfigList(0).IndataValue)

        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 42
        Common.ComCmd.WConfig = True
        Common.WorkNum = 3
        Cycle(c, 1)
        Assert.Equal(42US, Reg(2401))
    End Sub

    <Fact>
    Public Sub MonitorShowsLiveValuesAndButtonsSwitchCoils()
        Dim c As New HAT553.HAT553("HAT553")
        Dim tv As New TreeView
        c.LoadTree(tv)
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find("实时监控", True)(0)))
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 1043, 24))   '控制器时间：年
        Cycle(c, 13)
        Pump(600)
        Assert.StartsWith("2024-", Find(Of Label)("Label21").Text)

        Dim lbl As Label = Find(Of Label)("Label12")                     'A 电源合闸 → 线圈 15000
        lbl.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lbl, {EventArgs.Empty})
        Cycle(c, 1)
        Assert.Contains("-05-3A-98-FF-00-", IO.File.ReadAllText(Stub.Log))
        Common.fr.Close()
        Assert.False(Common.ComCmd.RMonitorConfig)
    End Sub

    <Fact>
    Public Sub EventLogIsReadAndCleared()
        Dim c As New HAT553.HAT553("HAT553")
        Dim tv As New TreeView
        c.LoadTree(tv)
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find("事件记录", True)(0)))
        Dim grid As DataGridView = Find(Of DataGridView)("DataGridView1")
        Common.ComCmd.ReadEventLog = True
        Cycle(c, 13)
        Assert.Equal(2, grid.Rows.Count)
        Assert.Equal("B电源合闸失败", grid.Rows(0).Cells(1).Value)     '最新的在前
        Common.ComCmd.ClrEventLog = True
        Cycle(c, 13)
        Assert.Equal(0, grid.Rows.Count)
        Assert.Equal(0US, Reg(10000))
        Common.fr.Close()
    End Sub

    <Fact>
    Public Sub CommunicationPageWritesEachSetting()
        Dim c As New HAT553.HAT553("HAT553")
        Reg(3406)                                                        '通讯正常后按钮才可用
        Dim tv As New TreeView
        c.LoadTree(tv)
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find("通讯设置", True)(0)))
        For Each s As String() In {({"ComboBox3", "Button16", "3403", "1"}), ({"ComboBox1", "Button15", "3404", "1"}), ({"ComboBox5", "Button10", "3407", "2"}), ({"ComboBox6", "Button11", "3406", "1"})}
            Find(Of ComboBox)(s(0)).SelectedIndex = CInt(s(3)) - If(s(0) = "ComboBox1", 1, 0)
            Find(Of Button)(s(1)).PerformClick()
            Cycle(c, 1)
            Assert.Equal(CUShort(s(3)), Reg(CUShort(s(2))))
        Next
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 0))     '恢复遥调遥控使能
        Common.fr.Close()
        Assert.False(Common.ComCmd.RMonitorConfig)
    End Sub

    <Fact>
    Public Sub RefusedRemoteAccessWritesNothing()
        Dim c As New HAT553.HAT553("HAT553")
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 3))     '下位机：遥调遥控不使能
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 10001, 1))
        ReDim HAT553.Define_553.JZDataBuf(0)
        HAT553.Define_553.JZDataBuf(0) = 7
        Common.ComCmd.WriteJZData = 9000                                 '校准写入
        Cycle(c, 1)
        Common.ComCmd.ClrEventLog = True                                 '清除记录
        Common.WorkNum = 7
        Cycle(c, 1)
        Common.RemoteContorlFlag = 1                                     '遥控 A 电源合闸
        Common.ComCmd.RemoteControl = 1
        Common.WorkNum = 8
        Cycle(c, 1)
        Common.OperatePower = 2                                          '无权改通讯地址
        HAT553.Define_553.WriteModaddr = 5
        Common.WorkNum = 1
        Cycle(c, 1)
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 0))
        Assert.Equal(0US, Reg(0))
        Assert.Equal(1US, Reg(10001))
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 10001, 0))
        Assert.DoesNotContain("-05-3A-97-", IO.File.ReadAllText(Stub.Log))
        Assert.Equal(0US, HAT553.Define_553.WriteModaddr)
    End Sub
End Class
