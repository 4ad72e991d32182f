''' <summary>
''' 替身 HGM8140Z（USB 与 Modbus-TCP 链路），1021 极数 4。
''' 主窗口（默认实例）只启动一次：确认退出会 End 整个进程；测试结束时停下它的定时器。
''' </summary>
Public Class HGM9X00StandIn
    Inherits StandIn
    Public Sub New()
        MyBase.New("HGM8140Z", "1021=4")
    End Sub

    Public Overrides Sub Dispose()
        For Each f As HGM9X00.FrmMain In Application.OpenForms.OfType(Of HGM9X00.FrmMain)()
            f.TmrMain.Stop()
            f.TmrAlarm.Stop()
        Next
        MyBase.Dispose()
    End Sub
End Class

Public Class HGM9X00Tests
    Implements IClassFixture(Of HGM9X00StandIn), IClassFixture(Of HAT553StandIn), IDisposable

    ''' <summary>
    ''' Other serves a second HID device of a model the main program does not recognise.
    ''' </summary>
    Private ReadOnly Stub As HGM9X00StandIn, Other As HAT553StandIn
    ''' <summary>
    ''' Dialogs are accepted; a password-change dialog gets 1111, and password prompts get 8888, the
    ''' engineer password saved below.
    ''' </summary>
    Private ReadOnly Answer As New Dialogs(True, Sub(f) If TypeOf f Is HGM9X00.OperateSet Then CType(f, HGM9X00.OperateSet).TextBox1.Text = "1111") With {.Password = "8888"}

    Public Sub New(ByVal stub As HGM9X00StandIn, ByVal other As HAT553StandIn)
        Me.Stub = stub
        Me.Other = other
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answer.Dispose()
    End Sub

    ''' <summary>按保存的设置启动（Load → 控制器类 → 树 → 第一页），首次连接时的读配置提问按确定</summary>
    Private Function Start() As HGM9X00.FrmMain
        ' The main window is started once and reused by every test that follows.
        Dim f As HGM9X00.FrmMain = Application.OpenForms.OfType(Of HGM9X00.FrmMain)().FirstOrDefault()
        If f Is Nothing Then
            Dim s As HGM9X00.My.MySettings = HGM9X00.My.MySettings.Default
            ' Settings are written before the form is created because its Load reads them to
            ' choose model, language and link.
            s.ModName = "HGM8140Z" : s.Languange = "0" : s.COM = "USB" : s.HidDevice = Stub.Hid : s.TcpPort = Stub.Tcp : s.Engineer = "8888"
            ResetLink(Nothing, Stub)
            f = HGM9X00.My.MyProject.Forms.FrmMain
            f.Show()
            Assert.True(Until(Function() HGM9X00.Define.FirstConnect And Not Common.ComCmd.RConfig))
            Assert.StartsWith("HGM8140Z  V", f.Text)
            Assert.Same(f, Common.fr.MdiParent)                               '树选中的页面
            Assert.Equal(4US, HGM8140Z.BigConfig_1000.ConfigList(21).IndataValue)
        End If
        Return f
    End Function

    <Fact>
    Public Sub StartLinksOverUsbAndReadsTheConfiguration()
        Dim f As HGM9X00.FrmMain = Start()
        Assert.True(f.IsMdiContainer And f.KeyPreview And f.TmrMain.Enabled And f.TmrAlarm.Enabled)
        Assert.True(Until(Function() f.ToolStripStatusLabel2.Text = "已连接 - HGM8140Z"))
    End Sub

    <Fact>
    Public Sub TcpLinkToTheAddressBoxAndLinkLossInTheStatus()
        Dim f As HGM9X00.FrmMain = Start()
        Dim s As HGM9X00.My.MySettings = HGM9X00.My.MySettings.Default
        f.IpAddr1.IpAddress = "127.0.0.1"
        ' Port 1 has no listener, so the TCP link must report a fault.
        s.TcpPort = 1                                                         '无人侦听
        f.ToolStripSplitButton1.SelectedItem = "TCP/IP"
        Assert.True(f.IpAddr1.Visible And Not f.ToolStripTextBox3.Visible)
        Assert.True(Until(Function() f.ToolStripStatusLabel2.Text = "通讯故障"))
        s.TcpPort = Stub.Tcp
        ' Switching to USB and back to TCP reconnects with the restored port.
        f.ToolStripSplitButton1.SelectedItem = "USB"
        f.ToolStripSplitButton1.SelectedItem = "TCP/IP"
        Assert.True(Until(Function() f.ToolStripStatusLabel2.Text = "已连接 - HGM8140Z"))
        Assert.Contains("-0B-00-00-00-06 > ", Stub.Frames())  '功能码 11 经 TCP
        f.ToolStripSplitButton1.SelectedItem = "USB"
        Assert.True(Common.USB_Com)
        USB_HID.DevicePath = Other.Hid                                        '换接本程序不认识的型号，读配置时型号不变
        Dim model As String = HGM9X00.Define.InitValue(0)
        ' Module name XXX shows the unknown device was answered before the read button is used.
        Assert.True(Until(Function() HGM9X00.Define.CurrentMonitorModuleName = "XXX" And f.ToolStripButton9.Enabled))
        f.ToolStripButton9.PerformClick()
        Assert.Equal(model, HGM9X00.Define.InitValue(0))
        USB_HID.DevicePath = Stub.Hid
        ' Values outside 1..254 make the address 1.
        f.ToolStripTextBox3.Text = "300"                                      '地址 1..254，其余为 1
        Assert.Equal(1, CInt(Common.ModAddr))
        f.ToolStripTextBox3.Text = "12"
        Assert.Equal(12, CInt(Common.ModAddr))
        f.ToolStripTextBox3.Text = ""                                         '清空后键入的数字不接在 1 之后
        ' The typed 5 becomes address 5, not 15, so clearing leaves no hidden 1 in the box.
        f.ToolStripTextBox3.Text &= "5"
        Assert.Equal(5, CInt(Common.ModAddr))
        ' Address 1 is put back for the later tests.
        f.ToolStripTextBox3.Text = "1"
    End Sub

    <Fact>
    Public Sub WriteSendsTheChangedWordAndTheCancelButtonFollowsTheTransfer()
        Dim f As HGM9X00.FrmMain = Start()
        Assert.True(Until(Function() f.ToolStripButton8.Enabled))
        HGM8140Z.BigConfig_1000.ConfigList(21).IndataValue = 6
        f.ToolStripButton8.PerformClick()                                     '写配置（确认）
        Assert.True(Until(Function() Not Common.ComCmd.WConfig))
        Assert.Contains("-06-03-FD-00-06-", Stub.Frames())   '1021 写 6
        ' Making the progress bar visible brings up the cancel button with it.
        f.ToolStripProgressBar1.Visible = True
        Assert.True(f.Button1.Visible)
        f.Button1.PerformClick()                                              '取消（确认）
        ' Confirmed cancel leaves CancelFlag false and hides the button.
        Assert.False(Common.CancelFlag Or f.Button1.Visible)
    End Sub

    <Fact>
    Public Sub NewSaveAsAndOpenSwitchTheModel()
        Dim f As HGM9X00.FrmMain = Start()
        f.HGM8140ToolStripMenuItem1.PerformClick()                            '新建 HGM8140（确认）
        Assert.Equal("HGM8140", HGM9X00.Define.InitValue(0))
        Assert.StartsWith("HGM8140  V", f.Text)
        Answer.FileName = IO.Path.GetTempFileName() & ".hgm"
        f.另存为ToolStripMenuItem.PerformClick()
        Assert.Contains("<ConName>HGM8140</ConName>", IO.File.ReadAllText(Answer.FileName))
        IO.File.Delete(Answer.FileName)
        ' The file was deleted, so it exists again only if Save reuses the Save As path.
        f.SaveToolStripButton.PerformClick()                                  '保存到同一文件
        Assert.True(IO.File.Exists(Answer.FileName))
        f.HGM8140ZToolStripMenuItem.PerformClick()
        Assert.IsType(Of HGM8140Z.HGM8140Z)(HGM9X00.Define.CurrentContr)
        Assert.Equal("HGM8140Z", Common.ContrConfigName)
        ' Answer.FileName still names the saved file, so Open loads it and the model goes back to
        ' HGM8140.
        f.OpenToolStripButton.PerformClick()
        Answer.FileName = Nothing
        Assert.Equal("HGM8140", Common.ContrConfigName)
        Assert.StartsWith("HGM8140  V", f.Text)
    End Sub

    <Fact>
    Public Sub OldTextConfigurationIsConvertedToHgm()
        Dim f As HGM9X00.FrmMain = Start()
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Answer.FileName = IO.Path.Combine(dir, "old.hgm")
        ' The .hgm file holds the old text layout, field 21 = 8, so the menu converts it to
        ' old_1.hgm beside it.
        IO.File.WriteAllText(Answer.FileName, "HGM6100U00" & String.Concat(Enumerable.Range(0, 170).Select(Function(i) If(i = 21, "    8", "    0"))))
        Dim name As String = Common.ContrConfigName, poles As UShort = HGM8140Z.BigConfig_1000.ConfigList(21).IndataValue
        f.HGM6110NNCCANToolStripMenuItem1.PerformClick()
        Answer.FileName = Nothing
        Assert.Contains("<N0022 Value=""8"" />", IO.File.ReadAllText(IO.Path.Combine(dir, "old_1.hgm")))
        Assert.Equal(name, Common.ContrConfigName)                            '打开的配置不变
        ' Converting must not touch the open model or its values.
        Assert.Equal(poles, HGM8140Z.BigConfig_1000.ConfigList(21).IndataValue)
    End Sub

    <Fact>
    Public Sub LanguagesSwitchTreeTitleAndTexts()
        Dim f As HGM9X00.FrmMain = Start()
        f.英文ToolStripMenuItem.PerformClick()
        Assert.Equal("Module", f.TreeView1.Nodes(0).Text)
        ' InitValue(1) stores the language, 1 for English.
        Assert.Equal("1", HGM9X00.Define.InitValue(1))
        Assert.Equal("File(&F)", f.FileMenu.Text)                               '菜单取自窗体资源
        f.繁体中文ToolStripMenuItem1.PerformClick()
        Assert.Equal(Common._Language.zh_TW, Common.Language)
        Assert.Equal("模塊配置", f.TreeView1.Nodes(0).Text)
        Assert.Equal("讀取配置", f.ToolStripButton9.Text)
        f.中文ToolStripMenuItem.PerformClick()
        Assert.Equal("模块配置", f.TreeView1.Nodes(0).Text)
        Assert.Equal("读取配置", f.ToolStripButton9.Text)
    End Sub

    <Fact>
    Public Sub AlarmBlinksWhileTheLinkIsUp()
        Dim f As HGM9X00.FrmMain = Start()
        ' The main timer is stopped so the loop cannot reset the error flag or alarm type set
        ' below.
        f.TmrMain.Stop()
        Try
            Common.ComData_Err = False
            HGM9X00.Define.OtherContr = True
            Common.AlarmType = Common._AlarmType.Shutdown
            Dim shown As Boolean = f.ToolStripStatusLabel6.Available
            ' Blinking shows as the label's Available flipping from its current state.
            Assert.True(Until(Function() f.ToolStripStatusLabel6.Available <> shown))
            Assert.Equal(" 停 机 报 警 ", f.ToolStripStatusLabel6.Text)
        Finally
            ' Restores the alarm and the timer for the later tests sharing this window.
            Common.AlarmType = Common._AlarmType.无
            f.TmrMain.Start()
        End Try
    End Sub

    <Fact>
    Public Sub RightsAboutPinAndExitKeepTheSettings()
        Dim f As HGM9X00.FrmMain = Start()
        f.AboutToolStripMenuItem.PerformClick()
        f.在线更新ToolStripMenuItem.PerformClick()
        ' Both menus only show dialogs, which Answer records by type name and closes.
        Assert.Equal({"Frm_About", "Frm_UpDate"}, Answer.Seen.Distinct().ToArray())
        Common.OperatePower = 0
        ' At level 0 the menu first asks for the engineer password (8888), then takes technician
        ' 1's new one (1111).
        f.操作权限ToolStripMenuItem.PerformClick()                           '工程师口令，再改技术员1 口令
        Assert.Equal("1111", Common.OperatePW(0, 0))

        Dim pin As Reflection.MethodInfo = GetType(HGM9X00.FrmMain).GetMethod("PictureBox1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The click handler is private, so it is invoked through reflection; two calls hide and
        ' show Panel1 again.
        pin.Invoke(f, {Nothing, Nothing})
        Assert.False(f.Panel1.Visible)
        pin.Invoke(f, {Nothing, Nothing})
        Assert.True(f.Panel1.Visible)

        Answer.Accept = False                                                    '退出：设置已保存，不确认（确认会 End 测试进程）
        f.ExitToolStripMenuItem.PerformClick()
        Answer.Accept = True
        Assert.False(f.IsDisposed)
        Dim s As HGM9X00.My.MySettings = HGM9X00.My.MySettings.Default
        ' Reloading from storage shows exit saved the settings before asking for confirmation.
        s.Reload()
        Assert.Equal("1111", s.Technician1)
    End Sub
End Class
