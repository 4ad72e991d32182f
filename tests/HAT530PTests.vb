''' <summary>
''' 替身控制器 HAT530P（stubs/controller/start.sh），经 USB 链路连接：实时数据 5 一路 UAB = 381、8 一路 UA = 221。
''' </summary>
Public Class HAT530PStandIn
    Implements IDisposable
    Public ReadOnly Hid As String
    Private ReadOnly [Stop] As String

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "Controllers.sln"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim regs As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(regs, "5=381" & vbLf & "8=221" & vbLf)
        Dim sh As String = IO.Path.Combine(root, "stubs/controller/start.sh")
        Dim out As String = Run(sh & " HAT530P " & regs)
        Hid = Text.RegularExpressions.Regex.Match(out, "HID device:\s+(\S+)").Groups(1).Value
        [Stop] = sh & " stop " & Text.RegularExpressions.Regex.Match(out, "stand-in (\d+)").Groups(1).Value
    End Sub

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

''' <summary>主程序的做法：MDI 主窗口里的导航树，选中节点交给 TreeViewEvents，定时器调用 Main_Cycle。</summary>
Public Class HAT530PTests
    Implements IClassFixture(Of HAT530PStandIn), IDisposable

    Private ReadOnly Mdi As New Form With {.IsMdiContainer = True}
    Private ReadOnly Tree As New TreeView
    Private ReadOnly Contr As HAT530P.HAT530P
    Private WithEvents Closer As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New(ByVal stub As HAT530PStandIn)
        Common.Frm_MDI = Mdi
        Common.TopLable = New Label
        Common.ProgressBar = New ToolStripProgressBar
        Common.fr = Nothing
        Common.ComCmd = New Common.Cmd
        Common.Com_Err = False
        Common.ModAddr = 1
        Common.OperatePower = 1
        Common.Language = Common._Language.Chinese
        Common.InitValue(0) = "HAT530P"
        Common.InitValue(1) = "0"
        Common.USB_Com = True
        USB_HID.DevicePath = stub.Hid
        Mdi.Controls.Add(Tree)
        Contr = New HAT530P.HAT530P("HAT530P", True)
        AddHandler Tree.AfterSelect, Sub(s, e) Contr.TreeViewEvents(e)
        Mdi.Show()
        Contr.LoadTree(Tree)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Mdi.Close()
    End Sub

    ''' <summary>通讯循环弹出的提示框自动关掉</summary>
    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then f.Close()
        Next
    End Sub

    Private Sub Open(ByVal key As String)
        Tree.SelectedNode = Tree.Nodes.Find(key, True)(0)
    End Sub

    ''' <summary>主程序：WorkNum 2 读、3 写，然后主定时器走 passes 步</summary>
    Private Sub Cycle(ByVal workNum As Byte, ByVal passes As Integer)
        Common.WorkNum = workNum
        For i As Integer = 1 To passes
            Contr.Main_Cycle()
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal name As String) As T
        Return CType(Common.fr.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>页面定时器（500 ms）走一次</summary>
    Private Shared Sub Pump()
        Threading.Thread.Sleep(600)
        Application.DoEvents()
    End Sub

    Private Shared Sub SetReg(ByVal addr As UShort, ByVal value As UShort)
        Assert.True(HAT530P.Common_530P.ReadWriteData(1, 6, addr, value))
    End Sub

    Private Shared Function Reg(ByVal addr As UShort) As UShort
        Assert.True(HAT530P.Common_530P.ReadWriteData(1, 3, addr, 1))
        Return HAT530P.Define_530P.InData(0)
    End Function

    <Fact>
    Public Sub TreeOpensFivePagesThatShowAndEditTheirValues()
        Assert.Equal("Frm_Module", Common.fr.GetType().Name)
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
        Assert.Equal(3US, HAT530P.Define_530P.BigConfig_System.ConfigList(0).IndataValue)
        Assert.Equal(240US, HAT530P.Define_530P.BigConfig_System.ConfigList(1).IndataValue)
        Assert.Equal(3, Find(Of ComboBox)("ComboBox1").SelectedIndex)
    End Sub

    <Fact>
    Public Sub SavedFileOpensWithTheSameValues()
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        Find(Of CheckBox)("CheckBox3").Checked = True                       '上电等待
        HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue = 120
        Assert.True(Contr.SaveFile(file))
        HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue = 90
        Find(Of CheckBox)("CheckBox3").Checked = False
        Assert.True(Contr.LoadFile(file))
        Assert.Equal(120US, HAT530P.Define_530P.BigConfig_Timers.ConfigList(3).IndataValue)
        Assert.Equal(1US, HAT530P.Define_530P.BigConfig_Module.ConfigList(5).IndataValue)
        Assert.True(Find(Of CheckBox)("CheckBox3").Checked)
    End Sub

    <Fact>
    Public Sub ReadFromControllerFillsThePages()
        SetReg(1101, 220) : SetReg(1600, 2)                                '额定电压、优先级
        Open("电压")
        Common.ComCmd.RConfig = True
        Cycle(2, 1)
        Assert.Equal(220L, Find(Of UserControl.EditConfig_)("EditConfig_1").CValue)
        Open("模块设置")
        Assert.Equal(2, Find(Of ComboBox)("ComboBox3").SelectedIndex)   '互为备用
    End Sub

    <Fact>
    Public Sub WriteSendsTheChangedValues()
        Find(Of ComboBox)("ComboBox5").SelectedIndex = 2                   'XK三段式
        Common.ReadValueFlag = False
        Common.fr.Visible = False : Common.fr.Visible = True
        Common.CancelFlag = False                                          '上次写入被取消
        Common.ComCmd.WConfig = True
        Cycle(3, 1)
        Assert.False(Common.ComData_Err)
        Assert.Equal(2US, Reg(1603))
        Assert.Equal(5US, Reg(1000))                                       '默认值也写入
    End Sub

    <Fact>
    Public Sub MonitorPageShowsLiveValues()
        Open("实时监控")
        Cycle(0, 2)
        Pump()
        Dim rows = Find(Of ListView)("ListView1").Items.Cast(Of ListViewItem)
        Assert.Equal("381V", rows.First(Function(r) r.Text = "一路UAB").SubItems(1).Text)
        Assert.Equal("221V", rows.First(Function(r) r.Text = "一路UA").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CalibrationSetWritesTheFactorRegister()
        SetReg(2006, 1006)
        Tree.Nodes.Add("数据校准", "数据校准")                              '主程序 Ctrl+J、Ctrl+Z
        Open("数据校准")
        Cycle(0, 5)                                                        '实时数据与校准系数
        Pump()
        Find(Of Button)("Button1").PerformClick()                          '一路 UAB：380 × 1006 / 381
        Cycle(0, 1)
        Assert.Equal(1003US, Reg(2006))
    End Sub
End Class
