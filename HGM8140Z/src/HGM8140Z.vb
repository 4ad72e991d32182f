' Connects the HGM8140Z controller to the shared configuration framework. It fills the navigation
' tree, opens the page that matches the chosen tree node, and moves configuration blocks to and
' from .hgm XML files. The node keys added by LoadTree are the strings TreeViewEvents switches on,
' so the two must change together. The open page held in fr links screen and data. Toggling its
' Enabled state with ReadValueFlag False lets SaveFile take the page's control values first, and
' with ReadValueFlag True the page picks up values just loaded or converted. SaveFile and LoadFile
' must use the same block and string names for a saved file to read back.
Imports System.Xml
Imports SmartGen


Public Class HGM8140Z
    Inherits common


    ''' <param name="_Name">控制器名称</param>
    Public Sub New(ByVal _Name As String, Optional ByVal ifSetContrName As Boolean = True)
        ' Passing ifSetContrName as False keeps the current configuration name and skips the
        ' default-value initialisation, so only the monitored name changes.
        If ifSetContrName Then
            common.ContrConfigName = _Name
            Initvalue_6100N.SetInitvalue()
        End If
        ContrMonitorName = _Name
        Mod_SersorPoint.Initial_CurvePoint()
        ComCmd.ReadUcode = True
    End Sub

    ''' <summary>
    ''' 加载树子节点
    ''' </summary>
    ''' <param name="TV">控件树</param>
    Public Overrides Sub LoadTree(ByRef TV As TreeView)
        ' Each language branch adds the same node keys in the same order and differs only in
        ' display text. TreeViewEvents dispatches on the key, never the text, so any key added
        ' here needs a matching Case there.
        TV.Nodes.Clear()
        Select Case Language
            Case _Language.Chinese
                TV.Nodes.Add("Config", "模块配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模块设置")
                    .Add("Gens", "发电")
                    .Add("Timer", "定时器设置")
                    .Add("Engine", "发动机设置")
                    .Add("Load", "负载设置")
                    .Add("Switch", "开关设置")
                    .Add("Sensor", "模拟传感器设置")

                    .Add("Input", "开关量输入口设置")
                    .Add("Output", "继电器输出口设置")
                    .Add("Scheduled Run", "定时开机设置")

                    .Add("Scheduled Not Run", "定时不开机设置")
                    .Add("MasterSlave", "主备循环开机设置")

                    .Add("Maintenance", "维护设置")
                    .Add("UserPage", "自定义主题")
                End With

                ' The Output parent and its first Output child share a key and open the same relay
                ' page. The six period nodes end in their number and the three combined nodes in
                ' their pair, which TreeViewEvents copies into the page's Tag.
                With TV.Nodes("Config").Nodes("Output").Nodes
                    .Add("Output", "继电器输出口设置")
                    .Add("UserOutput1", "自定义时间段输出1")
                    .Add("UserOutput2", "自定义时间段输出2")
                    .Add("UserOutput3", "自定义时间段输出3")
                    .Add("UserOutput4", "自定义时间段输出4")
                    .Add("UserOutput5", "自定义时间段输出5")
                    .Add("UserOutput6", "自定义时间段输出6")

                    .Add("UserOutput1_2", "自定义组合输出1-2")
                    .Add("UserOutput3_4", "自定义组合输出3-4")
                    .Add("UserOutput5_6", "自定义组合输出5-6")
                End With

                With TV.Nodes("Config").Nodes("Sensor").Nodes
                    .Add("TemperatureSensor", "温度传感器")
                    .Add("PressureSensor", "压力传感器")
                    .Add("LevelSensor", "燃油位传感器")
                    .Add("FlexibleSensor", "可编程传感器")

                End With


                TV.Nodes.Add("Monitor", "模块监控")
                With TV.Nodes("Monitor").Nodes
                    .Add("GenStatus", "发电机组状态")

                    .Add("Electricity Display", "电量显示")
                    .Add("EventLog", "历史记录")
                    .Add("DataAnalysis", "数据分析")
                End With
                TV.Nodes.Add("Adjust", "数据校准")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "日期/时间及累计数据")
                End With

            Case _Language.TraditionalChinese
                TV.Nodes.Add("Config", "模塊配置")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "模塊設置")
                    .Add("Gens", "發電")
                    .Add("Timer", "定時器設置")
                    .Add("Engine", "發動機設置")
                    .Add("Load", "負載設置")
                    .Add("Switch", "開關設置")
                    .Add("Sensor", "模擬傳感器設置")
                    .Add("Input", "開關量輸入口設置")
                    .Add("Output", "繼電器輸出口設置")
                    .Add("Scheduled Run", "定時開機設置")
                    .Add("Scheduled Not Run", "定時不開機設置")
                    .Add("MasterSlave", "主備循環開機設置")
                    .Add("Maintenance", "維護設置")
                    .Add("UserPage", "自定義主題")
                End With

                With TV.Nodes("Config").Nodes("Output").Nodes
                    .Add("Output", "繼電器輸出口設置")
                    .Add("UserOutput1", "自定義時間段輸出1")
                    .Add("UserOutput2", "自定義時間段輸出2")
                    .Add("UserOutput3", "自定義時間段輸出3")
                    .Add("UserOutput4", "自定義時間段輸出4")
                    .Add("UserOutput5", "自定義時間段輸出5")
                    .Add("UserOutput6", "自定義時間段輸出6")

                    .Add("UserOutput1_2", "自定義組合輸出1-2")
                    .Add("UserOutput3_4", "自定義組合輸出3-4")
                    .Add("UserOutput5_6", "自定義組合輸出5-6")
                End With

                With TV.Nodes("Config").Nodes("Sensor").Nodes
                    .Add("TemperatureSensor", "溫度傳感器")
                    .Add("PressureSensor", "壓力傳感器")
                    .Add("LevelSensor", "燃油位傳感器")
                    .Add("FlexibleSensor", "可編程傳感器")
                End With


                TV.Nodes.Add("Monitor", "模塊監控")
                With TV.Nodes("Monitor").Nodes
                    .Add("GenStatus", "發電機組狀態")

                    .Add("Electricity Display", "電量顯示")
                    .Add("EventLog", "歷史記錄")
                    .Add("DataAnalysis", "數據分析")
                End With

                TV.Nodes.Add("Adjust", "數據校準")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "日期/時間及累計數據")
                End With

            Case Else
                TV.Nodes.Add("Config", "Module")
                With TV.Nodes("Config").Nodes
                    .Add("Module", "Module Settings")

                    .Add("Gens", "Generator")
                    .Add("Timer", "Timers")

                    .Add("Engine", "Engine")

                    .Add("Load", "Load")

                    .Add("Switch", "Switch")

                    .Add("Sensor", "Sensor")

                    .Add("Input", "Digital Inputs")
                    .Add("Output", "Relay Outputs")
                    .Add("Scheduled Run", "Scheduled Run")
                    .Add("Scheduled Not Run", "Scheduled Not Run")
                    .Add("MasterSlave", "Master Or Slave")

                    .Add("Maintenance", "Maintenance")
                    .Add("UserPage", "Custom Theme")
                End With

                With TV.Nodes("Config").Nodes("Output").Nodes
                    .Add("Output", "Relay Outputs")
                    .Add("UserOutput1", "User Defined Period 1")
                    .Add("UserOutput2", "User Defined Period 2")
                    .Add("UserOutput3", "User Defined Period 3")
                    .Add("UserOutput4", "User Defined Period 4")
                    .Add("UserOutput5", "User Defined Period 5")
                    .Add("UserOutput6", "User Defined Period 6")

                    .Add("UserOutput1_2", "User Defined Combined 1-2")
                    .Add("UserOutput3_4", "User Defined Combined 3-4")
                    .Add("UserOutput5_6", "User Defined Combined 5-6")
                End With

                With TV.Nodes("Config").Nodes("Sensor").Nodes
                    .Add("TemperatureSensor", "Temperature Sensor")
                    .Add("PressureSensor", "Pressure Sensor")
                    .Add("LevelSensor", "Fuel Level Sensor")
                    .Add("FlexibleSensor", "Flexible Sensor")

                End With


                TV.Nodes.Add("Monitor", "Module Monitoring")
                With TV.Nodes("Monitor").Nodes
                    .Add("GenStatus", "Generator Status")

                    .Add("Electricity Display", "Electricity Display")
                    .Add("EventLog", "Event Log")
                    .Add("DataAnalysis", "Data Analysis")
                End With

                TV.Nodes.Add("Adjust", "Module Calibrate")
                With TV.Nodes("Adjust").Nodes
                    .Add("TimeAdjust", "Data/Time and Accumulation")
                End With

        End Select
        ' Selecting the first root node, Config, targets the module settings page, because
        ' TreeViewEvents maps Config to that page.
        TV.ExpandAll()
        TV.SelectedNode = TV.Nodes(0)
    End Sub
    ''' <summary>
    ''' 树形菜单点击事件
    ''' </summary>
    Public Overrides Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' Only one page is open at a time, so the previous page is closed before the next is
        ' chosen.
        If fr IsNot Nothing Then
            fr.Close()
        End If
        TopLable.Text = e.Node.Text
        Select Case e.Node.Name
            ' Group nodes such as Config, Sensor, Monitor and Adjust open the same page as their
            ' first child, so clicking a header still shows a page.
            Case "Config", "Module"
                fr = New Frm_Module()
            Case "Mains"
                fr = New Frm_Mains()
            Case "Gens"
                fr = New Frm_Gens()
            Case "Timer"
                fr = New Frm_Timer()
            Case "Engine"
                fr = New Frm_Engine()
            Case "Load"
                fr = New Frm_Loads()
            Case "Switch"
                fr = New Frm_Switch()
            Case "Sensor", "TemperatureSensor"
                fr = New Frm_TemperatureSensor()
            Case "PressureSensor"
                fr = New Frm_PressureSensor()
            Case "LevelSensor"
                fr = New Frm_LevelSensor()
            Case "FlexibleSensor"
                fr = New Frm_Sensor()
            Case "Input"
                fr = New Frm_Input()
            Case "Output"
                fr = New Frm_Output()
            Case "UserOutput1", "UserOutput2", "UserOutput3", "UserOutput4", "UserOutput5", "UserOutput6"
                fr = New Frm_Out_Delay_User()
                ' Tag gets the last character of the key; for example, UserOutput4 gives "4", so
                ' the shared period page knows which of the six it edits.
                fr.Tag = Right(e.Node.Name, 1)
            Case "UserOutput1_2", "UserOutput3_4", "UserOutput5_6"
                fr = New Frm_Out_Relay_Com()
                ' Tag gets the last three characters; for example, UserOutput3_4 gives "3_4" for
                ' the shared combined-output page.
                fr.Tag = Right(e.Node.Name, 3)
            Case "Scheduled Run"
                fr = New Frm_Start()
            Case "Scheduled Not Run"
                fr = New Frm_Stop()
            Case "Maintenance"
                fr = New Frm_Maintenance()
            Case "Monitor", "GenStatus"
                fr = New Frm_GenStatus()
            Case "Electricity Display"
                fr = New Frm_Electric()
            Case "EventLog"
                fr = New Frm_Event()
            Case "DataAnalysis"
                fr = New Frm_DataAnalysis()
            Case "TimeAdjust", "Adjust"
                fr = New Frm_TimeAdjust()
            Case "DataAdjust"
                fr = New Frm_Calibrate_VoltCurrent()
            Case "UserPage"
                fr = New Frm_UserPage_HGM6100N()
            Case "MasterSlave"
                fr = New Frm_MasterAndSlaver()
        End Select

        ' A node that opens no page (the HGM9xxx trees) leaves fr on the page just closed.
        If fr Is Nothing OrElse fr.IsDisposed Then Return
        ' Each page is shown as a maximized MDI child with no control box, titled with the node's
        ' display text.
        fr.Text = e.Node.Text
        fr.AutoScroll = True
        fr.MdiParent = Frm_MDI
        fr.ControlBox = False
        fr.WindowState = FormWindowState.Maximized
        fr.Show()
    End Sub

    ''' <summary>
    ''' 保存文件
    ''' </summary>
    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean
        Dim i As Integer = 0
        Dim result As Boolean = False

        ' A name shorter than five characters cannot hold a base name plus .hgm, so it fails
        ' before anything is written.
        If Len(FileName) < 5 Then Return False
        ' Mid from position Len-3 takes the last four characters. For example, "a.HGM" has length
        ' 5, Mid(…, 2, 4) gives ".HGM", and LCase makes it ".hgm". Any other extension returns
        ' False without touching the disk.
        If LCase(Mid(FileName, Len(FileName) - 3, 4)) = ".hgm" Then
            ' With ReadValueFlag False, toggling Enabled lets the open page write its current
            ' control values into the configuration before it is serialised.
            ReadValueFlag = False
            fr.Enabled = False
            fr.Enabled = True
            Dim set1 As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
            set1.Indent = True
            ' The layout is a Controller root holding Info (version, config name, password flag as
            ' 1 or 0), then Config holding one element per block followed by the string element.
            Using writer As XmlWriter = XmlWriter.Create(FileName, set1)
                writer.WriteStartElement("Controller")

                writer.WriteStartElement("Info")
                writer.WriteElementString("Version", Application.ProductVersion)
                writer.WriteElementString("ConName", ContrConfigName)
                writer.WriteElementString("IFWriteContrPassword", CStr(IIf(IFWriteContrPassword, 1, 0)))
                writer.WriteEndElement()

                writer.WriteStartElement("Config")
                ' Blocks are written in a fixed order, but LoadBigConfig finds each one by its
                ' Name, so this order is not what reading depends on.
                SaveConfig(writer, BigConfig_1000)
                SaveConfig(writer, BigConfig_1106)
                SaveConfig(writer, BigConfig_2000)

                SaveConfig(writer, BigConfig_Display_2200)
                SaveConfig(writer, BigConfig_IP_2500)
                SaveConfig(writer, BigConfig_UserInput_2600)
                SaveConfig(writer, BigConfig_UserOutput_2700)
                SaveConfig(writer, BigConfig_SensorAlarm_2800)
                SaveConfig(writer, BigConfig_3000)
                SaveConfig(writer, BigConfig_6000)
                ' The input names and the flexible sensor name are stored as attributes under
                ' fixed element names that LoadFile looks up one by one.
                writer.WriteStartElement(BigConfig_Strings_4000.Name)
                SaveConfigString(writer, Config_String.开关量输入口1显示字符串, "Input1")
                SaveConfigString(writer, Config_String.开关量输入口2显示字符串, "Input2")
                SaveConfigString(writer, Config_String.开关量输入口3显示字符串, "Input3")
                SaveConfigString(writer, Config_String.开关量输入口4显示字符串, "Input4")
                SaveConfigString(writer, Config_String.开关量输入口5显示字符串, "Input5")
                SaveConfigString(writer, Config_String.开关量输入口6显示字符串, "Input6")
                SaveConfigString(writer, Config_String.可编程传感器字符串, "Sensor1")

                writer.WriteEndElement()
                writer.WriteEndElement()

                writer.WriteEndElement()
                writer.Flush()

                result = True
            End Using

        End If
        Return result

    End Function
    Private Sub SaveConfig(ByRef writer As System.Xml.XmlWriter, ByVal _BigConfig As BigConfig)
        Dim i As Integer = 0
        ' Each entry becomes an element named by its 1-based position padded to four digits, so
        ' the third entry is N0003, with the raw value as its Value attribute. LoadBigConfig
        ' ignores these names and uses only child order, so the order of ConfigList is the file
        ' format.
        writer.WriteStartElement(_BigConfig.Name)

        i = 0
        For Each tempConfig As Config In _BigConfig.ConfigList

            i += 1
            writer.WriteStartElement("N" & Format(i, "0000"))
            writer.WriteAttributeString("Value", CStr(tempConfig.IndataValue))

            writer.WriteEndElement()

        Next
        writer.WriteEndElement()
    End Sub
    Private Sub SaveConfigString(ByRef writer As System.Xml.XmlWriter, ByVal tempstr As String, ByVal tempName As String)

        writer.WriteStartElement(tempName)
        writer.WriteAttributeString("Value", tempstr)
        writer.WriteEndElement()

    End Sub

    ''' <summary>
    ''' 读取文件
    ''' </summary>
    Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
        Dim xml As New System.Xml.XmlDocument
        Try

            ' Unreadable XML, a missing IFWriteContrPassword, Input or Sensor1 element, or a bad
            ' value all end in the Catch and return False. Blocks already read before the failure
            ' stay changed in memory.
            xml.Load(FileName)
            Dim xmlnode As Xml.XmlNode = xml.SelectSingleNode("//IFWriteContrPassword")
            ' Only text that Val reads as 1 turns the flag on; 0, other numbers, words or empty
            ' text give False.
            IFWriteContrPassword = CBool(IIf(Val(xmlnode.InnerText) = 1, True, False))

            ' Each block is found by element name, so its place in the file does not matter, and a
            ' block missing from the file keeps its current values.
            LoadBigConfig(BigConfig_1000, xml)
            LoadBigConfig(BigConfig_1106, xml)
            LoadBigConfig(BigConfig_2000, xml)


            LoadBigConfig(BigConfig_Display_2200, xml)
            LoadBigConfig(BigConfig_IP_2500, xml)
            LoadBigConfig(BigConfig_UserInput_2600, xml)
            LoadBigConfig(BigConfig_UserOutput_2700, xml)
            LoadBigConfig(BigConfig_SensorAlarm_2800, xml)
            LoadBigConfig(BigConfig_3000, xml)
            LoadBigConfig(BigConfig_6000, xml)

            Config_String.开关量输入口1显示字符串 = xml.SelectSingleNode("//Input1").Attributes("Value").Value
            Config_String.开关量输入口2显示字符串 = xml.SelectSingleNode("//Input2").Attributes("Value").Value
            Config_String.开关量输入口3显示字符串 = xml.SelectSingleNode("//Input3").Attributes("Value").Value
            Config_String.开关量输入口4显示字符串 = xml.SelectSingleNode("//Input4").Attributes("Value").Value
            Config_String.开关量输入口5显示字符串 = xml.SelectSingleNode("//Input5").Attributes("Value").Value
            Config_String.开关量输入口6显示字符串 = xml.SelectSingleNode("//Input6").Attributes("Value").Value

            Config_String.可编程传感器字符串 = xml.SelectSingleNode("//Sensor1").Attributes("Value").Value

            ' With ReadValueFlag True, the Enabled toggle makes the open page pick up the loaded
            ' values; the flag is cleared again so a later toggle behaves as it does in SaveFile.
            ReadValueFlag = True
            fr.Enabled = False
            fr.Enabled = True
            ReadValueFlag = False

            Return True

        Catch ex As Exception
            Return False
        Finally
            xml = Nothing
        End Try
    End Function

    Private Sub LoadBigConfig(ByRef BigCon As BigConfig, ByVal xmlDoc As System.Xml.XmlDocument)
        Dim i As Integer = 0
        ' The XPath takes the first element with this name anywhere in the document, so the name
        ' must not also appear elsewhere.
        Dim nConfig As Xml.XmlNode = xmlDoc.SelectSingleNode("//" & BigCon.Name)
        If nConfig Is Nothing Then Return
        For Each node As Xml.XmlNode In nConfig.ChildNodes
            ' Children fill ConfigList by position from index 0. Fewer children leave the
            ' remaining entries unchanged, more children than entries throw, and text reads as 0
            ' through Val. A value outside 0–65535 fails CUShort, and that exception makes
            ' LoadFile return False.
            BigCon.ConfigList(i).IndataValue = CUShort(Val(node.Attributes("Value").Value))
            i += 1
        Next
    End Sub

    Public Overrides Sub Main_Cycle()
        ' The shared base cycle runs first, then the model's own cycle in WorkMain_6100N.
        MyBase.Main_Cycle()

        Call WorkMain_6100N.Main_BigCycle()
    End Sub
