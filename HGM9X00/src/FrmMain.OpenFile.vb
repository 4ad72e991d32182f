' Loads a configuration file chosen by the user into the main form, and accepts two file layouts.
' A first pass scans the file for a "<Controller>" field. If that field is present, the file is
' loaded as XML and passed to the controller object selected by its ConName node. Otherwise it is
' parsed as a legacy key=value text file: an optional version and the model name are read, the
' form is switched to that model by clicking its menu item, and the file is re-read to fill
' Define.IndataConfig, Config_string and the PLC arrays in file order. The exit handler closes the
' form.
Option Strict Off
Option Explicit On
Imports System
Imports System.Math
Imports System.IO
Imports System.IO.Ports


Imports AxTeeChart
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs from both the toolbar button and the menu item. It does nothing if the dialog is
    ''' cancelled, and it keeps at most one file number open at a time across its passes over the
    ''' file.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click

        Dim OpenDig As OpenFileDialog = New OpenFileDialog()
        Dim ReadSection As String = ""
        ' intID is the next Define.IndataConfig index to fill. configid counts the header fields
        ' skipped so far, and sectionnum is the number of header fields before the model name (1
        ' when a version field was read, else 0).
        Dim intID As UShort = 0
        Dim configid As UShort = 0
        Dim LineValue As String = ""
        Dim filenum As Integer
        Dim sectionnum As UShort = 0
        ' addsign is the number of extra IndataConfig slots a text-label entry takes up in version
        ' 2.0+ files (9, so a label spans 10 slots).
        Dim addsign As UShort = 0
        ' Files without a version field keep 1.0 and so take every pre-2.0 branch below.
        Dim Version As Version = New Version("1.0")
        OpenDig.Filter = "config.hgm|*.hgm"
        If OpenDig.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim FileName = OpenDig.FileName
            ' FreeFile returns an unused file number for the legacy VB file I/O functions used
            ' throughout.
            filenum = FreeFile()

            FileOpen(filenum, FileName, OpenMode.Input)
            Dim ctrflag As Boolean = False
            ' Input reads one comma- or newline-delimited field at a time. This marker alone
            ' decides between the XML loader and the text parser, and the file is closed before
            ' either branch reopens it.
            While Not EOF(filenum)
                Input(filenum, LineValue)
                If Trim(LineValue).Contains("<Controller>") Then
                    ctrflag = True
                    Exit While
                End If
            End While
            FileClose(filenum)

            If Not ctrflag Then
                Me.ToolStripTextBox4.Text = FileName
                Me.ToolStripTextBox4.Visible = True
                ' InitValue(1) = 1 selects the English caption; any other value selects the
                ' Chinese one.
                Me.ToolStripLabel4.Text = IIf(Define.InitValue(1) = 1, "Config File:", "配置文件：")
                Me.ToolStripLabel4.Visible = True
                Dim VerNum As Double
                filenum = FreeFile()
                FileOpen(filenum, FileName, OpenMode.Input)
                While Not EOF(filenum)
                    Input(filenum, LineValue)
                    ' When a field has no "=", IndexOf returns -1, so Substring(0) keeps the whole
                    ' field.
                    LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                    ' Header scan: each leading value that starts with "Ver" sets the version,
                    ' e.g. "Ver2.0" gives VerNum 2 and Version 2.0. The first value that does not
                    ' start with "Ver" is taken as the model name and ends the scan.
                    If Mid(LineValue, 1, 3) = "Ver" Then
                        VerNum = Val(Replace(LineValue, "Ver", ""))
                        Version = New Version(Replace(LineValue, "Ver", ""))
                    Else
                        ReadSection = LineValue
                        Exit While
                    End If
                End While
                ' A version field adds one header field, so the data pass below must skip two
                ' header fields instead of one.
                If VerNum > 0 Then
                    sectionnum += 1
                End If
                FileClose(filenum)

                ' Only these model names are accepted; any other value, including an empty one,
                ' goes to the error branch that clears the file display.
                If ReadSection = "HGM9220" Or ReadSection = "HGM9210" Or ReadSection = "HGM9310" Or ReadSection = "HGM9320" Or ReadSection = "HGM9410" Or ReadSection = "HGM9420" Or ReadSection = "HGM9510" Or ReadSection = "HGM9520" Or ReadSection = "HGM9610" Or ReadSection = "HGM9620" Or ReadSection = "HGM9560" Or ReadSection = "HGM9580" Or ReadSection = "HGM9120" Or ReadSection = "HGM9310MPU(CAN)" Or ReadSection = "HGM9320MPU(CAN)" Or ReadSection = "HGM9530" Or ReadSection = "HGM9540" Then
                    Define.InitValue(0) = ReadSection
                    ' Clicking the matching menu item runs that item's Click handlers first, so
                    ' the values loaded below are written after the model switch, not overwritten
                    ' by it.
                    Select Case Define.InitValue(0)
                        Case "HGM9210"
                            HGM9210MenuItem.PerformClick()
                        Case "HGM9220"
                            HGM9220MenuItem.PerformClick()
                        Case "HGM9310"
                            HGM9310MenuItem.PerformClick()
                        Case "HGM9320"
                            HGM9320MenuItem.PerformClick()
                        Case "HGM9410"
                            HGM9410MenuItem.PerformClick()
                        Case "HGM9420"
                            HGM9420MenuItem.PerformClick()
                        Case "HGM9510"
                            HGM9510MenuItem.PerformClick()
                        Case "HGM9520"
                            HGM9520MenuItem.PerformClick()
                        Case "HGM9610"
                            HGM9610MenuItem.PerformClick()
                        Case "HGM9620"
                            HGM9620MenuItem.PerformClick()
                        Case "HGM9560"
                            HGM9560MenuItem.PerformClick()
                        Case "HGM9580"
                            HGM9580MenuItem.PerformClick()
                        Case "HGM9120"
                            HGM9120MenuItem.PerformClick()
                        Case "HGM9310MPU(CAN)"
                            HGM9310MPUMenuItem.PerformClick()
                        Case "HGM9320MPU(CAN)"
                            HGM9320MPUMenuItem.PerformClick()
                        Case "HGM9530"
                            HGM9530ToolStripMenuItem.PerformClick()
                        Case "HGM9540"
                            HGM9540ToolStripMenuItem.PerformClick()
                    End Select
                    ' The second pass reopens the file from the start, so the header fields are
                    ' met again and skipped through configid.
                    filenum = FreeFile()
                    FileOpen(filenum, FileName, OpenMode.Input)
                    Dim valnum As Integer
                    ' Try/Finally closes the file even if parsing throws. The exception still
                    ' leaves the handler, so ReadWriteFlag below is set only after a complete
                    ' parse.
                    Try

                    While Not EOF(filenum)
                        Input(filenum, LineValue)
                        ' Fields without "=" are ignored here and advance neither configid nor
                        ' intID.
                        If LineValue.IndexOf("=") <> -1 Then
                            LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                            ' The "[PLC]" marker starts a fixed-order block: timers, counters,
                            ' function data, logic row count, then 16 values per logic row. After
                            ' that block the loop exits, so nothing later in the file is read.
                            If LineValue = "[PLC]" Then
                                ' Each loop consumes exactly as many fields as the array is long;
                                ' a field without "=" still uses up a slot and leaves that element
                                ' unchanged.
                                For valnum = 0 To PLC_Timer_Data.Length - 1
                                    Input(filenum, LineValue)
                                    If LineValue.IndexOf("=") <> -1 Then
                                        LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                                        PLC_Timer_Data(valnum) = Val(LineValue)
                                    End If
                                Next

                                For valnum = 0 To PLC_Counter_Data.Length - 1
                                    Input(filenum, LineValue)
                                    If LineValue.IndexOf("=") <> -1 Then
                                        LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                                        PLC_Counter_Data(valnum) = Val(LineValue)
                                    End If
                                Next

                                ' Every 30th entry, starting at 10, carries a display string for
                                ' functions 1 to 20 instead of a number. For example, valnum 40
                                ' sets the function 2 string and leaves PLC_Function_Data(40)
                                ' unchanged.
                                For valnum = 0 To PLC_Function_Data.Length - 1
                                    Input(filenum, LineValue)
                                    If LineValue.IndexOf("=") <> -1 Then
                                        LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                                        Select Case valnum
                                            Case 10
                                                Config_string.函数1显示字符串 = LineValue
                                            Case 40
                                                Config_string.函数2显示字符串 = LineValue
                                            Case 70
                                                Config_string.函数3显示字符串 = LineValue
                                            Case 100
                                                Config_string.函数4显示字符串 = LineValue
                                            Case 130
                                                Config_string.函数5显示字符串 = LineValue
                                            Case 160
                                                Config_string.函数6显示字符串 = LineValue
                                            Case 190
                                                Config_string.函数7显示字符串 = LineValue
                                            Case 220
                                                Config_string.函数8显示字符串 = LineValue
                                            Case 250
                                                Config_string.函数9显示字符串 = LineValue
                                            Case 280
                                                Config_string.函数10显示字符串 = LineValue
                                            Case 310
                                                Config_string.函数11显示字符串 = LineValue
                                            Case 340
                                                Config_string.函数12显示字符串 = LineValue
                                            Case 370
                                                Config_string.函数13显示字符串 = LineValue
                                            Case 400
                                                Config_string.函数14显示字符串 = LineValue
                                            Case 430
                                                Config_string.函数15显示字符串 = LineValue
                                            Case 460
                                                Config_string.函数16显示字符串 = LineValue
                                            Case 490
                                                Config_string.函数17显示字符串 = LineValue
                                            Case 520
                                                Config_string.函数18显示字符串 = LineValue
                                            Case 550
                                                Config_string.函数19显示字符串 = LineValue
                                            Case 580
                                                Config_string.函数20显示字符串 = LineValue
                                            Case Else
                                                PLC_Function_Data(valnum) = Val(LineValue)
                                        End Select
                                    End If
                                Next
                                ' The count field is not checked for "=", so the whole field is
                                ' passed to Val when "=" is absent.
                                Input(filenum, LineValue)
                                LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                                PLC_Count = Val(LineValue)
                                ' A zero or negative count ends parsing here and leaves
                                ' PLC_Logic_Data unchanged.
                                If PLC_Count <= 0 Then Exit While
                                ' The logic values arrive flat, 16 per row, so 3 rows means 48
                                ' fields are read.
                                Dim templogic(PLC_Count * 16 - 1) As Byte
                                For valnum = 0 To PLC_Count * 16 - 1
                                    Input(filenum, LineValue)
                                    If LineValue.IndexOf("=") <> -1 Then
                                        LineValue = LineValue.Substring(LineValue.IndexOf("=") + 1)
                                        templogic(valnum) = Val(LineValue)
                                    End If
                                Next
                                Dim j As UShort
                                ' Unflattens row by row: element (row, j) is taken from
                                ' templogic(row * 16 + j). For example, with PLC_Count 2,
                                ' templogic(17) becomes PLC_Logic_Data(1, 1).
                                For valnum = 0 To PLC_Count - 1
                                    For j = 0 To 15
                                        PLC_Logic_Data(valnum, j) = templogic(valnum * 16 + j)
                                    Next
                                Next
                                Exit While 'logic sign
                            Else
                                ' Header fields are skipped while configid <= sectionnum. With a
                                ' version field (sectionnum 1), configid goes 0 then 1, and the
                                ' third "=" field is the first data field. Without one, only the
                                ' model-name field is skipped.
                                If configid > sectionnum Then 'the first page
                                    ' Only 2.0+ files keep the raw text for labels; older files
                                    ' store empty strings into every label below.
                                    If Version.CompareTo(New Version("2.0")) >= 0 Then
                                        ReadSection = LineValue
                                    Else
                                        ReadSection = ""
                                    End If

                                    addsign = 0

                                    If Version.CompareTo(New Version("2.0")) = 0 And intID = 277 Then
                                        intID = 277
                                    End If

                                    ' Certain IndataConfig indices hold text labels (sensor names,
                                    ' digital input names, extension module sensor names) instead
                                    ' of numbers.
                                    Select Case intID
                                        Case 310
                                            Config_string.传感器1字符串 = ReadSection
                                            ' A label at one of these indices takes up 10
                                            ' IndataConfig slots in 2.0+ files, through the intID
                                            ' adjustment below.
                                            addsign = 9
                                        Case 361
                                            Config_string.传感器2字符串 = ReadSection
                                            addsign = 9
                                        Case 404
                                            Config_string.传感器3字符串 = ReadSection
                                            addsign = 9
                                        Case 451
                                            Config_string.传感器4字符串 = ReadSection
                                            addsign = 9
                                        Case 494
                                            Config_string.传感器5字符串 = ReadSection
                                            addsign = 9
                                        Case 509
                                            Config_string.开关量输入口1显示字符串 = ReadSection
                                            addsign = 9
                                        Case 524
                                            Config_string.开关量输入口2显示字符串 = ReadSection
                                            addsign = 9
                                        Case 539
                                            Config_string.开关量输入口3显示字符串 = ReadSection
                                            addsign = 9
                                        Case 554
                                            Config_string.开关量输入口4显示字符串 = ReadSection
                                            addsign = 9
                                        Case 569
                                            Config_string.开关量输入口5显示字符串 = ReadSection
                                            addsign = 9
                                        Case 584
                                            Config_string.开关量输入口6显示字符串 = ReadSection
                                            addsign = 9
                                        Case 599
                                            Config_string.开关量输入口7显示字符串 = ReadSection
                                            addsign = 9
                                        Case 614
                                            Config_string.开关量输入口8显示字符串 = ReadSection
                                            addsign = 9
                                        Case 629
                                            Config_string.开关量输入口9显示字符串 = ReadSection
                                            addsign = 9
                                        Case 644
                                            Config_string.开关量输入口10显示字符串 = ReadSection
                                            addsign = 9
                                        Case 659
                                            Config_string.开关量输入口11显示字符串 = ReadSection
                                            addsign = 9
                                        Case 674
                                            Config_string.开关量输入口12显示字符串 = ReadSection
                                            addsign = 9
                                        Case 1624
                                            ' A value of exactly "8224" is stored as an empty
                                            ' label. These extension cases leave addsign at 0, so
                                            ' in 2.0+ files the slot also receives Val of the
                                            ' text.
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器15显示字符串 = ReadSection
                                        Case 1667
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器16显示字符串 = ReadSection
                                        Case 1710
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器17显示字符串 = ReadSection
                                        Case 1753
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器18显示字符串 = ReadSection
                                        Case 1796
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器19显示字符串 = ReadSection
                                        Case 1839
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器20显示字符串 = ReadSection
                                        Case 1882
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器21显示字符串 = ReadSection
                                        Case 1925
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器22显示字符串 = ReadSection
                                        Case 1968
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器23显示字符串 = ReadSection
                                        Case 2011
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块1可编程传感器24显示字符串 = ReadSection
                                        Case 2062
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器15显示字符串 = ReadSection
                                        Case 2105
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器16显示字符串 = ReadSection
                                        Case 2148
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器17显示字符串 = ReadSection
                                        Case 2191
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器18显示字符串 = ReadSection
                                        Case 2234
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器19显示字符串 = ReadSection
                                        Case 2277
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器20显示字符串 = ReadSection
                                        Case 2320
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器21显示字符串 = ReadSection
                                        Case 2363
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器22显示字符串 = ReadSection
                                        Case 2406
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器23显示字符串 = ReadSection
                                        Case 2449
                                            If ReadSection = "8224" Then ReadSection = ""
                                            Config_string.扩展AIN24模块2可编程传感器24显示字符串 = ReadSection
                                    End Select


                                    ' For 2.0+ files a label skips ahead without writing a slot.
                                    ' For example, a label at intID 310 moves intID to 319, writes
                                    ' nothing, and the increment below makes the next field land
                                    ' at 320. Numeric fields store Val of the text.
                                    If Version.CompareTo(New Version("2.0")) >= 0 Then
                                        intID += addsign
                                        If addsign = 0 Then
                                            Define.IndataConfig(intID) = Val(LineValue)
                                        End If
                                    Else
                                        ' Pre-2.0 files assign the raw text, which is converted
                                        ' implicitly under Option Strict Off, and each field takes
                                        ' exactly one slot whatever addsign was set to.
                                        Define.IndataConfig(intID) = LineValue
                                    End If

                                    ' Every data field advances intID by at least one, so the
                                    ' file's field order must match the IndataConfig layout
                                    ' exactly.
                                    intID += 1
                                Else
                                    ' Counts a header field that is consumed without storing
                                    ' anything.
                                    configid += 1
                                End If
                            End If
                        End If
                    End While
                    Finally
                        FileClose(filenum)
                    End Try
                    ' Raised only after the Try block completes, i.e. after the whole text file
                    ' parsed without an exception.
                    ReadWriteFlag = True
                    fr.Enabled = False
                    fr.Enabled = True
                Else
                    ' An unrecognised model name clears the file-name display before the error
                    ' message, so no stale path stays shown.
                    Me.ToolStripTextBox4.Text = ""
                    Me.ToolStripTextBox4.Visible = False
                    Me.ToolStripLabel4.Visible = False
                    MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                    FileClose(filenum)
                    Exit Sub
                End If

            Else
                ' XML branch: the controller object selected by the ConName node does the actual
                ' loading.
                Dim xmlfile As Xml.XmlDocument = New Xml.XmlDocument()
                Try
                    xmlfile.Load(OpenDig.FileName)
                    ' If there is no ConName node, SelectSingleNode returns Nothing and reading
                    ' InnerText throws. The Catch below reports that as a wrong file type.
                    Dim node As Xml.XmlNode = xmlfile.SelectSingleNode("//ConName")
                    Dim contype As String = node.InnerText
                    ' Both 8140 families build the same HGM8140Z class with the model name from
                    ' the file. The object is rebuilt and the tree reloaded only when the model
                    ' differs from the current one; otherwise the existing CurrentContr is reused.
                    Select Case contype
                        Case "HGM8140", "HGM8140M", "HGM8140D"
                            If Not Define.InitValue(0) = contype Then
                                Define.InitValue(0) = contype
                                Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
                                Define.CurrentContr.LoadTree(Me.TreeView1)
                            End If
                        Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                            If Not Define.InitValue(0) = contype Then
                                Define.InitValue(0) = contype
                                Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
                                Define.CurrentContr.LoadTree(Me.TreeView1)
                            End If
                        Case Else
                            MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                            Exit Sub
                    End Select


                    ' A False result from LoadFile is reported the same way as an unknown type.
                    ' The file name and title are updated only after a successful load.
                    If Not Define.CurrentContr.LoadFile(OpenDig.FileName) Then
                        MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                        Exit Sub
                    End If
                    Me.ToolStripTextBox4.Text = OpenDig.FileName
                    Me.ToolStripTextBox4.Visible = True
                    Me.ToolStripLabel4.Text = IIf(Define.InitValue(1) = 1, "Config File:", "配置文件：")
                    Me.ToolStripLabel4.Visible = True
                    ' The window title is rebuilt from the common configuration name plus the
                    ' application's product version.
                    Me.Text = SmartGen.Common.ContrConfigName + "  V" + Application.ProductVersion
                Catch ex As Exception
                    MsgBox(Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Info(ParaSet.info_Text.提示))
                    Exit Sub
                Finally
                    xmlfile = Nothing
                End Try
            End If

        End If
    End Sub

    ''' <summary>
    ''' Closes the main form, the same path as the window's own close button.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub



End Class
