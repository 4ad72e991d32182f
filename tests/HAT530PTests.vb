''' <summary>替身控制器 HAT530P：实时数据 5 一路 UAB = 381、8 一路 UA = 221</summary>
Public Class HAT530PStandIn
    Inherits StandIn
    Public Sub New()
        MyBase.New("HAT530P", "5=381 8=221")
    End Sub
End Class

''' <summary>主程序的做法：MDI 主窗口里的导航树，选中节点交给 TreeViewEvents，定时器调用 Main_Cycle。</summary>
Public Class HAT530PTests
    Implements IClassFixture(Of HAT530PStandIn), IDisposable

    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private ReadOnly Tree As New TreeView
    Private ReadOnly Contr As HAT530P.HAT530P
    ''' <summary>
    ''' Dialogs(False) dismisses any prompt the communication cycle raises.
    ''' </summary>
    Private ReadOnly Closer As New Dialogs(False)                            '通讯循环弹出的提示框自动关掉

    Public Sub New(ByVal stub As HAT530PStandIn)
        ResetLink(Mdi, stub)
        Common.InitValue(0) = "HAT530P"
        Mdi.Controls.Add(Tree)
        Contr = New HAT530P.HAT530P("HAT530P", True)
        ' Every tree selection is forwarded to TreeViewEvents, which opens the page into
        ' Common.fr.
        AddHandler Tree.AfterSelect, Sub(s, e) Contr.TreeViewEvents(e)
        Mdi.Show()
        ' Loading the tree opens Frm_Module as the first page, which the first test checks.
        Contr.LoadTree(Tree)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Dispose()
        Mdi.Close()
    End Sub

    Private Sub Open(ByVal key As String)
        ' Find searches all levels by key; indexing (0) throws if no node has that key.
        Tree.SelectedNode = Tree.Nodes.Find(key, True)(0)
    End Sub

    ''' <summary>主程序：WorkNum 2 读、3 写，然后主定时器走 passes 步</summary>
    Private Sub Cycle(ByVal workNum As Byte, ByVal passes As Integer)
        Common.WorkNum = workNum
        For i As Integer = 1 To passes
            Contr.Main_Cycle()
            ' DoEvents lets page handlers run between passes.
            Application.DoEvents()
        Next
    End Sub

    Private Shared Sub SetReg(ByVal addr As UShort, ByVal value As UShort)
        ' Function 6 on address 1 writes a single register directly, bypassing the pages.
        Assert.True(HAT530P.Common_530P.ReadWriteData(1, 6, addr, value))
    End Sub

    Private Shared Function Reg(ByVal addr As UShort) As UShort
        Assert.True(HAT530P.Common_530P.ReadWriteData(1, 3, addr, 1))
        Return HAT530P.Define_530P.InData(0)
    End Function

    <Fact>
    Public Sub TreeOpensFivePagesThatShowAndEditTheirValues()
        Assert.Equal("Frm_Module", Common.fr.GetType().Name)
        ' Index 3 is stored as 3 in BigConfig_System item 0, checked after the loop.
        Find(Of ComboBox)("ComboBox1").SelectedIndex = 3                   '供电系统 3P3W
        For Each page As String() In {({"定时开停机设置", "Frm_Timers"}), ({"电压", "Frm_Voltage"}), ({"频率", "Frm_Frequency"}), ({"实时监控", "Frm_Monitor"}), ({"模块设置", "Frm_Module"})}
            Open(page(0))
            Assert.Equal(page(1), Common.fr.GetType().Name)
            Assert.Same(Mdi, Common.fr.MdiParent)
            If page(1) = "Frm_Voltage" Then
                Assert.Equal(230L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
                Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 240
            End If
        Next
        ' The edits made on pages that are now closed remain in the configuration blocks.
        Assert.Equal(3US, HAT530P.Define_530P.BigConfig_System.ConfigList(0).IndataValue)
        Assert.Equal(240US, HAT530P.Define_530P.BigConfig_System.ConfigList(1).IndataValue)
        Assert.Equal(3, Find(Of ComboBox)("ComboBox1").SelectedIndex)
    End Sub

    <Fact>
    Public Sub SavedFileOpensWithTheSameValues()
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        ' This checkbox is stored as 1 in BigConfig_Module item 5.
        Find(Of CheckBox)("CheckBox3").Checked = True                       '上电等待
        HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue = 120
        Assert.True(Contr.SaveFile(file))
        ' Both values are changed after saving, so only LoadFile can restore them.
        HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue = 90
        Find(Of CheckBox)("CheckBox3").Checked = False
        Assert.True(Contr.LoadFile(file))
        Assert.Equal(120US, HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue)
        Assert.Equal(1US, HAT530P.Define_530P.BigConfig_Module.ConfigList(5).IndataValue)
        Assert.True(Find(Of CheckBox)("CheckBox3").Checked)
    End Sub

    <Fact>
    Public Sub ReadFromControllerFillsThePages()
        ' The voltage page shows register 1101 through EditConfig_1, and the module page shows
        ' register 1600 as ComboBox3's index.
        SetReg(1101, 220) : SetReg(1600, 2)                                '额定电压、优先级
        Open("电压")
        Common.ComCmd.RConfig = True
        Cycle(2, 1)
        Assert.Equal(220L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Find(Of UserControl.EditConfig_)("EditConfig_1").CValue = 225      '改过的值经过模态对话框（Mono 借此切换 Enabled）仍在
        ' Closer dismisses this box.
        MsgBox("")
        Assert.Equal(225US, HAT530P.Define_530P.BigConfig_System.ConfigList(1).IndataValue)
        Open("模块设置")
        Assert.Equal(2, Find(Of ComboBox)("ComboBox3").SelectedIndex)   '互为备用
    End Sub

    <Fact>
    Public Sub WriteSendsTheChangedValues()
        Find(Of ComboBox)("ComboBox5").SelectedIndex = 2                   'XK三段式
        ' Flags left by earlier tests are reset, and the page is hidden and shown again so it
        ' refreshes before the write.
        Common.ReadValueFlag = False
        Common.fr.Visible = False : Common.fr.Visible = True
        Common.CancelFlag = False                                          '上次写入被取消
        Common.ComCmd.WConfig = True
        Cycle(3, 1)
        Assert.False(Common.ComData_Err)
        ' 1603 receives the combo choice 2, and 1000 receives its default of 5, which was never
        ' edited.
        Assert.Equal(2US, Reg(1603))
        Assert.Equal(5US, Reg(1000))                                       '默认值也写入
    End Sub

    <Fact>
    Public Sub MonitorPageShowsLiveValues()
        Open("实时监控")
        Cycle(0, 2)
        ' The cycle fills RealTimeData, and the page timer then formats the values with a "V"
        ' suffix.
        Pump(1200)                                                         '页面定时器（500 ms）走两次
        Dim rows = Find(Of ListView)("ListView1").Items.Cast(Of ListViewItem)
        Assert.Equal("381V", rows.First(Function(r) r.Text = "一路UAB").SubItems(1).Text)
        Assert.Equal("221V", rows.First(Function(r) r.Text = "一路UA").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CalibrationSetWritesTheFactorRegister()
        SetReg(2006, 1006)
        Tree.Nodes.Add("数据校准", "数据校准")                              '主程序 Ctrl+J、Ctrl+Z
        Open("数据校准")
        Common.WorkNum = 0                                                 '实时数据与校准系数
        ' Both the calibration factor and the live value must be read before the page can compute
        ' a new factor.
        Assert.True(Until(Function() HAT530P.Define_530P.JZSJData(6) = 1006 And HAT530P.Define_530P.RealTimeData(5) = 381, AddressOf Contr.Main_Cycle))
        Pump(1200)                                                         '页面定时器（500 ms）走两次
        ' 380 × 1006 = 382280, and 382280 / 381 ≈ 1003.4, giving the 1003 asserted below.
        Find(Of Button)("Button1").PerformClick()                          '一路 UAB：380 × 1006 / 381
        ' One pass sends the new factor to register 2006.
        Cycle(0, 1)
        Assert.Equal(1003US, Reg(2006))
    End Sub
End Class
