''' <summary>替身 HAT553：2000+7 额定电压 230，2400 开机延时 9；事件记录 10 条（第 2 条 B 电源合闸失败，其余 A 电源合闸输出）</summary>
Public Class HAT553StandIn
    Inherits StandIn
    Public Sub New()
        MyBase.New("HAT553", "2007=230 2400=9 10000=10 10002=0 10015=514")
    End Sub
End Class

Public Class HAT553Tests
    Implements IClassFixture(Of HAT553StandIn), IDisposable

    Private ReadOnly Stub As HAT553StandIn
    ''' <summary>
    ''' Pages opened from the tree must become MDI children of this form, and the tree test checks
    ''' MdiParent against it.
    ''' </summary>
    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private ReadOnly Closer As New Dialogs(False)                            '通讯循环弹出的提示框自动关掉

    ''' <summary>主程序设置的共用状态：MDI 主窗口、标题标签、进度条、USB 链路</summary>
    Public Sub New(ByVal stub As HAT553StandIn)
        Me.Stub = stub
        ResetLink(Mdi, stub)
        Common.InitValue(0) = "HAT553"
        Mdi.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The dialog closer goes first so automatic closing ends, then closing the MDI parent also
        ' closes any page still open inside it.
        Closer.Dispose()
        Mdi.Close()
    End Sub

    ''' <summary>主定时器走 passes 步</summary>
    Private Shared Sub Cycle(ByVal c As Common, ByVal passes As Integer)
        ' Each pass runs one step of the controller's communication state machine, then DoEvents
        ' lets page timers and queued UI messages run; tests pass 13 where a read needs several
        ' frames.
        For i As Integer = 1 To passes
            c.Main_Cycle()
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function Reg(ByVal addr As UShort) As UShort
        Assert.True(HAT553.Common_553.ReadWriteData(1, 3, addr, 1))
        Return HAT553.Define_553.InData(0)
    End Function

    <Fact>
    Public Sub TreeOpensEveryPageInTheMainWindow()
        Dim c As New HAT553.HAT553("HAT553")
        Dim tv As New TreeView
        c.LoadTree(tv)
        Assert.Equal(3, tv.Nodes.Count)
        ' LoadTree builds three roots, and the calibration node is added under the third by hand,
        ' the way the main program adds it on its shortcut.
        tv.Nodes(2).Nodes.Add("数据校准", "数据校准")    '主程序 Ctrl+J、Z 加在第三个根下
        ' Each pair is a tree key and the expected type name of the page it opens; Find searches
        ' every level and the first match is used.
        For Each page As String() In {({"交流电压", "Frm_ACVolt"}), ({"发电机组", "Frm_Gen"}), ({"通讯设置", "Frm_Communication"}), ({"实时监控", "frmWatch"}), ({"事件记录", "Frm_Event"}), ({"数据校准", "frmAdjust553"})}
            c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find(page(0), True)(0)))
            Assert.Equal(page(1), Common.fr.GetType().Name)
            Assert.Same(Mdi, Common.fr.MdiParent)
            Assert.True(Common.fr.Visible)
            If page(1) = "Frm_ACVolt" Then Assert.Equal("120%(264V)", Find(Of UserControl.EditConfig_)("EditConfig_1").CView)
            If page(1) = "Frm_Gen" Then Assert.Equal(1L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Next
        ' Closes the last page so the next test starts without an open child in the shared window.
        Common.fr.Close()
    End Sub

    <Fact>
    Public Sub SavedHAT553LTFileOpensWithItsValues()
        Dim c As New HAT553V.HAT553V("HAT553LT")
        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 77
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        Assert.True(c.SaveFile(file))
        ' The saved file is XML whose ConName element carries the model name.
        Assert.Equal("HAT553LT", Xml.Linq.XDocument.Load(file).Descendants("ConName").First().Value)

        Dim d As New HAT553V.HAT553V("HAT553LT")
        ' Constructing a second instance resets the shared 2400 block, so entry 1 is back at 5 and
        ' the later 77 can only have come from the file.
        Assert.Equal(5US, HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue)
        Assert.True(d.LoadFile(file))
        Assert.Equal(77US, HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue)
    End Sub

    <Fact>
    Public Sub ReadAndWriteConfiguration()
        Dim c As New HAT553.HAT553("HAT553")
        Common.ComCmd.RConfig = True
        Common.WorkNum = 2
        ' RConfig with WorkNum 2 makes one pass read the configuration; the list index is the
        ' register minus the block base, e.g. 2007 − 2000 = 7 and 2400 − 2400 = 0.
        Cycle(c, 1)
        Assert.Equal(230US, HAT553.Define_553.BigConfig_2000.ConfigList(7).IndataValue)
        Assert.Equal(9US, HAT553.Define_553.BigConfig_2400.ConfigList(0).IndataValue)

        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 42
        Common.ComCmd.WConfig = True
        Common.WorkNum = 3
        ' WConfig with WorkNum 3 writes the blocks; entry 1 of the 2400 block lands in register
        ' 2401, read back as 42.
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
        ' Thirteen passes plus pumping let the monitor page's timer refresh the controller time,
        ' whose year was just written as 24.
        Cycle(c, 13)
        Pump(600)
        Assert.StartsWith("2024-", Find(Of Label)("Label21").Text)

        Dim lbl As Label = Find(Of Label)("Label12")                     'A 电源合闸 → 线圈 15000
        ' Label has no PerformClick, so its protected OnClick is invoked through reflection.
        lbl.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lbl, {EventArgs.Empty})
        Cycle(c, 1)
        Assert.Contains("-05-3A-98-FF-00-", Stub.Frames())
        Common.fr.Close()
        ' Closing the monitor page clears the request that kept monitor data being read.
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
        Assert.Equal(10, grid.Rows.Count)                                  '130 个寄存器，分帧读
        ' With 10 rows newest first, record 2 counted from the oldest sits at index 10 − 2 = 8.
        Assert.Equal("B电源合闸失败", grid.Rows(8).Cells(1).Value)     '最新的在前
        Common.ComCmd.ClrEventLog = True
        Cycle(c, 13)
        Assert.Equal(0, grid.Rows.Count)
        ' Register 10000 read back as 0 confirms the clear reached the controller, not only the
        ' grid.
        Assert.Equal(0US, Reg(10000))
        Common.fr.Close()
    End Sub

    <Fact>
    Public Sub CommunicationPageWritesEachSettingAndThePCTime()
        Dim c As New HAT553.HAT553("HAT553")
        ' One successful read sets the communication state that the page's buttons depend on.
        Reg(3406)                                                        '通讯正常后按钮才可用
        Dim tv As New TreeView
        c.LoadTree(tv)
        c.TreeViewEvents(New TreeViewEventArgs(tv.Nodes.Find("通讯设置", True)(0)))
        ' Each entry is combo box, its write button, target register and the value expected there.
        For Each s As String() In {({"ComboBox3", "Button16", "3403", "1"}), ({"ComboBox1", "Button15", "3404", "1"}), ({"ComboBox5", "Button10", "3407", "2"}), ({"ComboBox6", "Button11", "3406", "1"})}
            ' ComboBox1 starts at value 1, so its index is value − 1 (1 → 0); the others use the
            ' value as index (ComboBox5: 2 → 2).
            Find(Of ComboBox)(s(0)).SelectedIndex = CInt(s(3)) - If(s(0) = "ComboBox1", 1, 0)
            Find(Of Button)(s(1)).PerformClick()
            Cycle(c, 1)
            Assert.Equal(CUShort(s(3)), Reg(CUShort(s(2))))
        Next
        ' The last entry wrote 1 to 3406, which has to be set back to 0 before the time write
        ' below.
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 0))     '恢复遥调遥控使能
        Find(Of Button)("PCTime_Command").PerformClick()
        Cycle(c, 1)
        ' The year word goes out to 0x0413 = 1043 as two hex digits of the year modulo 100.
        Assert.Contains(String.Format("-06-04-13-00-{0:X2}-", Now.Year Mod 100), Stub.Frames())    '电脑时间：1043 年 … 1049 秒
        Assert.Contains("-06-04-19-", Stub.Frames())
        Common.fr.Close()
        Assert.False(Common.ComCmd.RMonitorConfig)
    End Sub

    <Fact>
    Public Sub RefusedRemoteAccessWritesNothing()
        Dim c As New HAT553.HAT553("HAT553")
        ' Register 10001 is set to 1 as a marker that must survive the refused clear.
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 3))     '下位机：遥调遥控不使能
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 10001, 1))
        ReDim HAT553.Define_553.JZDataBuf(0)
        HAT553.Define_553.JZDataBuf(0) = 7
        Common.ComCmd.WriteJZData = 9000                                 '校准写入
        ' Each request is run for one pass; WorkNum 7, 8 and 1 select the clear, remote-control
        ' and address states.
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
        ' Remote access is enabled again before reading back, so the checks see the registers as
        ' the refused requests left them.
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 3406, 0))
        Assert.Equal(0US, Reg(0))
        Assert.Equal(1US, Reg(10001))
        ' Restores 10001 for the other tests sharing this fixture.
        Assert.True(HAT553.Common_553.ReadWriteData(1, 6, 10001, 0))
        Assert.DoesNotContain("-05-3A-97-", Stub.Frames())
        ' WriteModaddr back at 0 shows the address request was consumed without writing at
        ' operator level 2.
        Assert.Equal(0US, HAT553.Define_553.WriteModaddr)
    End Sub
End Class
