' Responds to a tree-node selection on the main form by choosing which settings or monitoring form
' to show, then showing it as a maximised MDI child. TreeViewEvents first rebuilds the children of
' TreeView1.Nodes(1) when a monitoring-branch label is picked. That rebuild depends on the model
' value in RealTimeData(170) and the language index in InitValue(1). It then maps the node text to
' a form held in the shared Define.fr, sets labels, panels or indices on that form, and finally
' gives it a common title and layout. The only state kept in this file is the Mains group box
' height, which is captured once and reused by the Mains voltage and frequency entries.
Imports SmartGen
Imports System.IO.Ports
Imports System.Resources
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds -1 until the first Mains voltage or frequency selection stores the group box's
    ''' starting height. Every later resize subtracts from this stored value rather than from the
    ''' current height, so switching back and forth between voltage and frequency does not keep
    ''' shrinking the box.
    ''' </summary>
    Private MainsGroupBox2Height As Integer = -1

    ''' <summary>
    ''' TextStr is the clicked node's label in simplified Chinese, traditional Chinese or English.
    ''' Only the AIN24 "Basic Settings" and flexible sensor 15-24 entries read e, and they need
    ''' e.Node.Parent to exist. A label that matches no case leaves the tree, title and current form
    ''' unchanged apart from the model check below.
    ''' </summary>
    Public Sub TreeViewEvents(ByVal TextStr As String, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        ' The Then branch is empty, so the tree rebuild and model check in the Else part run only
        ' for labels in this list. Every other label goes straight to the form selection.
        If (TextStr <> "模块监控") And _
            (TextStr <> "模塊監控") And _
            (TextStr <> "Module Monitoring") And _
            (TextStr <> "远程控制") And _
            (TextStr <> "遠程控制") And _
            (TextStr <> "Remote Control") And _
            (TextStr <> "发电机组状态") And _
            (TextStr <> "發電機組狀態") And _
            (TextStr <> "Generator Status") And _
            (TextStr <> "数据显示") And _
            (TextStr <> "數據顯示") And _
            (TextStr <> "Data Display") And _
            (TextStr <> "历史记录及模块信息") And _
            (TextStr <> "歷史記錄及模塊信息") And _
            (TextStr <> "Event Log and Module Info") And _
            (TextStr <> "模块校准") And _
            (TextStr <> "模塊校準") And _
            (TextStr <> "Module Calibrate") And _
            (TextStr <> "数据校准") And _
            (TextStr <> "數據校準") And _
            (TextStr <> "Data Calibrate") And _
            (TextStr <> "日期/时间及累计数据") And _
            (TextStr <> "日期/時間及累計數據") And _
            (TextStr <> "Data/Time and Accumulation") And _
            (TextStr <> "数据显示") And _
            (TextStr <> "數據顯示") And _
            (TextStr <> "Data Display") And _
            (TextStr <> "数据显示1") And _
            (TextStr <> "數據顯示1") And _
            (TextStr <> "Data Display 1") And _
            (TextStr <> "数据显示2") And _
            (TextStr <> "數據顯示2") And _
            (TextStr <> "Data Display 2") And _
            (TextStr <> "电量显示") And _
            (TextStr <> "電量顯示") And _
            (TextStr <> "Electricity Display") And _
            (TextStr <> "模块状态") And _
            (TextStr <> "模塊狀態") And _
            (TextStr <> "Module Status") And _
            (TextStr <> "扩展AIN24模块") And _
            (TextStr <> "擴展AIN24模塊") And _
            (TextStr <> "Expansion AIN24") Then

        Else
            ' Only values above 9000 are treated as a detected model. Anything at or below 9000,
            ' including 0, sets the window title to the model-checking text in the chosen language
            ' and leaves the tree as it is.
            If (RealTimeData(170)) > 9000 Then

                ' The StartsWith test works on the decimal string, so any value such as 9610 or
                ' 9650 ("96…") selects this five-node layout along with the listed exact values.
                If (RealTimeData(170) = 9510) Or (RealTimeData(170) = 9520) _
              Or (RealTimeData(170).ToString.StartsWith("96")) _
                  Or (RealTimeData(170) = 9311) Or (RealTimeData(170) = 9321) Or (RealTimeData(170) = 9530) Or (RealTimeData(170) = 9540) Then

                    ' This reads Nodes(1).Nodes(2), so the branch must already have at least three
                    ' children. The tree is rebuilt only when that node is not already "Data
                    ' Display 1" in some language, so repeated clicks inside an existing layout do
                    ' not clear and refill it.
                    If (TreeView1.Nodes(1).Nodes(2).Text <> "数据显示1") _
                        And (TreeView1.Nodes(1).Nodes(2).Text <> "Data Display 1") _
                         And (TreeView1.Nodes(1).Nodes(2).Text <> "數據顯示1") Then
                        ' The branch is cleared and then refilled by inserting at indices 0, 1, 2…
                        ' in order, which fixes the display order. Code that looks nodes up by
                        ' index, such as the guards here, depends on this order.
                        TreeView1.Nodes(1).Nodes.Clear()

                        ' InitValue(1) picks the language: 0 gives simplified Chinese, 2 gives
                        ' traditional Chinese, and any other value gives English. The same
                        ' three-way choice is repeated throughout this method.
                        If InitValue(1) = 0 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "远程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "发电机组状态")
                            TreeView1.Nodes(1).Nodes.Insert(2, "数据显示1")
                            TreeView1.Nodes(1).Nodes.Insert(3, "数据显示2")
                            TreeView1.Nodes(1).Nodes.Insert(4, "历史记录及模块信息")

                        ElseIf InitValue(1) = 2 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "遠程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "發電機組狀態")
                            TreeView1.Nodes(1).Nodes.Insert(2, "數據顯示1")
                            TreeView1.Nodes(1).Nodes.Insert(3, "數據顯示2")
                            TreeView1.Nodes(1).Nodes.Insert(4, "歷史記錄及模塊信息")
                        Else
                            TreeView1.Nodes(1).Nodes.Insert(0, "Remote Control")
                            TreeView1.Nodes(1).Nodes.Insert(1, "Generator Status")
                            TreeView1.Nodes(1).Nodes.Insert(2, "Data Display 1")
                            TreeView1.Nodes(1).Nodes.Insert(3, "Data Display 2")
                            TreeView1.Nodes(1).Nodes.Insert(4, "Event Log and Module Info")
                        End If
                        ' For these four values an extra expansion node is added at index 4, which
                        ' pushes the event log node to index 5.
                        If (RealTimeData(170) = 9530) Or (RealTimeData(170) = 9540) Or (RealTimeData(170) = 9311) Or (RealTimeData(170) = 9321) Then
                            ' Right after the five inserts above, Nodes(3) holds a "Data Display
                            ' 2" label and Nodes(2) a "Data Display 1" label, so all three
                            ' comparisons are true and the expansion node is always inserted on
                            ' this path.
                            If (TreeView1.Nodes(1).Nodes(3).Text <> "扩展AIN24模块") And (TreeView1.Nodes(1).Nodes(2).Text <> "擴展AIN24模塊") And (TreeView1.Nodes(1).Nodes(2).Text <> "Expansion AIN24") Then
                                If InitValue(1) = 0 Then
                                    TreeView1.Nodes(1).Nodes.Insert(4, "扩展AIN24模块")
                                ElseIf InitValue(1) = 2 Then
                                    TreeView1.Nodes(1).Nodes.Insert(4, "擴展AIN24模塊")
                                Else
                                    TreeView1.Nodes(1).Nodes.Insert(4, "Expansion AIN24")
                                End If
                            End If

                        End If

                    End If
                ElseIf (RealTimeData(170) = 9560) Or (RealTimeData(170) = 9580) Then
                    ' The 9560/9580 layout is recognised by its "Module Status" node at index 1,
                    ' so this check needs at least two existing children. This layout has four
                    ' nodes, with no generator status or data display entries.
                    If (TreeView1.Nodes(1).Nodes(1).Text <> "模块状态") And (TreeView1.Nodes(1).Nodes(1).Text <> "模塊狀態") And (TreeView1.Nodes(1).Nodes(1).Text <> "Module Status") Then
                        TreeView1.Nodes(1).Nodes.Clear()
                        If InitValue(1) = 0 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "远程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "模块状态")
                            TreeView1.Nodes(1).Nodes.Insert(2, "电量显示")
                            TreeView1.Nodes(1).Nodes.Insert(3, "历史记录及模块信息")
                        ElseIf InitValue(1) = 2 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "遠程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "模塊狀態")
                            TreeView1.Nodes(1).Nodes.Insert(2, "電量顯示")
                            TreeView1.Nodes(1).Nodes.Insert(3, "歷史記錄及模塊信息")
                        Else
                            TreeView1.Nodes(1).Nodes.Insert(0, "Remote Control")
                            TreeView1.Nodes(1).Nodes.Insert(1, "Module Status")
                            TreeView1.Nodes(1).Nodes.Insert(2, "Electricity Display")
                            TreeView1.Nodes(1).Nodes.Insert(3, "Event Log and Module Info")
                        End If

                    End If
                Else

                    ' Every other detected value gets the four-node layout with a single "Data
                    ' Display" at index 2. The guard checks that index so that this layout is not
                    ' rebuilt when it is already in place.
                    If (TreeView1.Nodes(1).Nodes(2).Text <> "数据显示") _
                        And (TreeView1.Nodes(1).Nodes(2).Text <> "Data Display") _
                         And (TreeView1.Nodes(1).Nodes(2).Text <> "數據顯示") Then
                        TreeView1.Nodes(1).Nodes.Clear()
                        If InitValue(1) = 0 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "远程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "发电机组状态")
                            TreeView1.Nodes(1).Nodes.Insert(2, "数据显示")
                            TreeView1.Nodes(1).Nodes.Insert(3, "历史记录及模块信息")
                        ElseIf InitValue(1) = 2 Then
                            TreeView1.Nodes(1).Nodes.Insert(0, "遠程控制")
                            TreeView1.Nodes(1).Nodes.Insert(1, "發電機組狀態")
                            TreeView1.Nodes(1).Nodes.Insert(2, "數據顯示")
                            TreeView1.Nodes(1).Nodes.Insert(3, "歷史記錄及模塊信息")
                        Else
                            TreeView1.Nodes(1).Nodes.Insert(0, "Remote Control")
                            TreeView1.Nodes(1).Nodes.Insert(1, "Generator Status")
                            TreeView1.Nodes(1).Nodes.Insert(2, "Data Display")
                            TreeView1.Nodes(1).Nodes.Insert(3, "Event Log and Module Info")
                        End If

                    End If

                End If

            Else
                If InitValue(1) = 0 Then
                    ' This title is replaced further down on every path that reaches the common
                    ' form setup, because each label in the list above also matches a case below.
                    Me.Text = "型号检测中"
                ElseIf InitValue(1) = 2 Then
                    Me.Text = "型號檢測中"
                Else
                    Me.Text = "Type is checking "
                End If


            End If
        End If

        ' Each case lists the same entry in all three languages and assigns the form to Define.fr,
        ' which the common block at the end then configures and shows. Case Else leaves without
        ' touching Define.fr.
        Select Case TextStr
            Case "模块配置", "模塊配置", "Module"
                Define.fr = Frm_Module
            Case "市电设置", "市电选项", "市電設置", "市電選項", "Mains", "Mains Options"
                ' Frm_Mains serves the options, voltage and frequency entries with one object.
                ' Each case therefore sets the visibility of both Panel1 and Panel2 itself,
                ' instead of relying on what the previous selection left behind.
                Frm_Mains.Panel1.Visible = True
                Frm_Mains.Panel2.Visible = False
                Define.fr = Frm_Mains
            Case "市电电压", "市電電壓", "Mains Voltage"
                ' The form is sized to Panel2 and Panel2 is moved near the top-left corner, so the
                ' voltage and frequency view shows only that panel.
                Frm_Mains.Size = Frm_Mains.Panel2.Size
                Frm_Mains.Panel2.Location = New Point(2, 0)
                Frm_Mains.Panel2.Anchor = AnchorStyles.Top

                Select Case InitValue(1)
                    Case 0
                        Frm_Mains.CheckBox3.Text = "市电过压"
                        Frm_Mains.CheckBox4.Text = "市电欠压"
                        Frm_Mains.GroupBox2.Text = "市电电压"
                    Case 2
                        Frm_Mains.CheckBox3.Text = "市電過壓"
                        Frm_Mains.CheckBox4.Text = "市電欠壓"
                        Frm_Mains.GroupBox2.Text = "市電電壓"
                    Case Else
                        Frm_Mains.CheckBox3.Text = "Over Voltage"
                        Frm_Mains.CheckBox4.Text = "Under Voltage"
                        Frm_Mains.GroupBox2.Text = "Mains Voltage"
                End Select
                ' The voltage view shows Panel7 and hides Panel8. The height of the hidden Panel8
                ' is what gets subtracted from the group box below.
                Frm_Mains.Panel2.Visible = True
                Frm_Mains.Panel1.Visible = False
                Frm_Mains.Panel8.Visible = False
                Frm_Mains.Panel7.Visible = True
                ' The group box is shrunk from its original height by the hidden Panel8 plus a
                ' 10-pixel margin, and the flow panel is set 35 pixels shorter than the group. For
                ' example, a height of 200 with a 60-pixel Panel8 becomes 130, and the flow panel
                ' becomes 95.
                If MainsGroupBox2Height < 0 Then MainsGroupBox2Height = Frm_Mains.GroupBox2.Height
                Frm_Mains.GroupBox2.Height = MainsGroupBox2Height - Frm_Mains.Panel8.Height - 10
                Frm_Mains.FlowLayoutPanel1.Height = Frm_Mains.GroupBox2.Height - 35
                Define.fr = Frm_Mains
            ' This mirrors the voltage case with the panels swapped: Panel8 is shown and Panel7 is
            ' hidden and subtracted. For example, a stored height of 200 with a 50-pixel Panel7
            ' gives a group box of 140 and a flow panel of 105.
            Case "市电频率", "市電頻率", "Mains Frequency"
                Frm_Mains.Size = Frm_Mains.Panel2.Size
                Frm_Mains.Panel2.Location = New Point(2, 1)
                Frm_Mains.Panel2.Anchor = AnchorStyles.Top
                Select Case InitValue(1)
                    Case 0
                        Frm_Mains.CheckBox3.Text = "市电过频"
                        Frm_Mains.CheckBox4.Text = "市电欠频"
                        Frm_Mains.GroupBox2.Text = "市电频率"
                    Case 2
                        Frm_Mains.CheckBox3.Text = "市電過頻"
                        Frm_Mains.CheckBox4.Text = "市電欠頻"
                        Frm_Mains.GroupBox2.Text = "市電頻率"
                    Case Else
                        Frm_Mains.CheckBox3.Text = "Over Frequency"
                        Frm_Mains.CheckBox4.Text = "Under Frequency"
                        Frm_Mains.GroupBox2.Text = "Mains Frequency"
                End Select
                Frm_Mains.Panel2.Visible = True
                Frm_Mains.Panel1.Visible = False
                Frm_Mains.Panel7.Visible = False
                Frm_Mains.Panel8.Visible = True
                ' This shares the one-time capture with the voltage case. Whichever of the two
                ' runs first records the untouched height.
                If MainsGroupBox2Height < 0 Then MainsGroupBox2Height = Frm_Mains.GroupBox2.Height
                Frm_Mains.GroupBox2.Height = MainsGroupBox2Height - Frm_Mains.Panel7.Height - 10
                Frm_Mains.FlowLayoutPanel1.Height = Frm_Mains.GroupBox2.Height - 35
                Define.fr = Frm_Mains

            Case "定时器设置", "定時器設置", "Timers"
                Define.fr = Frm_StateDelay
            Case "发动机设置", "发动机选项", "發動機設置", "發動機選項", "Engine", "Engine Options"
                Define.fr = Frm_Engine
            Case "发动机电池电压", "發動機電池電壓", "Engine Battery Voltage", "供电电池电压", "供電電池電壓", "Battery Voltage"
                Define.fr = Frm_Volt
            Case "转速设置", "轉速設置", "Speed Settings"
                Define.fr = Frm_Engine_Speed
            ' Generator and Bus labels both open Frm_Gens. Showing Panel1 and hiding Panel2 undoes
            ' any voltage or frequency view that was left on the reused form.
            Case "发电机设置", "发电机选项", "發電機設置", "發電機選項", "Generator", "Gen Options", "母排设置", "母排选项", "母排設置", "母排選項", "Bus", "Bus Options"
                Frm_Gens.Panel1.Visible = True
                Frm_Gens.Panel2.Visible = False
                Define.fr = Frm_Gens
            Case "发电机电压", "發電機電壓", "Gen Voltage", "母排电压", "母排電壓", "Bus Voltage"

                ' The four check boxes are relabelled for voltage here and for frequency in the
                ' next case, so one Panel2 serves both limit sets.
                Select Case InitValue(1)
                    Case 0
                        Frm_Gens.CheckBox3.Text = "过压警告"
                        Frm_Gens.CheckBox4.Text = "欠压警告"
                        Frm_Gens.CheckBox8.Text = "欠压停机"
                        Frm_Gens.CheckBox7.Text = "过压停机"
                    Case 2
                        Frm_Gens.CheckBox3.Text = "過壓警告"
                        Frm_Gens.CheckBox4.Text = "欠壓警告"
                        Frm_Gens.CheckBox8.Text = "欠壓停機"
                        Frm_Gens.CheckBox7.Text = "過壓停機"
                    Case Else
                        Frm_Gens.CheckBox3.Text = "Over Voltage Warn"
                        Frm_Gens.CheckBox4.Text = "Under Voltage Warn"
                        Frm_Gens.CheckBox8.Text = "Under Voltage Shutdown"
                        Frm_Gens.CheckBox7.Text = "Over Voltage Shutdown"
                End Select
                ' Panel2 is moved to Panel1's position so that it takes the same place on the form
                ' once Panel1 is hidden.
                Frm_Gens.Panel2.Location = Frm_Gens.Panel1.Location
                Frm_Gens.Panel2.Anchor = AnchorStyles.Top
                Frm_Gens.Panel2.Visible = True
                Frm_Gens.Panel1.Visible = False
                Define.fr = Frm_Gens
            Case "发电机频率", "發電機頻率", "Gen Frequency", "母排频率", "母排頻率", "Bus Frequency"

                Select Case InitValue(1)
                    Case 0
                        Frm_Gens.CheckBox3.Text = "过频警告"
                        Frm_Gens.CheckBox4.Text = "欠频警告"
                        Frm_Gens.CheckBox8.Text = "欠频停机"
                        Frm_Gens.CheckBox7.Text = "过频停机"
                    Case 2
                        Frm_Gens.CheckBox3.Text = "過頻警告"
                        Frm_Gens.CheckBox4.Text = "欠頻警告"
                        Frm_Gens.CheckBox8.Text = "欠頻停機"
                        Frm_Gens.CheckBox7.Text = "過頻停機"
                    Case Else
                        Frm_Gens.CheckBox3.Text = "Over Frequency Warn"
                        Frm_Gens.CheckBox4.Text = "Under Frequency Warn"
                        Frm_Gens.CheckBox8.Text = "Under Frequency Shutdown"
                        Frm_Gens.CheckBox7.Text = "Over Frequency Shutdown"
                End Select
                Frm_Gens.Panel2.Location = Frm_Gens.Panel1.Location
                Frm_Gens.Panel2.Anchor = AnchorStyles.Top
                Frm_Gens.Panel2.Visible = True
                Frm_Gens.Panel1.Visible = False
                Define.fr = Frm_Gens

            Case "负载设置", "負載設置", "Load"
                ' InitValue(0) holds a model name string. Exact matches choose model-specific
                ' variants of the load form, and every other model gets the generic Frm_Loads.
                If InitValue(0) = "HGM9120" Then
                    Define.fr = Frm_Loads_HGM9120
                ElseIf InitValue(0) = "HGM9320MPU(CAN)" Or InitValue(0) = "HGM9310MPU(CAN)" Then
                    Define.fr = Frm_Loads_HGM9300MPU
                Else
                    Define.fr = Frm_Loads
                End If
            Case "开关设置", "開關設置", "Switch"
                Define.fr = Frm_ATS1
            Case "模块设置", "模塊設置", "Module Settings"
                Define.fr = Frm_Module
            Case "GSM设置", "GSM設置", "GSM"
                Define.fr = Frm_GSM
            Case "定时开机设置", "定時開機設置", "Scheduled Run"
                Define.fr = Frm_Start
            ' The maintenance labels get their own form only for the two MPU(CAN) models. On any
            ' other model, both the maintenance and the scheduled-not-run labels open Frm_Stop.
            Case "定时不开机设置", "维护设置", "定時不開機設置", "維護設置", "Scheduled Not Run", "Maintenance"
                If InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)" Then
                    ' This inner Select tests TextStr a second time to separate maintenance from
                    ' scheduled-not-run within the shared outer case.
                    Select Case TextStr
                        Case "维护设置", "維護設置", "Maintenance"
                            Define.fr = Frm_Maintenance
                        Case Else
                            Define.fr = Frm_Stop
                    End Select
                Else
                    Define.fr = Frm_Stop
                End If
            Case "输入口设置", "开关量输入口设置", "輸入口設置", "開關量輸入口設置", "Digital Inputs"
                If InitValue(0) = "HGM9120" Then
                    Define.fr = Frm_Input_9120
                Else
                    Define.fr = Frm_Input
                End If
            Case "模拟传感器设置", "温度传感器", "模擬傳感器設置", "溫度傳感器", "Sensor", "Temperature Sensor"

                Define.fr = Frm_Sensor_Temp
            Case "压力传感器", "壓力傳感器", "Pressure Sensor"
                Define.fr = Frm_Sensor_Oil
            Case "燃油位传感器", "燃油位傳感器", "Fuel Level Sensor"
                Define.fr = Frm_Sensor_Level
            Case "可编程传感器1", "可編程傳感器1", "Flexible Sensor 1"
                ' Sensors 1 and 2 share Frm_Sensor1, and the group caption copied from the clicked
                ' label is the only thing set here that differs between the two entries.
                Frm_Sensor1.GroupBox1.Text = TextStr

                Define.fr = Frm_Sensor1
            Case "可编程传感器2", "可編程傳感器2", "Flexible Sensor 2"
                Frm_Sensor1.GroupBox1.Text = TextStr
                Define.fr = Frm_Sensor1
            Case "继电器输出口设置", "繼電器輸出口設置", "Relay Outputs"
                If InitValue(0) = "HGM9120" Then
                    Define.fr = Frm_Out_Relay_9120
                Else
                    Define.fr = Frm_Out_Relay
                End If

            Case "自定义时间段输出1", "自定義時間段輸出1", "User Defined Period 1"

                ' The six user-defined periods share one form, and Label16 carries the period
                ' number, from 1 to 6, for the selected entry.
                Frm_Out_Delay_User.Label16.Text = "1"
                Define.fr = Frm_Out_Delay_User
            Case "自定义时间段输出2", "自定義時間段輸出2", "User Defined Period 2"
                Frm_Out_Delay_User.Label16.Text = "2"
                Define.fr = Frm_Out_Delay_User
            Case "自定义时间段输出3", "自定義時間段輸出3", "User Defined Period 3"
                Frm_Out_Delay_User.Label16.Text = "3"

                Define.fr = Frm_Out_Delay_User
            Case "自定义时间段输出4", "自定義時間段輸出4", "User Defined Period 4"
                Frm_Out_Delay_User.Label16.Text = "4"
                Define.fr = Frm_Out_Delay_User
            Case "自定义时间段输出5", "自定義時間段輸出5", "User Defined Period 5"
                Frm_Out_Delay_User.Label16.Text = "5"

                Define.fr = Frm_Out_Delay_User
            Case "自定义时间段输出6", "自定義時間段輸出6", "User Defined Period 6"
                Frm_Out_Delay_User.Label16.Text = "6"
                Define.fr = Frm_Out_Delay_User

            Case "自定义组合输出1-2", "自定義組合輸出1-2", "User Defined Combined 1-2"
                ' The three combined-output pairs share one form, and Label70 and Label69 carry
                ' the first and second number of the pair.
                Frm_Out_Relay_Com.Label70.Text = "1"
                Frm_Out_Relay_Com.Label69.Text = "2"
                Define.fr = Frm_Out_Relay_Com
            Case "自定义组合输出3-4", "自定義組合輸出3-4", "User Defined Combined 3-4"
                Frm_Out_Relay_Com.Label70.Text = "3"
                Frm_Out_Relay_Com.Label69.Text = "4"

                Define.fr = Frm_Out_Relay_Com
            Case "自定义组合输出5-6", "自定義組合輸出5-6", "User Defined Combined 5-6"
                Frm_Out_Relay_Com.Label70.Text = "5"
                Frm_Out_Relay_Com.Label69.Text = "6"

                Define.fr = Frm_Out_Relay_Com
            ' The panel form follows RealTimeData(170) first. When that value is 0, the
            ' InitValue(0) model string decides instead. For example, 0 with "HGM9580" gives
            ' Frm_面板9580, while 9510 matches no test and gets Frm_面板.
            Case "模块监控", "远程控制", "模塊監控", "遠程控制", "Module Monitoring", "Remote Control"
                If RealTimeData(170) = 9560 Then
                    Define.fr = Frm_面板9560
                ElseIf RealTimeData(170) = 9580 Then
                    Define.fr = Frm_面板9580
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9560") Then
                    Define.fr = Frm_面板9560
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9580") Then
                    Define.fr = Frm_面板9580
                ElseIf RealTimeData(170) = 9120 Then
                    Define.fr = Frm_面板9120
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9120") Then
                    Define.fr = Frm_面板9120
                Else
                    Define.fr = Frm_面板
                End If

            ' This uses the same rule: 9120, or 0 with model "HGM9120", gets the 9120 status form,
            ' and every other value gets Frm_实时1.
            Case "发电机组状态", "發電機組狀態", "Generator Status"
                If RealTimeData(170) = 9120 Then
                    Define.fr = Frm_实时1_9120
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9120") Then
                    Define.fr = Frm_实时1_9120
                Else
                    Define.fr = Frm_实时1
                End If


            ' "Data Display" and "Data Display 1" open the same Frm_实时. Only "Data Display 2" has
            ' its own form.
            Case "数据显示", "数据显示1", "數據顯示", "數據顯示1", "Data Display", "Data Display 1"
                Define.fr = Frm_实时
            Case "电量显示", "電量顯示", "Electricity Display"
                ' Any value other than 9580, and any 0 whose model is not "HGM9580", falls through
                ' to the 9560 variant.
                If RealTimeData(170) = 9580 Then
                    Define.fr = Frm_电量显示9580
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9580") Then
                    Define.fr = Frm_电量显示9580
                Else
                    Define.fr = Frm_电量显示9560
                End If
            Case "数据显示2", "數據顯示2", "Data Display 2"
                Define.fr = Frm_监控2
            Case "历史记录及模块信息", "模块信息", "歷史記錄及模塊信息", "模塊信息", "Event Log and Module Info", "Module Info"
                ' The extended event form is used for 9311 or 9321, or for 0 when the model string
                ' is one of the two MPU(CAN) names.
                If RealTimeData(170) = 9311 Or RealTimeData(170) = 9321 Then
                    Define.fr = Frm_Event_More
                ElseIf (RealTimeData(170) = 0) And (InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)") Then
                    Define.fr = Frm_Event_More
                Else
                    Define.fr = Frm_Event
                End If
            ' Module calibration and all the date/time labels open the same date/time calibration
            ' form.
            Case "模块校准", "日期/时间及累计数据", "模塊校準", "日期/時間及累計數據", "Module Calibrate", "Data/Time and Accumulation", "日期/时间", "日期/時間", "Data/Time"
                Define.fr = Frm_Calibrate_DateTime
            Case "数据校准", "數據校準", "Data Calibrate"
                If InitValue(0) = "HGM9120" Then
                    Define.fr = Frm_Calibrate_VoltCurrent_9120
                Else
                    Define.fr = Frm_Calibrate_VoltCurrent
                End If
            Case "AIN24校准", "AIN24校準", "AIN24 Calibrate"
                Define.fr = Frm_Calibrate_AIN24
            Case "选择性配置", "選擇性配置", "Alternative Config"
                ' The alternative-config entry uses index 0 on the shared Frm_Config.
                Define.ConfigIndex = 0
                Define.fr = Frm_Config
            Case "配置1", "配置2", "配置3", "配置1", "配置2", "配置3", "Configuration 1", "Configuration 2", "Configuration 3"
                ' The index is the selected node's position among its siblings, not the digit in
                ' its label. A node in sibling position 2 gives 2, whatever its text says.
                Define.ConfigIndex = TreeView1.SelectedNode.Index

                Define.fr = Frm_Config

            Case "市电解裂", "市電解裂", "Mains Decoupling"
                Define.fr = FrmMainSync
            ' Load Sync reuses Frm_GensCurrent, the same form as the generator and bus current
            ' entries.
            Case "负载同步", "負載同步", "Load Sync"
                Define.fr = Frm_GensCurrent
            Case "网络设置", "網絡設置", "Network"
                Define.fr = Frm_Network
            Case "自动同步", "同步设置", "自動同步", "同步設置", "Auto Sync", "Sync"
                ' On HGM9560 and HGM9580 the auto-sync labels open the sync-check form, the same
                ' one used by "Check Sync". Other models get Frm_AutoSync.
                If (InitValue(0) = "HGM9560") Or (InitValue(0) = "HGM9580") Then
                    Define.fr = Frm_SyncCheck
                Else
                    Define.fr = Frm_AutoSync

                End If
            Case "同步检测", "同步檢測", "Check Sync"
                Define.fr = Frm_SyncCheck
            ' Load-sharing reuses Frm_GensPower, the same form as the generator and bus power
            ' entries.
            Case "负载分配", "負載分配", "Load-sharing"
                Define.fr = Frm_GensPower
            Case "多机同步", "多機同步", "Multi Sync"
                Define.fr = Frm_MultiSet
            Case "多机通讯", "同步校准", "多機通訊", "同步校準", "MSC", "Sync Calibration"
                Define.fr = Frm_MSC
            Case "同步控制", "同步控制", "Sync Control"
                Define.fr = Frm_SyncControl
            Case "负载控制", "負載控制", "Load Control"
                Define.fr = Frm_LoadControl
            Case "负载大小", "負載大小", "Load Levels"
                Define.fr = Frm_LoadLevels
            Case "GOV/AVR"
                Define.fr = Frm_GOVAVR
            Case "电流/功率", "電流/功率", "Current/Power"
                Define.fr = Frm_MainsCurrent
            Case "发电机电流", "發電機電流", "Gen Current", "母排电流", "母排電流", "Bus Current"
                Define.fr = Frm_GensCurrent
            Case "发电机功率", "發電機功率", "Gen Power", "母排功率", "母排功率", "Bus Power"
                Define.fr = Frm_GensPower
            Case "模块状态", "模塊狀態", "Module Status"
                Define.fr = HGM9560_Monitor
            Case "非重要负载设置", "非重要負載設置", "Load Shedding Control"
                Define.fr = 非重要负载设置
            Case "PLC"
                Define.fr = Frm_PLC
            Case "油温传感器", "油溫傳感器", "Oil Temperature Sensor"
                Define.fr = Frm_Sensor_OilTemp
            Case "箱温传感器", "箱溫傳感器", "Canopy Temperature Sensor"
                Define.fr = Frm_Sensor_CanopyTemp
            Case "扩展模块", "擴展模塊", "Expansion", "扩展输入口1-8", "擴展輸入口1-8", "Expansion Input 1-8"
                Define.fr = Frm_EXPInput1_8
            Case "扩展输入口9-16", "擴展輸入口9-16", "Expansion Input 9-16"
                Define.fr = Frm_EXPInput9_16
            Case "扩展输出口1-16", "擴展輸出口1-16", "Expansion Output 1-16"
                Define.fr = Frm_EXPOutput
            Case "扩展AIN24模块1", "擴展AIN24模塊1", "Expansion AIN24 1"
                Define.fr = Frm_AIN24_1_Basic
            Case "扩展AIN24模块2", "擴展AIN24模塊2", "Expansion AIN24 2"
                Define.fr = Frm_AIN24_2_Basic
            Case "基本设置", "基本設置", "Basic Settings"
                ' The parent node's Name picks the module: "AIN24_1" gives module 1, and any other
                ' parent gives module 2.
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.fr = Frm_AIN24_1_Basic
                Else
                    Define.fr = Frm_AIN24_2_Basic
                End If
            Case "可编程传感器15", "可編程傳感器15", "Flexible Sensor 15"
                If e.Node.Parent.Name = "AIN24_1" Then
                    ' Sensors 15 to 24 on both expansion modules share Frm_EXPSensor. The enum
                    ' value stored in Define.FlexSensor is the only thing here that tells the
                    ' shared form which sensor it is showing.
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器15
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器15
                End If
                ' The parent's label is prefixed with no separator, and the result becomes the
                ' form and Label1 title below. For example, "Expansion AIN24 1" and "Flexible
                ' Sensor 15" become "Expansion AIN24 1Flexible Sensor 15".
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器16", "可編程傳感器16", "Flexible Sensor 16"

                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器16
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器16
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器17", "可編程傳感器17", "Flexible Sensor 17"

                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器17
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器17
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器18", "可編程傳感器18", "Flexible Sensor 18"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器18
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器18
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器19", "可編程傳感器19", "Flexible Sensor 19"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器19
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器19
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器20", "可編程傳感器20", "Flexible Sensor 20"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器20
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器20
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器21", "可編程傳感器21", "Flexible Sensor 21"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器21
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器21
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器22", "可編程傳感器22", "Flexible Sensor 22"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器22
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器22
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器23", "可編程傳感器23", "Flexible Sensor 23"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器23
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器23
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "可编程传感器24", "可編程傳感器24", "Flexible Sensor 24"
                If e.Node.Parent.Name = "AIN24_1" Then
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块1可编程传感器24
                Else
                    Define.FlexSensor = FlexibleSensor_Num.扩展AIN24模块2可编程传感器24
                End If
                TextStr = e.Node.Parent.Text & TextStr
                Define.fr = Frm_EXPSensor
            Case "扩展AIN24模块", "擴展AIN24模塊", "Expansion AIN24"
                ' This is the only case that changes ComCmd.RModeConfig or WorkNum. Both are set
                ' before the AIN24 monitor form is assigned.
                ComCmd.RModeConfig = False
                WorkNum = 1
                Define.fr = Frm_AIN24_Monitor
            Case Else
                ' Leaving here skips the common setup, so an unlisted label keeps the previously
                ' shown form and title.
                Exit Sub
        End Select

        ' The main title becomes the InitValue(0) model string plus the application's product
        ' version. This replaces any model-checking text set earlier.
        Me.Text = InitValue(0) + "  V" + Application.ProductVersion
        ' Both the child form and Label1 take TextStr, which for the expansion sensors already
        ' includes the parent prefix.
        Define.fr.Text = TextStr
        Me.Label1.Text = TextStr
        Define.fr.AutoScroll = True
        ' With AutoSize and GrowAndShrink the form follows its visible content, so the panel and
        ' height changes made in the cases above decide its final size.
        Define.fr.AutoSize = True
        Define.fr.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink

        ' The selected form becomes a child of this window. Without a control box and maximised,
        ' it fills the MDI client area and cannot be closed or resized by its own caption buttons.
        Define.fr.MdiParent = Me

        Define.fr.ControlBox = False
        Define.fr.WindowState = FormWindowState.Maximized
        Define.fr.Show()
    End Sub

End Class
