' Applies language-dependent captions to the main form's menus, toolbar and status bar, and
' handles two small interactions on those strips. Linguister reads SmartGen.Common.Language once
' and writes either a Chinese or an English caption set. It dereferences every listed control, so
' it can only run after the designer has created them. The stop-bit combo box writes its choice
' into the shared SmartGen.Common._StopBits value instead of keeping it on the form. Clicking the
' first status label shows the all-users application data path.
Imports SmartGen.Com
Imports SmartGen.Show
Imports SmartGen.EventArgs
Imports SmartGen
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that handlers in this partial class can bind to these menu items,
    ''' buttons and labels through Handles clauses, as the ToolStripStatusLabel1 Click handler below
    ''' does.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 另存为ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 连接EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选项TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 模块ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 操作权限ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统工具ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 语言ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 读取配置RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 写入配置WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Overwrites Text on each listed control according to the current language setting. Calling it
    ''' again after the setting changes reapplies the captions without rebuilding the form. Any
    ''' control still Nothing at call time raises NullReferenceException partway through, leaving
    ''' the captions mixed.
    ''' </summary>
    Public Sub Linguister()
        ' Language 0 selects the Chinese captions below, whatever the variable name suggests.
        ' Every other value falls to the Else branch.
        Dim enu As Boolean = (SmartGen.Common.Language = 0)
        If enu = True Then
            ' Only this branch also sets the strip names and puts "1" into ToolStripTextBox3. The
            ' English branch leaves those values as they were.
            MenuStrip.Text = "MenuStrip1"
            StatusStrip.Text = "StatusStrip"
            Me.ToolStripTextBox3.Text = "1"
            ToolStrip.Text = "ToolStrip"
            ' An ampersand before a letter makes it the Alt access key, so "文件(&F)" opens with
            ' Alt+F and displays without the ampersand.
            FileMenu.Text = "文件(&F)"
            GuanToolStripMenuItem.Text = "检测更新"
            NewToolStripMenuItem.Text = "新建配置(&N)"
            OpenToolStripButton.Text = "打开"
            OpenToolStripMenuItem.Text = "打开配置(&O)"
            SaveToolStripButton.Text = "保存"
            ToolStripButton1.Text = "读配置(&R)"
            ToolStripButton2.Text = "写配置(&W)"
            ToolStripButton7.Text = "刷新端口"
            ToolStripLabel3.Text = "模块地址:"
            ToolStripLabel1.Text = "停止位:"
            ToolStripLabel4.Text = "配置文件："
            ToolStripLabel5.Text = "端口:"
            ToolStripMenuItem.Text = "退出(&X)"
            ToolStripSplitButton2.Text = "新建"
            ToolStripSplitButton2.ToolTipText = "新建"
            ToolStripStatusLabel1.Text = "通讯状态"
            ToolStripStatusLabel2.Text = "未连接"
            ToolStripStatusLabel6.Text = "  警 告"
            帮助HToolStripMenuItem.Text = "帮助(&H)"
            保存SToolStripMenuItem.Text = "保存配置(&S)"
            操作权限ToolStripMenuItem.Text = "操作权限"
            打印PToolStripMenuItem.Text = "打印配置(&P)"
            读取配置RToolStripMenuItem.Text = "读取配置(&R)"
            端口UToolStripMenuItem.Text = "端口(&U)"
            通讯设置ToolStripMenuItem.Text = "通讯设置"
            关于ToolStripMenuItem.Text = "关于(&A) ..."
            连接EToolStripMenuItem.Text = "连接(&E)"
            另存为ToolStripMenuItem.Text = "配置另存为(&A)"
            模块ToolStripMenuItem.Text = "模块(&M)"
            系统工具ToolStripMenuItem.Text = "系统工具(&T)"
            写入配置WToolStripMenuItem.Text = "写入配置(&W)"
            选项TToolStripMenuItem.Text = "选项(&O)"
            英文ToolStripMenuItem.Text = "英文/English"
            语言ToolStripMenuItem.Text = "语言/Language"
            中文ToolStripMenuItem.Text = "简体中文/Chinese"
        Else
            ' Language 2 takes an empty branch, so no caption is touched. The controls keep
            ' whatever text they last had, whether it came from the designer or from an earlier
            ' call.
            Dim chs As Boolean = (SmartGen.Common.Language = 2)
            If chs = True Then
            Else
                ' Any value other than 0 and 2 lands here, for example 1, and applies the English
                ' captions. The three language-switch items further down get the same bilingual
                ' text in both branches.
                FileMenu.Text = "File(&F)"
                GuanToolStripMenuItem.Text = "&Check Update"
                NewToolStripMenuItem.Text = "&New Config"
                OpenToolStripButton.Text = "Open Config"
                OpenToolStripMenuItem.Text = "&Open Config"
                SaveToolStripButton.Text = "Save Config"
                ToolStripButton1.Text = "Read Config"
                ToolStripButton2.Text = "Write Config"
                ToolStripButton7.Text = "Refurbish COM"
                ToolStripLabel3.Text = "Module Addr:"
                ToolStripLabel1.Text = "Stop Bit:"
                ToolStripLabel4.Text = "Config File:"
                ToolStripLabel5.Text = "COM:"
                ToolStripMenuItem.Text = "&Exit"
                ToolStripSplitButton2.Text = "New Config"
                ToolStripSplitButton2.ToolTipText = "New Config"
                ToolStripStatusLabel1.Text = "COM State"
                ToolStripStatusLabel2.Text = "NoCom"
                ToolStripStatusLabel6.Text = "  Warn "
                帮助HToolStripMenuItem.Text = "&Help"
                保存SToolStripMenuItem.Text = "&Save Config"
                操作权限ToolStripMenuItem.Text = "&Operate Password"
                打印PToolStripMenuItem.Text = "&Print Config"
                读取配置RToolStripMenuItem.Text = "&Read Config"
                端口UToolStripMenuItem.Text = "&COM"
                通讯设置ToolStripMenuItem.Text = "Communication Option"
                关于ToolStripMenuItem.Text = "&About ..."
                连接EToolStripMenuItem.Text = "&Connection"
                另存为ToolStripMenuItem.Text = "Save As(&A)"
                模块ToolStripMenuItem.Text = "&Module"
                系统工具ToolStripMenuItem.Text = "System &Tools"
                写入配置WToolStripMenuItem.Text = "&Write Config"
                选项TToolStripMenuItem.Text = "&Option"
                英文ToolStripMenuItem.Text = "英文/English"
                语言ToolStripMenuItem.Text = "语言/Language"
                中文ToolStripMenuItem.Text = "简体中文/Chinese"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the all-users application data folder in a message box.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' The message box is modal, so the UI thread waits here until the user dismisses it.
        ' "Path" is the box title and the folder path is the body.
        System.Windows.Forms.MessageBox.Show(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, "Path")
    End Sub

    ''' <summary>
    ''' Maps the list position onto System.IO.Ports.StopBits by adding 1. Index 0 gives One (1),
    ''' index 1 gives Two (2) and index 2 gives OnePointFive (3). The combo box items must therefore
    ''' stay in that enum order.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' With no selection, SelectedIndex is -1, which yields 0 (StopBits.None). The value is
        ' only stored in shared state here and is not applied to any port.
        SmartGen.Common._StopBits = CType(Me.ToolStripComboBox1.SelectedIndex + 1, IO.Ports.StopBits)
    End Sub

End Class
