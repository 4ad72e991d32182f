' Builds the generator-controller parameter tree in the chosen display language, converts one kind
' of configuration file into another, blinks an alarm label in the status bar, and starts a new
' configuration for a chosen controller model. Shared state in Define and SmartGen.Common drives
' all of it: the model name in Define.InitValue(0), the language in Define.InitValue(1), the
' active controller object in Define.CurrentContr, and the alarm flags. Each converter menu
' handler checks the file header and then calls ConvertKeepingOpenFile. That function protects the
' open configuration while a temporary converter object replaces the shared tables and names.
Imports System.Threading
Imports Microsoft.Win32
Imports SmartGen
Imports HGM9X00.Driver
Imports HGM9X00.My.Resources
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.IO
Imports HGM8140S

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TreeView1 with three root nodes: configuration, monitoring and calibration. The labels
    ''' come from one of three hand-kept copies of the same layout, chosen by Define.InitValue(1).
    ''' Any change to the layout must be made in all three branches, or the languages will show
    ''' different trees.
    ''' </summary>
    Sub HGM9000_9530_40() '控制器参数树形结构
        ' Value 0 gives Simplified Chinese labels, 2 gives Traditional Chinese and 1 gives
        ' English. Any other value leaves the existing nodes in place, but the mains display call
        ' and EndUpdate below still run.
        If Define.InitValue(1) = 0 Then
            ' The tree is cleared before it is rebuilt, so the roots land at positions 0, 1 and 2,
            ' and the Nodes(0), Nodes(1) and Nodes(2) lookups below depend on that.
            TreeView1.Nodes.Clear()
            TreeView1.BeginUpdate()
            TreeView1.Nodes.Add("模块配置")
            ' Each group node is added with a key and a label, because the child lists below find
            ' their parent by key through Nodes("Engine") and the like. If a key is renamed here
            ' and not in its lookup, the lookup returns no node and adding children to it fails.
            With TreeView1.Nodes(0).Nodes
                .Add("Module", "模块设置")
                ' The mains group exists only for the HGM9540 model. For every other model the
                ' group is missing, which is why its children are added under a second, identical
                ' check.
                If Define.InitValue(0) = "HGM9540" Then
                    .Add("Mains", "市电设置")
                End If
                .Add("Timer", "定时器设置")
                .Add("Engine", "发动机设置")
                .Add("Gen", "发电机设置")
                .Add("Switch", "开关设置")
                .Add("Sensor", "模拟传感器设置")
                .Add("Input", "开关量输入口设置")
                .Add("Output", "继电器输出口设置")
                .Add("Scheduled Run", "定时开机设置")
                .Add("Scheduled Not Run", "定时不开机设置")
                .Add("Maintenance", "维护设置")
                .Add("Alternative", "选择性配置")
                .Add("Sync", "同步设置")
                .Add("SyncAdjust", "同步校准")
                .Add("Expansion", "扩展模块")
                .Add("AIN24_1", "扩展AIN24模块1")
                .Add("AIN24_2", "扩展AIN24模块2")
                .Add("PLC", "PLC")
            End With
            ' This guard must match the one that adds the Mains group, since Nodes("Mains") finds
            ' nothing when the group was skipped.
            If Define.InitValue(0) = "HGM9540" Then
                ' The last mains child gets the key "MainSync", so it can be found by key like the
                ' groups. The other children have only a label.
                With TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("市电选项")
                    .Add("市电电压")
                    .Add("市电频率")
                    .Add("电流/功率")
                    .Add("MainSync", "市电解裂")
                End With
            End If

            ' The child lists are added in a fixed order, so a child's position under its group is
            ' the same in every language.
            With TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("发动机选项")
                .Add("发动机电池电压")
                .Add("转速设置")
            End With
            With TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("发电机选项")
                .Add("发电机电压")
                .Add("发电机频率")
                .Add("发电机电流")
                .Add("发电机功率")
            End With
            With TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("温度传感器")
                .Add("压力传感器")
                .Add("燃油位传感器")
                .Add("可编程传感器1")
                .Add("可编程传感器2")
            End With
            With TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("继电器输出口设置")
                .Add("自定义时间段输出1")
                .Add("自定义时间段输出2")
                .Add("自定义时间段输出3")
                .Add("自定义时间段输出4")
                .Add("自定义时间段输出5")
                .Add("自定义时间段输出6")
                .Add("自定义组合输出1-2")
                .Add("自定义组合输出3-4")
                .Add("自定义组合输出5-6")
            End With
            With TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With

            With TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("自动同步")
                .Add("同步检测")
                .Add("多机同步")
                .Add("非重要负载设置")
            End With
            With TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多机通讯")
                .Add("同步控制")
                .Add("负载控制")
                .Add("负载大小")
                .Add("GOV/AVR")
            End With
            With TreeView1.Nodes(0).Nodes("Expansion").Nodes
                .Add("扩展输入口1-8")
                .Add("扩展输入口9-16")
                .Add("扩展输出口1-16")
            End With

            ' Both AIN24 expansion groups get the same children: a basic-settings node followed by
            ' sensors numbered 15 to 24.
            With TreeView1.Nodes(0).Nodes("AIN24_1").Nodes
                .Add("基本设置")
                .Add("可编程传感器15")
                .Add("可编程传感器16")
                .Add("可编程传感器17")
                .Add("可编程传感器18")
                .Add("可编程传感器19")
                .Add("可编程传感器20")
                .Add("可编程传感器21")
                .Add("可编程传感器22")

                .Add("可编程传感器23")
                .Add("可编程传感器24")
            End With
            With TreeView1.Nodes(0).Nodes("AIN24_2").Nodes
                .Add("基本设置")
                .Add("可编程传感器15")
                .Add("可编程传感器16")
                .Add("可编程传感器17")
                .Add("可编程传感器18")
                .Add("可编程传感器19")
                .Add("可编程传感器20")
                .Add("可编程传感器21")
                .Add("可编程传感器22")

                .Add("可编程传感器23")
                .Add("可编程传感器24")
            End With

            ' The monitoring root is reached by position 1, so it must be added straight after the
            ' configuration root.
            TreeView1.Nodes.Add("模块监控")
            With TreeView1.Nodes(1).Nodes
                .Add("远程控制")
                .Add("发电机组状态")
                .Add("数据显示1")
                .Add("数据显示2")
                .Add("扩展AIN24模块")
                .Add("历史记录及模块信息")
            End With

            ' The calibration root at position 2 always gets the date/time and totals page.
            TreeView1.Nodes.Add("模块校准")
            TreeView1.Nodes(2).Nodes.Add("日期/时间及累计数据")
            ' The data calibration page is added only when PNodeIndex is 2 and ChildIndex is 1. In
            ' every other case the calibration root has just one child.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                TreeView1.Nodes(2).Nodes.Add("数据校准")
            End If
        ElseIf Define.InitValue(1) = 2 Then
            '繁体中文
            TreeView1.Nodes.Clear()
            TreeView1.BeginUpdate()
            ' The Traditional Chinese branch repeats the Simplified layout node for node, with the
            ' same keys, so the key lookups below work unchanged.
            TreeView1.Nodes.Add("模塊配置")
            With TreeView1.Nodes(0).Nodes
                .Add("Module", "模塊設置")
                If Define.InitValue(0) = "HGM9540" Then
                    .Add("Mains", "市電設置")
                End If
                .Add("Timer", "定時器設置")
                .Add("Engine", "發動機設置")
                .Add("Gen", "發電機設置")
                .Add("Switch", "開關設置")
                .Add("Sensor", "模擬傳感器設置")
                .Add("Input", "開關量輸入口設置")
                .Add("Output", "繼電器輸出口設置")
                .Add("Scheduled Run", "定時開機設置")
                .Add("Scheduled Not Run", "定時不開機設置")
                .Add("Maintenance", "維護設置")
                .Add("Alternative", "選擇性配置")
                .Add("Sync", "同步設置")
                .Add("SyncAdjust", "同步校準")
                .Add("Expansion", "擴展模塊")
                .Add("AIN24_1", "擴展AIN24模塊1")
                .Add("AIN24_2", "擴展AIN24模塊2")
                .Add("PLC", "PLC")
            End With
            ' The mains children again depend on the HGM9540 check, for the same reason as in the
            ' Simplified branch.
            If Define.InitValue(0) = "HGM9540" Then
                With TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("市電選項")
                    .Add("市電電壓")
                    .Add("市電頻率")
                    .Add("電流/功率")
                    .Add("MainSync", "市電解裂")
                End With
            End If

            With TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("發動機選項")
                .Add("發動機電池電壓")
                .Add("轉速設置")
            End With
            With TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("發電機選項")
                .Add("發電機電壓")
                .Add("發電機頻率")
                .Add("發電機電流")
                .Add("發電機功率")
            End With
            With TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("溫度傳感器")
                .Add("壓力傳感器")
                .Add("燃油位傳感器")
                .Add("可編程傳感器1")
                .Add("可編程傳感器2")
            End With
            With TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("繼電器輸出口設置")
                .Add("自定義時間段輸出1")
                .Add("自定義時間段輸出2")
                .Add("自定義時間段輸出3")
                .Add("自定義時間段輸出4")
                .Add("自定義時間段輸出5")
                .Add("自定義時間段輸出6")
                .Add("自定義組合輸出1-2")
                .Add("自定義組合輸出3-4")
                .Add("自定義組合輸出5-6")
            End With
            With TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With

            With TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("自動同步")
                .Add("同步檢測")
                .Add("多機同步")
                .Add("非重要負載設置")
            End With
            With TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多機通訊")
                .Add("同步控制")
                .Add("負載控制")
                .Add("負載大小")
                .Add("GOV/AVR")
            End With
            With TreeView1.Nodes(0).Nodes("Expansion").Nodes
                .Add("擴展輸入口1-8")
                .Add("擴展輸入口9-16")
                .Add("擴展輸出口1-16")
            End With

            With TreeView1.Nodes(0).Nodes("AIN24_1").Nodes
                .Add("基本設置")
                .Add("可編程傳感器15")
                .Add("可編程傳感器16")
                .Add("可編程傳感器17")
                .Add("可編程傳感器18")
                .Add("可編程傳感器19")
                .Add("可編程傳感器20")
                .Add("可編程傳感器21")
                .Add("可編程傳感器22")

                .Add("可編程傳感器23")
                .Add("可編程傳感器24")
            End With
            With TreeView1.Nodes(0).Nodes("AIN24_2").Nodes
                .Add("基本設置")
                .Add("可編程傳感器15")
                .Add("可編程傳感器16")
                .Add("可編程傳感器17")
                .Add("可編程傳感器18")
                .Add("可編程傳感器19")
                .Add("可編程傳感器20")
                .Add("可編程傳感器21")
                .Add("可編程傳感器22")

                .Add("可編程傳感器23")
                .Add("可編程傳感器24")
            End With
            TreeView1.Nodes.Add("模塊監控")
            With TreeView1.Nodes(1).Nodes
                .Add("遠程控制")
                .Add("發電機組狀態")
                .Add("數據顯示1")
                .Add("數據顯示2")
                .Add("擴展AIN24模塊")
                .Add("歷史記錄及模塊信息")
            End With
            TreeView1.Nodes.Add("模塊校準")
            TreeView1.Nodes(2).Nodes.Add("日期/時間及累計數據")
            If PNodeIndex = 2 And ChildIndex = 1 Then
                TreeView1.Nodes(2).Nodes.Add("數據校準")
            End If
        ElseIf Define.InitValue(1) = 1 Then
            ' The English branch keeps the same structure and keys as the two Chinese branches,
            ' with one exception noted below.
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add("Module")
            With TreeView1.Nodes(0).Nodes
                .Add("Module", "Module Settings")
                If Define.InitValue(0) = "HGM9540" Then
                    .Add("Mains", "Mains")
                End If
                .Add("Timer", "Timers")
                .Add("Engine", "Engine")
                .Add("Gen", "Generator")
                .Add("Switch", "Switch")
                .Add("Sensor", "Sensor")
                .Add("Input", "Digital Inputs")
                .Add("Output", "Relay Outputs")
                .Add("Scheduled Run", "Scheduled Run")
                .Add("Scheduled Not Run", "Scheduled Not Run")
                .Add("Maintenance", "Maintenance")
                ' Here the alternative-configuration group uses the key "Alternative Config"
                ' instead of "Alternative", and the lookup that fills its children uses the same
                ' key. The two must stay in step.
                .Add("Alternative Config", "Alternative Config")
                .Add("Sync", "Sync")
                .Add("SyncAdjust", "Sync Calibration")
                .Add("Expansion", "Expansion")
                .Add("AIN24_1", "Expansion AIN24 1")
                .Add("AIN24_2", "Expansion AIN24 2")
                .Add("PLC", "PLC")
            End With
            If Define.InitValue(0) = "HGM9540" Then
                With TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("Mains Options")
                    .Add("Mains Voltage")
                    .Add("Mains Frequency")
                    .Add("Current/Power")
                    .Add("MainSync", "Mains Decoupling")
                End With
            End If

            With TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("Engine Options")
                .Add("Engine Battery Voltage")
                .Add("Speed Settings")
            End With
            With TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("Gen Options")
                .Add("Gen Voltage")
                .Add("Gen Frequency")
                .Add("Gen Current")
                .Add("Gen Power")
            End With
            With TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("Temperature Sensor")
                .Add("Pressure Sensor")
                .Add("Fuel Level Sensor")
                .Add("Flexible Sensor 1")
                .Add("Flexible Sensor 2")
            End With
            With TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("Relay Outputs")
                .Add("User Defined Period 1")
                .Add("User Defined Period 2")
                .Add("User Defined Period 3")
                .Add("User Defined Period 4")
                .Add("User Defined Period 5")
                .Add("User Defined Period 6")
                .Add("User Defined Combined 1-2")
                .Add("User Defined Combined 3-4")
                .Add("User Defined Combined 5-6")
            End With
            ' This lookup must use the English key given when the group was added, or it finds no
            ' node.
            With TreeView1.Nodes(0).Nodes("Alternative Config").Nodes
                .Add("Configuration 1")
                .Add("Configuration 2")
                .Add("Configuration 3")
            End With

            With TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("Auto Sync")
                .Add("Check Sync")
                .Add("Multi Sync")
                .Add("Load Shedding Control")
            End With
            With TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("MSC")
                .Add("Sync Control")
                .Add("Load Control")
                .Add("Load Levels")
                .Add("GOV/AVR")
            End With
            With TreeView1.Nodes(0).Nodes("Expansion").Nodes
                .Add("Expansion Input 1-8")
                .Add("Expansion Input 9-16")
                .Add("Expansion Output 1-16")
            End With

            With TreeView1.Nodes(0).Nodes("AIN24_1").Nodes
                .Add("Basic Settings")
                .Add("Flexible Sensor 15")
                .Add("Flexible Sensor 16")
                .Add("Flexible Sensor 17")
                .Add("Flexible Sensor 18")
                .Add("Flexible Sensor 19")
                .Add("Flexible Sensor 20")
                .Add("Flexible Sensor 21")
                .Add("Flexible Sensor 22")

                .Add("Flexible Sensor 23")
                .Add("Flexible Sensor 24")
            End With
            With TreeView1.Nodes(0).Nodes("AIN24_2").Nodes
                .Add("Basic Settings")
                .Add("Flexible Sensor 15")
                .Add("Flexible Sensor 16")
                .Add("Flexible Sensor 17")
                .Add("Flexible Sensor 18")
                .Add("Flexible Sensor 19")
                .Add("Flexible Sensor 20")
                .Add("Flexible Sensor 21")
                .Add("Flexible Sensor 22")

                .Add("Flexible Sensor 23")
                .Add("Flexible Sensor 24")
            End With

            TreeView1.Nodes.Add("Module Monitoring")
            With TreeView1.Nodes(1).Nodes
                .Add("Remote Control")
                .Add("Generator Status")
                .Add("Data Display 1")
                .Add("Data Display 2")
                .Add("Expansion AIN24")
                .Add("Event Log and Module Info")
            End With

            TreeView1.Nodes.Add("Module Calibrate")
            TreeView1.Nodes(2).Nodes.Add("Data/Time and Accumulation")
            ' The same PNodeIndex and ChildIndex check as in the Chinese branches decides whether
            ' the data calibration page appears.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                TreeView1.Nodes(2).Nodes.Add("Data Calibrate")
            End If
        End If
        ' Common.Mains_display_on1 is called after the tree is built, whichever language branch
        ' ran.
        Common.Mains_display_on1()

        ' EndUpdate ends the batch of node changes so the tree is redrawn once, with every added
        ' node.
        TreeView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Lets the user pick a .hgm file and accepts it only if its first ten characters match one of
    ''' two accepted headers. It then hands the path and the whole text to ConvertKeepingOpenFile
    ''' and reports the Boolean result.
    ''' </summary>
    Private Sub HGM6110NNCCANToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles HGM6110NNCCANToolStripMenuItem1.Click
        Dim openfile As OpenFileDialog = New OpenFileDialog
        Dim Cmdstr As String = ""
        Dim i As UInt16 = 0
        Dim j As UInt16 = 0
        ' The filter shows only .hgm files, but the header check below is what actually decides
        ' whether the file is accepted.
        openfile.Filter = "config.hgm|*.hgm"
        If openfile.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim Path As String = openfile.FileName
            ' The whole file is read as text, because both the header check and the converter work
            ' on this string.
            Dim Content As String = File.ReadAllText(Path)
            ' Mid returns at most ten characters, starting at the first. For a file of five
            ' characters it returns all five, which can match neither ten-character header, so
            ' such a file is rejected.
            Dim CompareStr As String = Mid(Content, 1, 10)
            ' Both comparisons must be unequal for the file to be rejected. A file whose header
            ' equals either accepted string goes on to conversion.
            If CompareStr <> "HGM6100U00" And CompareStr <> "HGM6100K00" Then
                MsgBox(Common.Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Common.Info(ParaSet.info_Text.提示))
                Exit Sub
            Else
                ' Success is reported only from the Boolean that ConvertConfigFile returns.
                Dim result As Boolean = ConvertKeepingOpenFile(Path, Content)
                ' The success message is built from the shared info_Text table. The failure
                ' message is a fixed literal.
                If result Then
                    MsgBox(Common.Info(ParaSet.info_Text.文件保存成功), MsgBoxStyle.Exclamation, Common.Info(ParaSet.info_Text.提示))
                Else
                    MsgBox("Fail")
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Does the same as the handler above, with the same accepted headers and the same conversion
    ''' call, for a different menu item.
    ''' </summary>
    Private Sub HGM6120NNCCANToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles HGM6120NNCCANToolStripMenuItem2.Click
        Dim openfile As OpenFileDialog = New OpenFileDialog
        Dim Cmdstr As String = ""
        Dim i As UInt16 = 0
        Dim j As UInt16 = 0
        openfile.Filter = "config.hgm|*.hgm"
        If openfile.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim Path As String = openfile.FileName
            Dim Content As String = File.ReadAllText(Path)
            Dim CompareStr As String = Mid(Content, 1, 10)
            ' The accepted headers here are the same two as in the other converter handler.
            If CompareStr <> "HGM6100U00" And CompareStr <> "HGM6100K00" Then
                MsgBox(Common.Info(ParaSet.info_Text.文件类型错误), MsgBoxStyle.Exclamation, Common.Info(ParaSet.info_Text.提示))
                Exit Sub
            Else
                Dim result As Boolean = ConvertKeepingOpenFile(Path, Content)
                If result Then
                    MsgBox(Common.Info(ParaSet.info_Text.文件保存成功), MsgBoxStyle.Exclamation, Common.Info(ParaSet.info_Text.提示))
                Else
                    MsgBox("Fail")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The converter is created with the model name "HGM8140" and True, which resets the shared
    ''' tables and names the open file lives in. The open file is kept in a temporary file, loaded
    ''' back after the conversion, and its page is opened again on the restored tables.
    ''' </summary>
    Private Function ConvertKeepingOpenFile(ByVal Path As String, ByVal Content As String) As Boolean
        ' A random file name in the temp folder keeps the saved copy apart from any existing file,
        ' and the .hgm extension matches what LoadFile reads back.
        Dim openFile As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".hgm")
        ' The configuration and monitor names are copied before the converter is built, because
        ' building it with True changes them.
        Dim names() As String = {SmartGen.Common.ContrConfigName, SmartGen.Common.ContrMonitorName}
        ' The active controller's tables are saved to disk first, because the new converter object
        ' resets the shared tables they live in.
        Define.CurrentContr.SaveFile(openFile)
        ' This local converter is separate from Define.CurrentContr. It is created only to run the
        ' conversion and is not kept after the function returns.
        Dim CurrentContr = New HGM8140Z.HGM8140Z("HGM8140", True)
        ' The result comes straight from ConvertConfigFile and is returned unchanged after the
        ' clean-up below.
        Dim result As Boolean = CurrentContr.ConvertConfigFile(Path, Content)
        ' The names are restored first, so the title and any later saves use the open file's names
        ' again.
        SmartGen.Common.ContrConfigName = names(0)
        SmartGen.Common.ContrMonitorName = names(1)
        ' Reloading the saved copy puts the open configuration back into the shared tables after
        ' the converter has replaced them.
        Define.CurrentContr.LoadFile(openFile)
        ' The temporary copy is deleted as soon as it has been loaded, so only the live tables
        ' hold the configuration.
        IO.File.Delete(openFile)
        ' Raising the tree event for the selected node redraws its page from the reloaded tables,
        ' so the page does not show the converter's values.
        Define.CurrentContr.TreeViewEvents(New TreeViewEventArgs(TreeView1.SelectedNode))
        Return result
    End Function

    Private Sub HGM410NToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HGM410NToolStripMenuItem.Click

    End Sub

    Private Sub HGM420NToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HGM420NToolStripMenuItem.Click

    End Sub

    Private Sub HGM1790NToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs on each tick of TmrAlarm. It flips the alarm label's visibility every time, so an
    ''' active alarm blinks at the timer's interval.
    ''' </summary>
    Private Sub TmrAlarm_Tick(sender As System.Object, e As System.EventArgs) Handles TmrAlarm.Tick
        ' Returns at once unless Define.OtherContr is set, which leaves the label exactly as it
        ' was.
        If Not Define.OtherContr Then
            Exit Sub
        End If
        ' When there is a communication data error, the label is hidden and kept hidden, whatever
        ' alarm type is stored.
        If SmartGen.Common.ComData_Err Then
            ToolStripStatusLabel6.Visible = False
            Exit Sub
        End If
        With ToolStripStatusLabel6
            ' Alarm types are checked in order: shutdown, warning, trip, then trip without stop.
            ' Each one sets its own text and colours, and each blinks the same way.
            If SmartGen.Common.AlarmType = SmartGen.Common._AlarmType.Shutdown Then
                ' Flipping Visible on every tick makes the label show on one tick and hide on the
                ' next.
                If .Visible Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Text = Common.Info(ParaSet.info_Text.停机报警)
                .ForeColor = Color.White
                .BackColor = Color.Red
            ElseIf SmartGen.Common.AlarmType = SmartGen.Common._AlarmType.Warning Then
                If .Visible Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Text = Common.Info(ParaSet.info_Text.警告报警)
                .ForeColor = Color.Black
                .BackColor = Color.Yellow
            ElseIf SmartGen.Common.AlarmType = SmartGen.Common._AlarmType.Trip Then
                If .Visible Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Text = Common.Info(ParaSet.info_Text.跳闸报警)
                .ForeColor = Color.White
                .BackColor = Color.Purple
            ElseIf SmartGen.Common.AlarmType = SmartGen.Common._AlarmType.TripNotStop Then
                If .Visible Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .Text = Common.Info(ParaSet.info_Text.跳闸不停机报警)
                .ForeColor = Color.White
                .BackColor = Color.Olive
            Else
                ' With no recognised alarm type, the text is cleared and the label stays hidden,
                ' so no old alarm is left on screen.
                .Text = ""
                .Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Creates the controller object for Define.CurrentMonitorModuleName and stores it in contr
    ''' through ByRef. ifSetContrName is passed on to the constructor.
    ''' </summary>
    Private Sub SetContrClass(ByRef contr As SmartGen.Common, Optional ifSetContrName As Boolean = True)
        ' Only the six listed model names create an object. For any other name, contr keeps
        ' whatever the caller passed in.
        Select Case Define.CurrentMonitorModuleName
            Case "HGM8140", "HGM8140M", "HGM8140D"
                contr = New HGM8140Z.HGM8140Z(Define.CurrentMonitorModuleName, ifSetContrName)
            ' The Z variants build the same HGM8140Z type as the plain models, passing their own
            ' model name.
            Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                contr = New HGM8140Z.HGM8140Z(Define.CurrentMonitorModuleName, ifSetContrName)
        End Select
    End Sub

    Private Sub ToolStripTextBox3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBox3.Click

    End Sub

    ''' <summary>
    ''' Starts a new HGM8140 configuration after the user confirms with OK. Cancel leaves every
    ''' state untouched.
    ''' </summary>
    Private Sub HGM8140ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HGM8140ToolStripMenuItem.Click, HGM8140ToolStripMenuItem1.Click
        ' MsgBoxStyle values are flags, combined with Or into one style argument.
        If MsgBox(Common.Info(ParaSet.info_Text.新建), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Common.Info(ParaSet.info_Text.警告)) = MsgBoxResult.Ok Then
            系统工具TToolStripMenuItem.Visible = False
            打印PToolStripMenuItem.Visible = False
            打开dat文件ToolStripMenuItem.Visible = False
            ' SmartGen.Common.fr is closed before the controller object is replaced.
            SmartGen.Common.fr.Close()
            Define.InitValue(0) = "HGM8140"
            ' The model name is stored in Define.InitValue(0) before the controller is built from
            ' it, so both hold the same model.
            Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
            ' LoadTree fills TreeView1 from the new controller, replacing the previous tree.
            Define.CurrentContr.LoadTree(TreeView1)
            ' The window title is set after the constructor runs, so it shows the name the new
            ' controller sets, followed by the product version.
            Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
            ' ComCheck runs after the new controller is in place. The extra text box and label are
            ' then hidden and emptied.
            ComCheck()
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            Define.fr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds a fresh controller for the current model after the user confirms, keeping the model
    ''' name already in Define.InitValue(0).
    ''' </summary>
    Private Sub ToolStripSplitButton2_ButtonClick_1(sender As System.Object, e As System.EventArgs) Handles ToolStripSplitButton2.ButtonClick
        If MsgBox(Common.Info(ParaSet.info_Text.新建), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Common.Info(ParaSet.info_Text.警告)) = MsgBoxResult.Ok Then
            ' Both groups of model names run identical steps. For a model name outside these
            ' lists, nothing happens even after confirmation.
            Select Case Define.InitValue(0)
                Case "HGM8140", "HGM8140M", "HGM8140D"
                    ToolStripTextBox4.Text = ""
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    SmartGen.Common.fr.Close()
                    ' Creating the controller with True and reloading the tree replaces the
                    ' current settings with a new configuration.
                    Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
                    Define.CurrentContr.LoadTree(TreeView1)
                Case "HGM8140Z", "HGM8140ZM", "HGM8140ZD"
                    ToolStripTextBox4.Text = ""
                    ToolStripTextBox4.Visible = False
                    ToolStripLabel4.Visible = False
                    SmartGen.Common.fr.Close()
                    Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
                    Define.CurrentContr.LoadTree(TreeView1)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Works like the HGM8140 handler, except that it stores and builds the HGM8140Z model.
    ''' </summary>
    Private Sub HGM8140ZToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HGM8140ZToolStripMenuItem.Click, HGM8140ZToolStripMenuItem1.Click
        If MsgBox(Common.Info(ParaSet.info_Text.新建), MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Common.Info(ParaSet.info_Text.警告)) = MsgBoxResult.Ok Then
            系统工具TToolStripMenuItem.Visible = False
            打印PToolStripMenuItem.Visible = False
            打开dat文件ToolStripMenuItem.Visible = False
            SmartGen.Common.fr.Close()
            ' The model name is set before the constructor call that reads it.
            Define.InitValue(0) = "HGM8140Z"
            Define.CurrentContr = New HGM8140Z.HGM8140Z(Define.InitValue(0), True)
            Define.CurrentContr.LoadTree(TreeView1)
            Text = SmartGen.Common.ContrConfigName & "  V" & Application.ProductVersion
            ComCheck()
            ToolStripTextBox4.Visible = False
            ToolStripLabel4.Visible = False
            ToolStripTextBox4.Text = ""
            Define.fr.Close()
        End If
    End Sub
End Class
