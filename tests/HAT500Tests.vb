''' <summary>
''' HAT500 主程序：经主窗口 FrmMain 的默认实例（模块代码也经它访问）驱动各项工作；
''' 控制器是替身 HAT553（USB 链路）。弹出的模态窗口填上口令、文件名后按确定。
''' </summary>
Public Class HAT500Tests
    Implements IClassFixture(Of HAT553StandIn), IDisposable

    Private ReadOnly Stub As HAT553StandIn
    ''' <summary>
    ''' When an OperateSet window appears, the callback types 1111 as the new password before
    ''' accepting; 8888 answers the password prompt and matches the Engineer setting written in
    ''' Start.
    ''' </summary>
    Private ReadOnly Answer As New Dialogs(True, Sub(f) If TypeOf f Is HAT500.OperateSet Then CType(f, HAT500.OperateSet).TextBox1.Text = "1111") With {.Password = "8888"}

    Public Sub New(ByVal stub As HAT553StandIn)
        Me.Stub = stub
    End Sub

    ''' <summary>按保存的设置启动主窗口，与程序启动相同（Load → Works → 控制器类 → 树 → 第一页）</summary>
    Private Function Start(Optional ByVal model As String = "HAT553") As HAT500.FrmMain
        ' Written before the window is shown, so loading the window starts from these settings.
        Dim s As HAT500.My.MySettings = HAT500.My.MySettings.Default
        s.ModName = model : s.Languange = "0" : s.COM = "USB" : s.HidDevice = Stub.Hid : s.Engineer = "8888"
        ResetLink(Nothing, Stub)
        ' Tests that want the first-connect prompt set this to False and then wait for it to
        ' become True again.
        HAT500.Define.FirstConnect = True
        Common.ComData_Err = True                                             '程序开始时的链路状态
        ' The same default instance that module code uses, so Common.fr and the status labels
        ' refer to this window.
        Dim f As HAT500.FrmMain = HAT500.My.MyProject.Forms.FrmMain
        f.Show()
        Return f
    End Function

    ''' <summary>关掉主窗口和应答定时器</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray copies the list first, because closing a form removes it from OpenForms during
        ' the loop.
        For Each f As Form In Application.OpenForms.OfType(Of HAT500.FrmMain)().ToArray()
            f.Close()
        Next
        Answer.Dispose()
    End Sub

    <Fact>
    Public Sub StartLinksToTheControllerAndReadsItsConfiguration()
        Dim f As HAT500.FrmMain = Start()
        Assert.True(f.IsMdiContainer And f.KeyPreview)
        Assert.Equal(3, f.TreeView1.Nodes.Count)
        Assert.Same(f, Common.fr.MdiParent)                                  '树选中第一页时打开
        ' Item 7 holds 220 before the first connect and 230 after the prompt is accepted and the
        ' read completes.
        Assert.Equal(220US, HAT553.Define_553.BigConfig_2000.ConfigList(7).IndataValue)
        HAT500.Define.FirstConnect = False                                    '首次连接：提问读配置，按确定
        ' Until without an action relies on the shown window's own TmrMain to advance the link.
        Assert.True(Until(Function() HAT500.Define.FirstConnect And Not Common.ComCmd.RConfig))
        Assert.Equal("已连接 - HAT553", f.ToolStripStatusLabel2.Text)
        Assert.NotNull(f.ToolStripStatusLabel2.Image)
        Assert.Equal(230US, HAT553.Define_553.BigConfig_2000.ConfigList(7).IndataValue)
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelOnTheConnectPromptKeepsTheModel()
        Dim f As HAT500.FrmMain = Start("HAT553LT")
        Answer.Accept = False
        HAT500.Define.FirstConnect = False                                    '首次连接：提问读配置，按取消
        Assert.True(Until(Function() HAT500.Define.FirstConnect))
        ' When the prompt is cancelled the model setting stays HAT553LT, while the monitoring
        ' controller still becomes the connected HAT553 class.
        Assert.Equal("HAT553LT", Common.InitValue(0))
        Assert.True(Until(Function() TypeOf HAT500.Define.CurrentMonitorContr Is HAT553.HAT553))
        f.Close()
    End Sub

    <Fact>
    Public Sub ConnectedModelOfAnotherKindIsPolledByItsOwnClass()
        Dim f As HAT500.FrmMain = Start("HAT530P")
        ' CurrentContr follows the saved model, while CurrentMonitorContr and the status text
        ' follow the model found on the link.
        Assert.IsType(Of HAT530P.HAT530P)(HAT500.Define.CurrentContr)
        Assert.True(Until(Function() TypeOf HAT500.Define.CurrentMonitorContr Is HAT553.HAT553))
        Assert.True(Until(Function() f.ToolStripStatusLabel2.Text = "已连接 - HAT553"))
        f.Close()
    End Sub

    <Fact>
    Public Sub PortAddressAndStopBitsReachTheLink()
        Dim f As HAT500.FrmMain = Start()
        f.ToolStripButton7.PerformClick()                                     '刷新端口：菜单 = 通讯设置 + 同一列表
        ' The menu has one more entry than the split button, namely the communication settings
        ' item.
        Assert.Equal(f.ToolStripSplitButton1.Items.Count + 1, f.端口UToolStripMenuItem.DropDownItems.Count)
        Assert.Equal("USB", f.ToolStripSplitButton1.Text)
        Assert.True(Common.USB_Com)
        ' The address box is hidden while the link is USB.
        Assert.False(f.ToolStripTextBox3.Visible)
        ' 300 is rejected and the address stays 1.
        f.ToolStripTextBox3.Text = "300"
        Assert.Equal(1, CInt(Common.ModAddr))
        f.ToolStripTextBox3.Text = "17"
        Assert.Equal(17, CInt(Common.ModAddr))
        f.ToolStripTextBox3.Text = ""                                         '清空后键入的数字不接在 1 之后
        f.ToolStripTextBox3.Text &= "5"
        Assert.Equal(5, CInt(Common.ModAddr))
        f.ToolStripTextBox3.Text = "1"
        f.ToolStripComboBox1.SelectedIndex = 0                                '停止位 1：周期按 _StopBits 设串口
        Assert.Equal(IO.Ports.StopBits.One, Common._StopBits)
        ' The port itself changes only on a later cycle, so the test waits for it.
        Assert.True(Until(Function() Common.COM.StopBits = IO.Ports.StopBits.One))
        f.ToolStripComboBox1.SelectedIndex = 1
        f.Close()
    End Sub

    <Fact>
    Public Sub CommunicationSettingsReachThePort()
        Dim f As HAT500.FrmMain = Start()
        f.通讯设置ToolStripMenuItem.Select()
        f.通讯设置ToolStripMenuItem.PerformClick()
        ' Single fails if the settings dialog did not open or opened twice.
        Dim c As HAT500.Frm_Com = Application.OpenForms.OfType(Of HAT500.Frm_Com)().Single()
        c.CboBaud.Text = "19200"
        c.CboParity.SelectedIndex = 2
        c.OK_Button.PerformClick()
        Assert.True(Until(Function() Common.COM.BaudRate = 19200 And Common.COM.Parity = IO.Ports.Parity.Even))
        ' Setting the fields directly, without the dialog, also reaches the port on a later cycle.
        Common._BaudRate = 9600
        Common._Parity = IO.Ports.Parity.None
        Assert.True(Until(Function() Common.COM.BaudRate = 9600))
        f.Close()
    End Sub

    <Fact>
    Public Sub NewSaveSaveAsAndOpenConfigurationFiles()
        Dim f As HAT500.FrmMain = Start()
        Dim first As Common = HAT500.Define.CurrentContr
        ' Answer accepts the confirmation, and a new controller object replaces the first.
        f.ToolStripSplitButton2.PerformButtonClick()                          '新建（确认）
        Assert.NotSame(first, HAT500.Define.CurrentContr)
        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 77
        Dim file As String = IO.Path.GetTempFileName() & ".hgm"
        f.ToolStripTextBox4.Text = file
        f.SaveToolStripButton.PerformClick()
        Assert.Equal("HAT553", HAT500.Common.LoadConfigsName(file))
        f.ToolStripTextBox4.Text = ""                                         '无文件名：另存为
        Answer.FileName = IO.Path.GetTempFileName() & ".hgm"
        ' With the file name box empty, saving falls back to the save-as dialog, which Answer
        ' fills with its FileName.
        f.保存SToolStripMenuItem.PerformClick()
        Assert.Equal("HAT553", HAT500.Common.LoadConfigsName(Answer.FileName))

        f.HAT530PToolStripMenuItem.PerformClick()                             '新建另一型号
        Assert.IsType(Of HAT530P.HAT530P)(HAT500.Define.CurrentContr)
        Answer.FileName = file
        ' Opening a HAT553 file while HAT530P is current switches the controller class back and
        ' restores 77 along with the file name box.
        f.OpenToolStripButton.PerformClick()
        ' Cleared so that later dialogs do not reuse this path.
        Answer.FileName = Nothing
        Assert.IsType(Of HAT553.HAT553)(HAT500.Define.CurrentContr)
        Assert.Equal(77US, HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue)
        Assert.Equal(file, f.ToolStripTextBox4.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub WriteSendsTheConfigurationThroughTheControllerClass()
        Dim f As HAT500.FrmMain = Start()
        ' Waits until the link is up and the write button is enabled.
        Assert.True(Until(Function() f.ToolStripButton2.Enabled))
        Common.OperatePower = 1
        HAT553.Define_553.BigConfig_2400.ConfigList(1).IndataValue = 42
        f.ToolStripButton2.PerformClick()                                     '写配置（确认）
        ' WorkNum 3 is the write step; waiting for it to end as well keeps the check below from
        ' racing the write.
        Assert.True(Until(Function() Not Common.ComCmd.WConfig And Common.WorkNum <> 3))
        ' Stopping the timer keeps the cycle off the link during the direct read below.
        f.TmrMain.Stop()
        ' Function 3 reads one register at 2401 into InData(0); the 42 set on BigConfig_2400 item
        ' 1 must appear there.
        Assert.True(HAT553.Common_553.ReadWriteData(1, 3, 2401, 1))
        Assert.Equal(42US, HAT553.Define_553.InData(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub LanguageSwitchesMenusAndTree()
        Dim f As HAT500.FrmMain = Start()
        f.英文ToolStripMenuItem.PerformClick()
        Assert.Equal("File(&F)", f.FileMenu.Text)
        Assert.Equal("Module", f.TreeView1.Nodes(0).Text)
        f.中文ToolStripMenuItem.PerformClick()
        Assert.Equal("文件(&F)", f.FileMenu.Text)
        Assert.Equal("模块配置", f.TreeView1.Nodes(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RightsAboutAndExitKeepTheSettings()
        Dim f As HAT500.FrmMain = Start()
        f.关于ToolStripMenuItem.PerformClick()
        Dim about As HAT500.Frm_About = Application.OpenForms.OfType(Of HAT500.Frm_About)().Single()
        Assert.Contains(GetType(HAT500.FrmMain).Assembly.GetName().Version.ToString(), about.LabelVersion.Text)
        about.Close()

        Common.OperatePower = 0
        f.操作权限ToolStripMenuItem.PerformClick()                           '工程师口令，再改技术员1 口令
        Assert.Equal(1, CInt(Common.OperatePower))
        ' The OperateSet callback typed 1111, which becomes the first technician password.
        Assert.Equal("1111", Common.OperatePW(0, 0))
        f.ToolStripMenuItem.PerformClick()                                    '退出
        Assert.True(f.IsDisposed)
        Dim s As HAT500.My.MySettings = HAT500.My.MySettings.Default
        ' Reload re-reads the stored settings, so Technician1 shows that exiting saved the new
        ' password.
        s.Reload()
        Assert.Equal("1111", s.Technician1)
    End Sub
End Class
