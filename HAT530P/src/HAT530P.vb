' Adapts the shared Common framework to the 530P module. The constructor records the controller
' name, fills initial values and sensor curves, then points the Input/Output tables at either the
' 552 or the 553 set. LoadTree builds a language-dependent navigation tree, and TreeViewEvents
' maps its node keys to a single maximized MDI child form held in Common.fr. SaveFile and LoadFile
' move the IndataValue of every Config in the Timers, System and Module groups to and from an
' indented .hgm XML file. Both toggle Common.fr.Enabled around ReadValueFlag, so a form must be
' open when they run.
Imports System.Xml
Imports System.IO
Imports SmartGen
Public Class HAT530P
    Inherits Common

    ''' <summary>
    ''' Passing ifSetContrName as False leaves ContrConfigName unchanged, while ContrMonitorName is
    ''' always replaced.
    ''' </summary>
    Public Sub New(ByVal _Name As String, Optional ByVal ifSetContrName As Boolean = True)
        If ifSetContrName Then
            Common.ContrConfigName = _Name
        End If

        Common.ContrMonitorName = _Name

        Call Initvalue_530P.SetInitvalue()

        Call Mod_SersorPoint.Initial_CurvePoint()

        ' Only the exact string "HAT552" selects the 552 tables; any other value in InitValue(0)
        ' falls through to the 553 tables.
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
    End Sub

    Public Overrides Sub LoadTree(ByRef TV As System.Windows.Forms.TreeView)
        ' Node keys are fixed Chinese strings shared by all three languages and only the display
        ' text changes, so TreeViewEvents can dispatch on Name whatever Language is set.
        TV.Nodes.Clear()
        Select Case Common.Language
            Case Common._Language.Chinese
                TV.Nodes.Add("模块配置", "模块配置")
                With TV.Nodes("模块配置").Nodes
                    .Add("模块设置", "模块设置")
                    .Add("定时开停机设置", "定时器设置")
                    .Add("电压", "电压")
                    .Add("频率", "频率")
                End With

                TV.Nodes.Add("模块监控", "模块监控")
                With TV.Nodes("模块监控").Nodes
                    .Add("实时监控", "实时监控")
                End With
            Case Common._Language.TW_Chinese
                TV.Nodes.Add("模块配置", "模組配置")
                With TV.Nodes("模块配置").Nodes
                    .Add("模块设置", "模組設置")
                    .Add("定时开停机设置", "定時器設置")
                    .Add("电压", "電壓")
                    .Add("频率", "頻率")
                End With

                TV.Nodes.Add("模块监控", "模組監控")
                With TV.Nodes("模块监控").Nodes
                    .Add("实时监控", "即時監控")
                End With
            Case Else
                TV.Nodes.Add("模块配置", "Module")
                With TV.Nodes("模块配置").Nodes
                    .Add("模块设置", "Module Settings")
                    .Add("定时开停机设置", "Timer")
                    .Add("电压", "Voltage")
                    .Add("频率", "Frequency")
                End With

                TV.Nodes.Add("模块监控", "Module Monitoring")
                With TV.Nodes("模块监控").Nodes
                    .Add("实时监控", "Monitoring")
                End With
        End Select

        ' The form left over from the previous tree is closed and released before the new tree is
        ' shown.
        If Not Common.fr Is Nothing Then
            Common.fr.Close()
            Common.fr = Nothing
        End If

        TV.ExpandAll()
        TV.SelectedNode = TV.Nodes.Item(0)
    End Sub

    Public Overrides Sub TreeViewEvents(ByVal e As System.Windows.Forms.TreeViewEventArgs)

        ' Only one child form exists at a time, because the previous one is closed before the next
        ' is chosen.
        If Not Common.fr Is Nothing Then
            Common.fr.Close()
            Common.fr = Nothing
        End If
        Common.TopLable.Text = e.Node.Text

        ' A root and its child can share a form: the configuration root and module settings both
        ' open Frm_Module, and the monitoring root and its child both open Frm_Monitor.
        Select Case e.Node.Name
            Case "模块配置", "模块设置"
                Common.fr = New Frm_Module

            Case "定时开停机设置"
                Common.fr = New Frm_Timers

            Case "电压"
                Common.fr = New Frm_Voltage

            Case "频率"
                Common.fr = New Frm_Frequency

            Case "模块监控", "实时监控"
                Common.fr = New Frm_Monitor
            Case "数据校准", "Data Adjust"
                Common.fr = New frmAdjust530P
            Case "模块校准"
                Common.fr = New frmAdjust530P
        End Select

        ' A name not matched above leaves Common.fr as Nothing, so no form opens, although the
        ' header text has already changed.
        If Common.fr Is Nothing Then
            Exit Sub
        End If

        Common.fr.Text = e.Node.Text
        Common.fr.AutoScroll = True
        ' No AutoSize: a maximized child has the MDI client's size anyway, and under Mono AutoSize on
        ' a maximized MDI child resizes it without end.
        ' A maximized MDI child without a control box fills the main window and cannot be closed
        ' by the user.
        Common.fr.MdiParent = Common.Frm_MDI
        Common.fr.ControlBox = False
        Common.fr.WindowState = Windows.Forms.FormWindowState.Maximized
        Common.fr.Show()

    End Sub

    Public Overrides Function SaveFile(ByVal FileName As String) As Boolean
        Dim Num As Integer = 0

        SaveFile = False

        ' The name must be at least five characters long and end in .hgm, compared without regard
        ' to case. For "a.HGM", Len is 5 and Mid takes 4 characters from position 2, giving
        ' ".hgm". Any other name returns False without writing anything.
        If Len(FileName) < 5 Then
            Exit Function
        End If

        If LCase(Mid(FileName, Len(FileName) - 3, 4)) <> ".hgm" Then
            Exit Function
        End If
        ' This Enabled off/on toggle runs while ReadValueFlag is False, the opposite of the toggle
        ' in LoadFile, and it requires Common.fr to be open.
        Common.ReadValueFlag = False
        Common.fr.Enabled = False
        Common.fr.Enabled = True

        Dim configset As New XmlWriterSettings()
        configset.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(FileName, configset)
            writer.WriteStartElement("Controller")
            writer.WriteStartElement("Info")
            writer.WriteElementString("Version", Application.ProductVersion)
            writer.WriteElementString("ConName", ContrConfigName)
            writer.WriteElementString("IFWriteContrPassword", IIf(IFWriteContrPassword, 1, 0))

            writer.WriteEndElement()

            writer.WriteStartElement("Config")

            ' Each group becomes an element named after its BigConfig.Name. It holds one child per
            ' Config, in list order, named N0001, N0002 and so on, with IndataValue in a Value
            ' attribute.
            writer.WriteStartElement(BigConfig_Timers.Name)
            Num = 0
            For Each it As Config In BigConfig_Timers.ConfigList
                Num += 1
                writer.WriteStartElement("N" + Format(Num, "0000"))
                writer.WriteAttributeString("Value", CStr(it.IndataValue))
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

            writer.WriteStartElement(BigConfig_System.Name)
            Num = 0
            For Each it As Config In BigConfig_System.ConfigList
                Num += 1
                writer.WriteStartElement("N" + Format(Num, "0000"))
                writer.WriteAttributeString("Value", CStr(it.IndataValue))
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

            writer.WriteStartElement(BigConfig_Module.Name)
            Num = 0
            For Each it As Config In BigConfig_Module.ConfigList
                Num += 1
                writer.WriteStartElement("N" + Format(Num, "0000"))
                writer.WriteAttributeString("Value", CStr(it.IndataValue))
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()

            writer.WriteEndElement()
            writer.WriteEndElement()

            writer.Flush()

            ' True is set only after every element is written and flushed; an exception from
            ' XmlWriter reaches the caller instead of returning False.
            SaveFile = True
        End Using
    End Function

    '读文件
    Public Overrides Function LoadFile(ByVal FileName As String) As Boolean
        Dim xmlDoc As New XmlDocument()
        ' With no resolver set, external DTDs or entities referenced by the file are not fetched.
        xmlDoc.XmlResolver = Nothing

        Try
            xmlDoc.Load(FileName)
            ' If the file lacks this element, xmlNode1 is Nothing, the next line throws and the
            ' outer Catch returns False. Only the text 1 yields True.
            Dim xmlNode1 As XmlNode = xmlDoc.SelectSingleNode("//IFWriteContrPassword")
            IFWriteContrPassword = IIf(Val(xmlNode1.InnerText) = 1, True, False)

            ' Groups load in the order they were saved; if one fails, the groups before it keep
            ' their new values.
            LoadBigConfig(BigConfig_Timers, xmlDoc)
            LoadBigConfig(BigConfig_System, xmlDoc)
            LoadBigConfig(BigConfig_Module, xmlDoc)

            Try

            Catch ex As Exception

            End Try

            ' The flag is raised only for the Enabled toggle and cleared afterwards, so the open
            ' form sees ReadValueFlag True while the change happens.
            Common.ReadValueFlag = True
            Common.fr.Enabled = False
            Common.fr.Enabled = True
            Common.ReadValueFlag = False

            Return True
        Catch ex As Exception
            Return False
        Finally
            xmlDoc = Nothing
        End Try

    End Function

    Private Sub LoadBigConfig(ByRef BigCon As BigConfig, ByVal xmlDoc As System.Xml.XmlDocument)
        Dim Num As Integer = 0
        ' The // search takes the first element with the group's name anywhere in the document; if
        ' there is none, the group keeps its current values.
        Dim Node As XmlNode = xmlDoc.SelectSingleNode("//" + BigCon.Name)
        If Node Is Nothing Then
            Exit Sub
        End If

        ' Children are matched to ConfigList by position, not by their N number, so fewer children
        ' leave later entries untouched.
        For Each nd As XmlNode In Node.ChildNodes
            ' Val turns text without a leading number into 0, and "12abc" into 12; a value outside
            ' 0 to 65535 makes CUShort throw, which LoadFile catches.
            BigCon.ConfigList(Num).IndataValue = CUShort(Val(nd.Attributes("Value").Value))
            Num += 1
        Next

    End Sub

    Public Overrides Sub Main_Cycle()
        ' The common cycle runs before the 530P-specific cycle on every call.
        MyBase.Main_Cycle()
        Call WorkMain_530P.Main_BigCycle()

    End Sub

    Public Overrides Function ConvertConfigFile(ByVal Filename As String, ByVal tempStr As String) As Boolean

    End Function
End Class