#Region "转换配置文件"
    ''' <summary>
    ''' 转换配置文件
    ''' </summary>
    Public Overrides Function ConvertConfigFile(ByVal Filename As String, ByVal tempStr As String) As Boolean
        Dim i As Integer
        Try

            For i = 0 To BigConfig_1000.ConfigList.Count - 1
                ' tempStr holds 5-character numeric fields from character 11 onward, and entry i
                ' of block 1000 reads field i. For example, i = 2 reads characters 21 to 25. A
                ' field past the end of the string yields an empty Mid, which Val turns into 0.
                BigConfig_1000.ConfigList(i).IndataValue = CUShort(Val(Mid(tempStr, i * 5 + 11, 5)))
            Next

            For i = 0 To BigConfig_1106.ConfigList.Count - 1
                ' Block 1106 starts at field 106, so its entry 0 reads from character 106 × 5 + 11
                ' = 541. A value that overflows CUShort ends in the Catch with False.
                BigConfig_1106.ConfigList(i).IndataValue = CUShort(Val(Mid(tempStr, (i + 106) * 5 + 11, 5)))
            Next
            ' The open page takes the converted values first, so SaveFile's toggle does not
            ' write its old controls back over them.
            ReadValueFlag = True
            fr.Enabled = False
            fr.Enabled = True
            ReadValueFlag = False

            Dim tempstring As String
            ' The last four characters, expected to be an extension, are dropped. Then name_1.hgm,
            ' name_2.hgm and so on are probed until one does not exist, so no existing file is
            ' overwritten. A Filename shorter than four characters makes Mid throw, which returns
            ' False.
            tempstring = Mid(Filename, 1, Filename.Length - 4)
            i = 1
            Do While System.IO.File.Exists(tempstring & "_" & i & ".hgm")
                i += 1
            Loop
            ' The added .hgm suffix always passes SaveFile's extension check, so the result
            ' depends only on whether writing succeeds; an exception while writing also returns
            ' False through the Catch.
            If SaveFile(tempstring & "_" & i & ".hgm") Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region
End Class
