''' <summary>
''' HAT553 / HAT552 控制器模块：主程序按型号名建立，导航树、页面、配置文件和通讯循环都从这里接入
''' </summary>
Public Class HAT553
    Inherits Common

    ''' <summary>LoadTree 建立的树，读配置后型号改变时（Ev_ChangeTreeview）重建</summary>
    Private Shared TreeV As TreeView

    ''' <summary>节点键（各语言都相同，TreeViewEvents 按键打开页面）；每行第一个是根节点</summary>
    Private Shared ReadOnly NodeKey()() As String = {New String() {"模块配置", "交流电压", "发电机组", "通讯设置"}, New String() {"模块监控", "实时监控", "事件记录"}, New String() {"模块校准"}}
    ''' <summary>
    ''' Each text row must match its NodeKey row in length, because BuildTree passes the same row
    ''' index i to all three arrays and the same j to GetDisplayStr.
    ''' </summary>
    Private Shared ReadOnly NodeText_TW()() As String = {New String() {"模組配置", "交流電壓", "發電機組", "通訊設置"}, New String() {"模組監控", "即時監控", "事件記錄"}, New String() {"模組校準"}}
    Private Shared ReadOnly NodeText_E()() As String = {New String() {"Module", "AC Voltage", "Genset", "Communication"}, New String() {"Module Monitoring", "Monitoring", "Event Log"}, New String() {"Calibration"}}

    ''' <summary>
    ''' ConfigName 只在 ifSetContrName 时设置，MonitorName 总是设置。只监控的对象不重建参数表，
    ''' 以免覆盖已配置型号未保存的修改；还没有参数表时才建立。
    ''' </summary>
    Public Sub New(ByVal _Name As String, Optional ByVal ifSetContrName As Boolean = True)
        If ifSetContrName Then
            Common.ContrConfigName = _Name
        End If
        Common.ContrMonitorName = _Name

        If ifSetContrName OrElse BigConfig_2000 Is Nothing Then
            SetInitvalue()
        End If

        ' 除 "HAT552" 以外都用 553 的输入输出口表
        If Common.InitValue(0) = "HAT552" Then
            Input_C = Input_552_C
            Input_TW = Input_552_TW
            Input_E = Input_552_E
            Output_C = Output_552_C
            Output_TW = Output_552_TW
            Output_E = Output_552_E
        Else
            Input_C = Input_553_C
            Input_TW = Input_553_TW
            Input_E = Input_553_E
            Output_C = Output_553_C
            Output_TW = Output_553_TW
            Output_E = Output_553_E
        End If

        ' Removing before adding keeps a single subscription of the shared handler, however many
        ' HAT553 objects are constructed.
        RemoveHandler WorkMain_553.Ev_ChangeTreeview, AddressOf ChangeTreeview
        AddHandler WorkMain_553.Ev_ChangeTreeview, AddressOf ChangeTreeview
    End Sub

    ''' <summary>建立缺省参数表（HAT553V 换成 HAT553LT 的表）</summary>
    Protected Overridable Sub SetInitvalue()
        Initvalue_553.SetInitvalue()
    End Sub

    Private Shared Sub ChangeTreeview()
        ' Before LoadTree has stored a view, a model-change event is ignored.
        If TreeV IsNot Nothing Then BuildTree(TreeV)
    End Sub

    Public Overrides Sub LoadTree(ByRef TV As TreeView)
        TreeV = TV
        BuildTree(TV)
    End Sub

    Private Shared Sub BuildTree(ByVal TV As TreeView)
        ' Clearing first keeps a rebuild from adding a second set of roots.
        TV.Nodes.Clear()
        For i As Integer = 0 To NodeKey.Length - 1
            ' The node Name is always the NodeKey string, whatever the display language, so the
            ' Select Case in TreeViewEvents matches on one set of keys.
            Dim root As TreeNode = TV.Nodes.Add(NodeKey(i)(0), GetDisplayStr(NodeKey(i), NodeText_TW(i), NodeText_E(i), 0))
            For j As Integer = 1 To NodeKey(i).Length - 1
                root.Nodes.Add(NodeKey(i)(j), GetDisplayStr(NodeKey(i), NodeText_TW(i), NodeText_E(i), j))
            Next
        Next

        If Not Common.fr Is Nothing Then
            Common.fr.Close()
        End If

        TV.ExpandAll()
        TV.SelectedNode = TV.Nodes.Item(0)
    End Sub

    Public Overrides Sub TreeViewEvents(ByVal e As TreeViewEventArgs)
        If Not Common.fr Is Nothing Then
            Common.fr.Close()
            ' The page reference is cleared here, so a node with no matching case leaves no page
            ' open and returns below with only the title changed.
            Common.fr = Nothing
        End If
        Common.TopLable.Text = e.Node.Text

        ' 根节点打开第一个子节点的页面
        Select Case e.Node.Name
            Case "模块配置", "交流电压"
                Common.fr = New Frm_ACVolt
            Case "发电机组"
                Common.fr = New Frm_Gen
            Case "通讯设置"
                Common.fr = New Frm_Communication
            Case "模块监控", "实时监控"
                Common.fr = New frmWatch
            Case "事件记录"
                Common.fr = New Frm_Event
            Case "数据校准"
                Common.fr = New frmAdjust553
        End Select

        If Common.fr Is Nothing Then
            Exit Sub
        End If

        Common.fr.Text = e.Node.Text
        Common.fr.AutoScroll = True
        ' The page opens as a maximized MDI child with no control box, so it can only be replaced
        ' through the tree.
        Common.fr.MdiParent = Common.Frm_MDI
        Common.fr.ControlBox = False
        Common.fr.WindowState = FormWindowState.Maximized
        Common.fr.Show()
    End Sub

    ''' <summary>七个参数块，按地址顺序</summary>
    Private Shared Function Blocks() As BigConfig()
        ' A new array is built on every call from the current block fields, so it picks up blocks
        ' that SetInitvalue has replaced. SaveFile and LoadFile both follow this order.
        Return New BigConfig() {BigConfig_2000, BigConfig_2200, BigConfig_2400, BigConfig_2600, BigConfig_3000, BigConfig_3200, BigConfig_3400}
    End Function

    ''' <summary>
    ''' 保存为 .hgm（XML）：Info（版本、型号、是否写口令）和各参数块的 IndataValue，按块内顺序命名 N0001…
    ''' </summary>
    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean
        ' The name needs at least one character before a case-insensitive ".hgm", so "a.HGM"
        ' passes and ".hgm" alone fails.
        If Len(FileName) < 5 OrElse LCase(Right(FileName, 4)) <> ".hgm" Then
            Return False
        End If
        ' 打开的页面先把界面上的值写回参数表
        Common.ReadValueFlag = False
        If Common.fr IsNot Nothing Then
            ' LoadFile uses the same Enabled toggle with ReadValueFlag True. Only the flag tells
            ' the open page which way the values move.
            Common.fr.Enabled = False
            Common.fr.Enabled = True
        End If

        Dim configset As New XmlWriterSettings()
        configset.Indent = True
        ' Errors from creating or writing the file are not caught here and reach the caller.
        Using writer As XmlWriter = XmlWriter.Create(FileName, configset)
            writer.WriteStartElement("Controller")
            writer.WriteStartElement("Info")
            writer.WriteElementString("Version", Application.ProductVersion)
            writer.WriteElementString("ConName", ContrConfigName)
            writer.WriteElementString("IFWriteContrPassword", IIf(IFWriteContrPassword, "1", "0"))
            writer.WriteEndElement()

            writer.WriteStartElement("Config")
            For Each b As BigConfig In Blocks()
                writer.WriteStartElement(b.Name)
                For n As Integer = 0 To b.ConfigList.Count - 1
                    ' The third entry of a block is written as N0003. LoadFile ignores these names
                    ' and reads children by position.
                    writer.WriteStartElement("N" + Format(n + 1, "0000"))
                    writer.WriteAttributeString("Value", CStr(b.ConfigList(n).IndataValue))
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.Flush()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' 读 .hgm：缺少的块保持原值，块内按顺序赋值；出错返回 False（出错前的块已更新）
    ''' </summary>
    Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
        Dim xmlDoc As New XmlDocument()
        ' With no resolver, the parser does not fetch external resources such as DTDs.
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(FileName)
            ' If the file has no IFWriteContrPassword node, this throws before any block changes,
            ' and the catch returns False.
            IFWriteContrPassword = (Val(xmlDoc.SelectSingleNode("//IFWriteContrPassword").InnerText) = 1)

            For Each b As BigConfig In Blocks()
                Dim Node As XmlNode = xmlDoc.SelectSingleNode("//" + b.Name)
                If Node Is Nothing Then Continue For
                ' The loop runs over the file's children. A block with fewer entries than the file
                ' throws here, and a file with fewer entries leaves the remaining block entries
                ' unchanged.
                For n As Integer = 0 To Node.ChildNodes.Count - 1
                    ' Val reads the leading number, so "abc" gives 0, while "70000" or "-1"
                    ' overflows CUShort and the load returns False.
                    b.ConfigList(n).IndataValue = CUShort(Val(Node.ChildNodes(n).Attributes("Value").Value))
                Next
            Next

            Common.ReadValueFlag = True
            If Common.fr IsNot Nothing Then
                Common.fr.Enabled = False
                Common.fr.Enabled = True
            End If
            ' The flag is reset at once, so a later toggle, such as the one in SaveFile, sees
            ' False again.
            Common.ReadValueFlag = False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Overrides Sub Main_Cycle()
        ' The shared base cycle runs first, then one step of the polling state machine.
        MyBase.Main_Cycle()
        Call WorkMain_553.Main_BigCycle()
    End Sub
End Class
