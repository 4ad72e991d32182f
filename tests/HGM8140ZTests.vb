''' <summary>替身 HGM8140：1021 极数 4，1073 口令 318，2213 显示项 13 = 9，4000-4001 输入口1字符串 "A日"</summary>
Public Class HGM8140StandIn
    Inherits StandIn
    Public Sub New()
        MyBase.New("HGM8140", "1021=4 1073=318 2213=9 4000=65 4001=26085")
    End Sub
End Class

Public Class HGM8140ZTests
    Implements IClassFixture(Of HGM8140StandIn), IDisposable

    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private ReadOnly Tree As New TreeView
    Private ReadOnly Closer As New Dialogs(False)                            '通讯循环弹出的提示框自动关掉
    Private ReadOnly Contr As HGM8140Z.HGM8140Z

    ''' <summary>主程序 HGM9X00 设置的共用状态；页面由树的选中事件打开</summary>
    Public Sub New(ByVal stub As HGM8140StandIn)
        ResetLink(Mdi, stub)
        Mdi.Show()
        ' The HGM8140Z class is given the model name HGM8140 here.
        Contr = New HGM8140Z.HGM8140Z("HGM8140")
        Contr.LoadTree(Tree)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
        Mdi.Close()
    End Sub

    Private Function Open(ByVal key As String) As Form
        Contr.TreeViewEvents(New TreeViewEventArgs(Tree.Nodes.Find(key, True).Last()))
        Return Common.fr
    End Function

    Private Sub Cycle(ByVal done As Func(Of Boolean))
        Assert.True(Until(done, AddressOf Contr.Main_Cycle), "cycle")
    End Sub

    <Fact>
    Public Sub TreeHasTheSameKeysInThreeLanguages()
        Dim keys As New List(Of String)
        For Each lg As Common._Language In {Common._Language.Chinese, Common._Language.zh_TW, Common._Language.English}
            Common.Language = lg
            ' Rebuilding the tree for each language must keep the same node keys while texts
            ' change.
            Contr.LoadTree(Tree)
            keys.Add(String.Join(",", Tree.Nodes.Find("Gens", True).Concat(Tree.Nodes.Find("UserOutput5_6", True)).Select(Function(n) n.FullPath)))
        Next
        ' Chinese is set back because the other tests compare Chinese texts.
        Common.Language = Common._Language.Chinese
        Assert.Equal({"模块配置\发电,模块配置\继电器输出口设置\自定义组合输出5-6", "模塊配置\發電,模塊配置\繼電器輸出口設置\自定義組合輸出5-6",
                      "Module\Generator,Module\Relay Outputs\User Defined Combined 5-6"}, keys)
    End Sub

    <Fact>
    Public Sub FivePagesShowAndEditTheirValues()
        BigConfig_1000.ConfigList(21).IndataValue = 4
        Open("Gens")
        ' The page shows block 1000 entry 21 set just above.
        Assert.Equal(4L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 6

        BigConfig_1000.ConfigList(Config_1000.水温类型).IndataValue = 2
        Open("TemperatureSensor")
        ' Opening the next page has committed the last page's edit: 6 typed on Gens is now in
        ' entry 21.
        Assert.Equal(6US, BigConfig_1000.ConfigList(21).IndataValue)
        Assert.True(Find(Of Button)("Button1").Enabled)
        Find(Of ComboBox)("ComboBox1").SelectedIndex = 0
        ' Index 0 disables the curve button and is committed as type 0 when UserOutput3 opens.
        Assert.False(Find(Of Button)("Button1").Enabled)

        BigConfig_UserOutput_2700.ConfigList(Config_UserOutput_2700.有效时间段3).IndataValue = 5
        Open("UserOutput3")
        Assert.Equal(0US, BigConfig_1000.ConfigList(Config_1000.水温类型).IndataValue)
        ' Period 3 = 5 has bit 2 set, shown by CheckBox3; ticking CheckBox2 adds bit 1, giving 7.
        Assert.True(Find(Of CheckBox)("CheckBox3").Checked)
        Find(Of CheckBox)("CheckBox2").Checked = True

        BigConfig_UserOutput_2700.ConfigList(Config_UserOutput_2700.自定义组合输出3或输出1内容).IndataValue = 2
        Open("UserOutput3_4")
        Assert.Equal(7US, BigConfig_UserOutput_2700.ConfigList(Config_UserOutput_2700.有效时间段3).IndataValue)
        ' ComboBox57 uses the stored value as its index.
        Assert.Equal(2, Find(Of ComboBox)("ComboBox57").SelectedIndex)
        Find(Of ComboBox)("ComboBox57").SelectedIndex = 5

        BigConfig_IP_2500.ConfigList(Config_IP_2500.服务器IP地址1).IndataValue = 10
        Open("MasterSlave")
        Assert.Equal(5US, BigConfig_UserOutput_2700.ConfigList(Config_UserOutput_2700.自定义组合输出3或输出1内容).IndataValue)
        Assert.Equal(10L, Find(Of UserControl.IpAddr)("IpAddr5").Addr1)
        Find(Of UserControl.IpAddr)("IpAddr5").Addr1 = 20
        Common.fr.Close()
        ' Closing the last page commits its IP edit.
        Assert.Equal(20US, BigConfig_IP_2500.ConfigList(Config_IP_2500.服务器IP地址1).IndataValue)
    End Sub

    <Fact>
    Public Sub SavedFileOpensWithItsValuesOnTheOpenPage()
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        Open("Gens")
        Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 6
        Config_String.开关量输入口1显示字符串 = "油压"
        Assert.True(Contr.SaveFile(file))
        Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 10
        Config_String.开关量输入口1显示字符串 = ""
        Assert.True(Contr.LoadFile(file))
        Assert.Equal(6L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        ' Loading restores both the open page and the shared configuration behind it.
        Assert.Equal(6US, BigConfig_1000.ConfigList(21).IndataValue)
        Assert.Equal("油压", Config_String.开关量输入口1显示字符串)
    End Sub

    <Fact>
    Public Sub ConvertedTextFileIsSavedAsNumberedHgm()
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' With old_1.hgm already there, the converted file must take the next number, old_2.hgm.
        IO.File.WriteAllText(IO.Path.Combine(dir, "old_1.hgm"), "")
        Open("Gens")
        ' 第 i 项在 i*5+11 起的 5 个字符：第 21 项（发电机极数）为 8
        Dim text As String = "HGM6100U00" & String.Concat(Enumerable.Range(0, 170).Select(Function(i) If(i = 21, "    8", "    0")))
        Assert.True(Contr.ConvertConfigFile(IO.Path.Combine(dir, "old.txt"), text))
        ' The file numbers items from 1, so item 21 is written as N0022.
        Assert.Contains("<N0022 Value=""8"" />", IO.File.ReadAllText(IO.Path.Combine(dir, "old_2.hgm")))
    End Sub

    <Fact>
    Public Sub ReadFillsThePageAndWriteSendsTheChangedWord()
        Open("Gens")
        RealTimeData(Monitor.软件版本) = 0                                   '版本字未读
        ' Waits for the loop to leave state 1 so the read request below is not cleared.
        Cycle(Function() Common.WorkNum = 2)
        Common.ComCmd.RConfig = True
        Cycle(Function() Not Common.ComCmd.RConfig)
        Assert.Equal(4L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Assert.Equal("A日", Config_String.开关量输入口1显示字符串)
        ' 版本字未读（0 < 15）：显示块只读 13 个字，第 13 项不取替身的 9
        Assert.Equal(0US, BigConfig_Display_2200.ConfigList(13).IndataValue)

        Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 12
        Common.CancelFlag = False      '上一次写入被取消过
        Common.ComCmd.WConfig = True
        Cycle(Function() Not Common.ComCmd.WConfig)
        ' Reading 1021 directly shows 12 reached the controller.
        Assert.True(Common_6100N.ReadWriteData(1, 3, 1021, 1))
        Assert.Equal(12US, InData(0))
    End Sub
End Class
