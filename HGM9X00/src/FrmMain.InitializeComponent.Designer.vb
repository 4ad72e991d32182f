Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.另存为ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打开dat文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.连接EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.端口UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.读取配置RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.写入配置WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.模块MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM8140ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM8140ZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9120MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM92XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9210MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9220MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM93XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9310MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9320MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9310MPUMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9320MPUMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM94XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9410MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9420MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM95XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9510MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9520MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9530ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9540ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9560MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9580MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM96XXToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9610MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM9620MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.选项TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.语言ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.英文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.繁体中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.语言ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.简体中文ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.英文EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.繁体中文ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.操作权限ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.在线更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统工具TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.配置转换ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM6100UToHGM6100NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM6110NNCCANToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM6120NNCCANToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM410NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM420NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.HGM8140ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HGM8140ZToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox3 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox4 = New System.Windows.Forms.ToolStripTextBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.IpAddr1 = New HGM9X00.IpAddr()
        Me.TmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.TmrAlarm = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.连接EToolStripMenuItem, Me.模块MToolStripMenuItem, Me.选项TToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.AutoSize = False
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.另存为ToolStripMenuItem, Me.ToolStripSeparator2, Me.打印PToolStripMenuItem, Me.打开dat文件ToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Text = "文件(&F)"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Text = "新建(&N)"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Text = "打开(&O)"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Text = "保存(&S)"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        '
        '另存为ToolStripMenuItem
        '
        Me.另存为ToolStripMenuItem.Name = "另存为ToolStripMenuItem"
        Me.另存为ToolStripMenuItem.Text = "另存为(&A)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        '打印PToolStripMenuItem
        '
        Me.打印PToolStripMenuItem.Name = "打印PToolStripMenuItem"
        Me.打印PToolStripMenuItem.Text = "打印(&P)"
        '
        '打开dat文件ToolStripMenuItem
        '
        Me.打开dat文件ToolStripMenuItem.Name = "打开dat文件ToolStripMenuItem"
        Me.打开dat文件ToolStripMenuItem.Text = "打开dat文件"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "退出(&X)"
        '
        '连接EToolStripMenuItem
        '
        Me.连接EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.端口UToolStripMenuItem, Me.toolStripSeparator13, Me.读取配置RToolStripMenuItem, Me.写入配置WToolStripMenuItem})
        Me.连接EToolStripMenuItem.Name = "连接EToolStripMenuItem"
        Me.连接EToolStripMenuItem.Text = "连接(&E)"
        '
        '端口UToolStripMenuItem
        '
        Me.端口UToolStripMenuItem.Name = "端口UToolStripMenuItem"
        Me.端口UToolStripMenuItem.Text = "端口(&U)"
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        '
        '读取配置RToolStripMenuItem
        '
        Me.读取配置RToolStripMenuItem.Name = "读取配置RToolStripMenuItem"
        Me.读取配置RToolStripMenuItem.Text = "读取配置(&R)"
        Me.读取配置RToolStripMenuItem.Enabled = False
        '
        '写入配置WToolStripMenuItem
        '
        Me.写入配置WToolStripMenuItem.Name = "写入配置WToolStripMenuItem"
        Me.写入配置WToolStripMenuItem.Text = "写入配置(&W)"
        Me.写入配置WToolStripMenuItem.Enabled = False
        '
        '模块MToolStripMenuItem
        '
        Me.模块MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM8140ToolStripMenuItem, Me.HGM8140ZToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.模块MToolStripMenuItem.Name = "模块MToolStripMenuItem"
        Me.模块MToolStripMenuItem.Text = "模块(&M)"
        '
        'HGM8140ToolStripMenuItem
        '
        Me.HGM8140ToolStripMenuItem.Name = "HGM8140ToolStripMenuItem"
        Me.HGM8140ToolStripMenuItem.Text = "HGM8140"
        '
        'HGM8140ZToolStripMenuItem
        '
        Me.HGM8140ZToolStripMenuItem.Name = "HGM8140ZToolStripMenuItem"
        Me.HGM8140ZToolStripMenuItem.Text = "HGM8140Z"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9120MenuItem, Me.HGM92XXToolStripMenuItem2, Me.HGM93XXToolStripMenuItem2, Me.HGM94XXToolStripMenuItem2, Me.HGM95XXToolStripMenuItem2, Me.HGM96XXToolStripMenuItem2})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "HGM9XXX"
        '
        'HGM9120MenuItem
        '
        Me.HGM9120MenuItem.Name = "HGM9120MenuItem"
        Me.HGM9120MenuItem.Text = "HGM9120"
        '
        'HGM92XXToolStripMenuItem2
        '
        Me.HGM92XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9210MenuItem, Me.HGM9220MenuItem})
        Me.HGM92XXToolStripMenuItem2.Name = "HGM92XXToolStripMenuItem2"
        Me.HGM92XXToolStripMenuItem2.Text = "HGM92XX"
        '
        'HGM9210MenuItem
        '
        Me.HGM9210MenuItem.Name = "HGM9210MenuItem"
        Me.HGM9210MenuItem.Text = "HGM9210"
        '
        'HGM9220MenuItem
        '
        Me.HGM9220MenuItem.Name = "HGM9220MenuItem"
        Me.HGM9220MenuItem.Text = "HGM9220"
        '
        'HGM93XXToolStripMenuItem2
        '
        Me.HGM93XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9310MenuItem, Me.HGM9320MenuItem, Me.HGM9310MPUMenuItem, Me.HGM9320MPUMenuItem})
        Me.HGM93XXToolStripMenuItem2.Name = "HGM93XXToolStripMenuItem2"
        Me.HGM93XXToolStripMenuItem2.Text = "HGM93XX"
        '
        'HGM9310MenuItem
        '
        Me.HGM9310MenuItem.Name = "HGM9310MenuItem"
        Me.HGM9310MenuItem.Text = "HGM9310"
        '
        'HGM9320MenuItem
        '
        Me.HGM9320MenuItem.Name = "HGM9320MenuItem"
        Me.HGM9320MenuItem.Text = "HGM9320"
        '
        'HGM9310MPUMenuItem
        '
        Me.HGM9310MPUMenuItem.Name = "HGM9310MPUMenuItem"
        Me.HGM9310MPUMenuItem.Text = "HGM9310MPU(CAN)"
        '
        'HGM9320MPUMenuItem
        '
        Me.HGM9320MPUMenuItem.Name = "HGM9320MPUMenuItem"
        Me.HGM9320MPUMenuItem.Text = "HGM9320MPU(CAN)"
        '
        'HGM94XXToolStripMenuItem2
        '
        Me.HGM94XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9410MenuItem, Me.HGM9420MenuItem})
        Me.HGM94XXToolStripMenuItem2.Name = "HGM94XXToolStripMenuItem2"
        Me.HGM94XXToolStripMenuItem2.Text = "HGM94XX"
        '
        'HGM9410MenuItem
        '
        Me.HGM9410MenuItem.Name = "HGM9410MenuItem"
        Me.HGM9410MenuItem.Text = "HGM9410"
        '
        'HGM9420MenuItem
        '
        Me.HGM9420MenuItem.Name = "HGM9420MenuItem"
        Me.HGM9420MenuItem.Text = "HGM9420"
        '
        'HGM95XXToolStripMenuItem2
        '
        Me.HGM95XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9510MenuItem, Me.HGM9520MenuItem, Me.HGM9530ToolStripMenuItem, Me.HGM9540ToolStripMenuItem, Me.HGM9560MenuItem, Me.HGM9580MenuItem})
        Me.HGM95XXToolStripMenuItem2.Name = "HGM95XXToolStripMenuItem2"
        Me.HGM95XXToolStripMenuItem2.Text = "HGM95XX"
        '
        'HGM9510MenuItem
        '
        Me.HGM9510MenuItem.Name = "HGM9510MenuItem"
        Me.HGM9510MenuItem.Text = "HGM9510"
        '
        'HGM9520MenuItem
        '
        Me.HGM9520MenuItem.Name = "HGM9520MenuItem"
        Me.HGM9520MenuItem.Text = "HGM9520"
        '
        'HGM9530ToolStripMenuItem
        '
        Me.HGM9530ToolStripMenuItem.Name = "HGM9530ToolStripMenuItem"
        Me.HGM9530ToolStripMenuItem.Text = "HGM9530"
        '
        'HGM9540ToolStripMenuItem
        '
        Me.HGM9540ToolStripMenuItem.Name = "HGM9540ToolStripMenuItem"
        Me.HGM9540ToolStripMenuItem.Text = "HGM9540"
        '
        'HGM9560MenuItem
        '
        Me.HGM9560MenuItem.Name = "HGM9560MenuItem"
        Me.HGM9560MenuItem.Text = "HGM9560"
        '
        'HGM9580MenuItem
        '
        Me.HGM9580MenuItem.Name = "HGM9580MenuItem"
        Me.HGM9580MenuItem.Text = "HGM9580"
        '
        'HGM96XXToolStripMenuItem2
        '
        Me.HGM96XXToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM9610MenuItem, Me.HGM9620MenuItem})
        Me.HGM96XXToolStripMenuItem2.Name = "HGM96XXToolStripMenuItem2"
        Me.HGM96XXToolStripMenuItem2.Text = "HGM96XX"
        '
        'HGM9610MenuItem
        '
        Me.HGM9610MenuItem.Name = "HGM9610MenuItem"
        Me.HGM9610MenuItem.Text = "HGM9610"
        '
        'HGM9620MenuItem
        '
        Me.HGM9620MenuItem.Name = "HGM9620MenuItem"
        Me.HGM9620MenuItem.Text = "HGM9620"
        '
        '选项TToolStripMenuItem
        '
        Me.选项TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.语言ToolStripMenuItem, Me.语言ToolStripMenuItem1, Me.操作权限ToolStripMenuItem, Me.在线更新ToolStripMenuItem, Me.系统工具TToolStripMenuItem, Me.配置转换ToolStripMenuItem})
        Me.选项TToolStripMenuItem.Name = "选项TToolStripMenuItem"
        Me.选项TToolStripMenuItem.Text = "选项(&T)"
        '
        '语言ToolStripMenuItem
        '
        Me.语言ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.中文ToolStripMenuItem, Me.英文ToolStripMenuItem, Me.繁体中文ToolStripMenuItem})
        Me.语言ToolStripMenuItem.Name = "语言ToolStripMenuItem"
        Me.语言ToolStripMenuItem.Text = "语言(&L)"
        '
        '中文ToolStripMenuItem
        '
        Me.中文ToolStripMenuItem.Name = "中文ToolStripMenuItem"
        Me.中文ToolStripMenuItem.Text = "简体中文"
        '
        '英文ToolStripMenuItem
        '
        Me.英文ToolStripMenuItem.Name = "英文ToolStripMenuItem"
        Me.英文ToolStripMenuItem.Text = "English"
        '
        '繁体中文ToolStripMenuItem
        '
        Me.繁体中文ToolStripMenuItem.Name = "繁体中文ToolStripMenuItem"
        Me.繁体中文ToolStripMenuItem.Text = "繁體中文"
        '
        '语言ToolStripMenuItem1
        '
        Me.语言ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.简体中文ToolStripMenuItem, Me.英文EnglishToolStripMenuItem, Me.繁体中文ToolStripMenuItem1})
        Me.语言ToolStripMenuItem1.Name = "语言ToolStripMenuItem1"
        Me.语言ToolStripMenuItem1.Text = "参数窗口"
        '
        '简体中文ToolStripMenuItem
        '
        Me.简体中文ToolStripMenuItem.Name = "简体中文ToolStripMenuItem"
        Me.简体中文ToolStripMenuItem.Text = "简体中文"
        '
        '英文EnglishToolStripMenuItem
        '
        Me.英文EnglishToolStripMenuItem.Name = "英文EnglishToolStripMenuItem"
        Me.英文EnglishToolStripMenuItem.Text = "English"
        '
        '繁体中文ToolStripMenuItem1
        '
        Me.繁体中文ToolStripMenuItem1.Name = "繁体中文ToolStripMenuItem1"
        Me.繁体中文ToolStripMenuItem1.Text = "繁體中文"
        '
        '操作权限ToolStripMenuItem
        '
        Me.操作权限ToolStripMenuItem.Name = "操作权限ToolStripMenuItem"
        Me.操作权限ToolStripMenuItem.Text = "操作权限"
        '
        '在线更新ToolStripMenuItem
        '
        Me.在线更新ToolStripMenuItem.Name = "在线更新ToolStripMenuItem"
        Me.在线更新ToolStripMenuItem.Text = "在线更新"
        '
        '系统工具TToolStripMenuItem
        '
        Me.系统工具TToolStripMenuItem.Name = "系统工具TToolStripMenuItem"
        Me.系统工具TToolStripMenuItem.Text = "系统工具(&T)"
        '
        '配置转换ToolStripMenuItem
        '
        Me.配置转换ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM6100UToHGM6100NToolStripMenuItem, Me.HGToolStripMenuItem})
        Me.配置转换ToolStripMenuItem.Name = "配置转换ToolStripMenuItem"
        Me.配置转换ToolStripMenuItem.Text = "配置转换"
        '
        'HGM6100UToHGM6100NToolStripMenuItem
        '
        Me.HGM6100UToHGM6100NToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM6110NNCCANToolStripMenuItem1, Me.HGM6120NNCCANToolStripMenuItem2})
        Me.HGM6100UToHGM6100NToolStripMenuItem.Name = "HGM6100UToHGM6100NToolStripMenuItem"
        Me.HGM6100UToHGM6100NToolStripMenuItem.Text = "HGM6100U To HGM6100N"
        '
        'HGM6110NNCCANToolStripMenuItem1
        '
        Me.HGM6110NNCCANToolStripMenuItem1.Name = "HGM6110NNCCANToolStripMenuItem1"
        Me.HGM6110NNCCANToolStripMenuItem1.Text = "HGM6110N/NC/CAN"
        '
        'HGM6120NNCCANToolStripMenuItem2
        '
        Me.HGM6120NNCCANToolStripMenuItem2.Name = "HGM6120NNCCANToolStripMenuItem2"
        Me.HGM6120NNCCANToolStripMenuItem2.Text = "HGM6120N/NC/CAN"
        '
        'HGToolStripMenuItem
        '
        Me.HGToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM410NToolStripMenuItem, Me.HGM420NToolStripMenuItem})
        Me.HGToolStripMenuItem.Name = "HGToolStripMenuItem"
        Me.HGToolStripMenuItem.Text = "HGM410N/HGM420N"
        '
        'HGM410NToolStripMenuItem
        '
        Me.HGM410NToolStripMenuItem.Name = "HGM410NToolStripMenuItem"
        Me.HGM410NToolStripMenuItem.Text = "HGM410N"
        '
        'HGM420NToolStripMenuItem
        '
        Me.HGM420NToolStripMenuItem.Name = "HGM420NToolStripMenuItem"
        Me.HGM420NToolStripMenuItem.Text = "HGM420N"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Text = "帮助(&H)"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Text = "目录(&C)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "关于(&A)..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton2, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator1, Me.ToolStripLabel5, Me.ToolStripSplitButton1, Me.ToolStripLabel3, Me.ToolStripTextBox3, Me.ToolStripLabel1, Me.ToolStripButton7, Me.ToolStripButton9, Me.ToolStripButton8, Me.ToolStripLabel4, Me.ToolStripTextBox4})
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1016, 25)
        Me.ToolStrip.TabIndex = 1
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HGM8140ToolStripMenuItem1, Me.HGM8140ZToolStripMenuItem1})
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Text = "新建"
        '
        'HGM8140ToolStripMenuItem1
        '
        Me.HGM8140ToolStripMenuItem1.Name = "HGM8140ToolStripMenuItem1"
        Me.HGM8140ToolStripMenuItem1.Text = "HGM8140"
        '
        'HGM8140ZToolStripMenuItem1
        '
        Me.HGM8140ZToolStripMenuItem1.Name = "HGM8140ZToolStripMenuItem1"
        Me.HGM8140ZToolStripMenuItem1.Text = "HGM8140Z"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Text = "打开"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Text = "保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "读取配置"
        Me.ToolStripButton9.Enabled = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "写入配置"
        Me.ToolStripButton8.Enabled = False
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Text = "端口:"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(100, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "刷新"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Text = "地址:"
        '
        'ToolStripTextBox3
        '
        Me.ToolStripTextBox3.Name = "ToolStripTextBox3"
        Me.ToolStripTextBox3.Size = New System.Drawing.Size(50, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "IP:"
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Size = New System.Drawing.Size(250, 22)
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripLabel1.Visible = False
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Text = "配置文件："
        Me.ToolStripLabel4.Visible = False
        '
        'ToolStripTextBox4
        '
        Me.ToolStripTextBox4.AutoSize = False
        Me.ToolStripTextBox4.Name = "ToolStripTextBox4"
        Me.ToolStripTextBox4.Size = New System.Drawing.Size(300, 25)
        Me.ToolStripTextBox4.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripProgressBar1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip.TabIndex = 2
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "通讯状态:"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "未连接"
        Me.ToolStripStatusLabel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = ""
        Me.ToolStripStatusLabel3.Spring = True
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Text = ""
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Text = ""
        Me.ToolStripStatusLabel6.Visible = False
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 629)
        Me.Panel1.TabIndex = 3
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(220, 629)
        Me.TreeView1.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(220, 49)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(6, 629)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.PictureBox1.Image = Global.HGM9X00.My.Resources.Resources.fix
        Me.PictureBox1.Location = New System.Drawing.Point(220, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(226, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(790, 24)
        Me.Label1.Padding = New System.Windows.Forms.Padding(18, 0, 0, 0)
        Me.Label1.TabIndex = 6
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(930, 648)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 25)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "取消"
        Me.Button1.Visible = False
        '
        'IpAddr1
        '
        Me.IpAddr1.Location = New System.Drawing.Point(360, 26)
        Me.IpAddr1.Name = "IpAddr1"
        Me.IpAddr1.Size = New System.Drawing.Size(170, 21)
        Me.IpAddr1.TabIndex = 8
        Me.IpAddr1.Visible = False
        '
        'TmrMain
        '
        Me.TmrMain.Interval = 100
        '
        'TmrAlarm
        '
        Me.TmrAlarm.Enabled = True
        Me.TmrAlarm.Interval = 500
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 700)
        Me.Controls.Add(Me.IpAddr1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FrmMain"
        Me.Text = "HGM8140"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
