' Rebuilds the form's TreeView1 navigation tree for one controller family, choosing the node set
' from the model name in InitValue(0) and the language code in InitValue(1): 0 gives Simplified
' Chinese, 2 Traditional Chinese and 1 English. Each method clears the tree and adds three roots
' in a fixed order: configuration at index 0, monitoring at index 1 and calibration at index 2. It
' then fills sub-branches by looking up first-level nodes by the key given when they were added.
' The methods read InitValue, PNodeIndex and ChildIndex but never change them, so these must be
' set before a call. Every method ends with EndUpdate, whichever branch ran.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the tree for the model pair whose only difference is a Mains branch, which is added
    ''' only when InitValue(0) is exactly "HGM9620" (case-sensitive string equality). Including
    ''' Mains shifts every later first-level node down by one. For example, Timer is child 1 of the
    ''' configuration root for other models and child 2 for "HGM9620", so anything that maps nodes
    ''' by position has to account for both layouts.
    ''' </summary>
    Public Sub HGM9000_9610_20()
        ' CDbl turns the stored language code into a number, so "0" and "0.0" both select this
        ' branch. A non-numeric value throws InvalidCastException before the tree is touched. A
        ' number other than 0, 1 or 2 matches no branch and leaves the existing tree in place, but
        ' EndUpdate still runs at the end.
        If CDbl(InitValue(1)) = 0 Then
            ' Clearing first keeps the root indices 0, 1 and 2 used below pointing at the roots
            ' this call adds, rather than at nodes left over from an earlier build or language.
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模块配置")
            ' First-level nodes are added with the (key, text) overload so the key becomes the
            ' node's Name. The blocks below reach their parents through Nodes("Engine"),
            ' Nodes("Gen") and so on, which depend on these keys and not on the displayed Chinese
            ' text.
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模块设置")
                If InitValue(0) = "HGM9620" Then
                    .Add("Mains", "市电设置")
                End If
                .Add("Timer", "定时器设置")
                .Add("Engine", "发动机设置")
                .Add("Gen", "发电机设置")
                .Add("Load", "负载设置")
                .Add("Switch", "开关设置")
                .Add("Sensor", "模拟传感器设置")
                .Add("Input", "开关量输入口设置")
                .Add("Output", "继电器输出口设置")
                .Add("Network", "网络设置")
                .Add("Scheduled Run", "定时开机设置")
                .Add("Scheduled Not Run", "定时不开机设置")
                .Add("Maintenance", "维护设置")
                .Add("GSM", "GSM设置")
                .Add("Alternative", "选择性配置")
            End With

            ' This must use the same condition as the Mains node above. Looking up the string key
            ' "Mains" when that node was not added returns Nothing, and reading .Nodes from
            ' Nothing would throw NullReferenceException.
            If InitValue(0) = "HGM9620" Then
                With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("市电选项")
                    .Add("市电电压")
                    .Add("市电频率")
                End With
            End If

            ' Second-level nodes get text only and no key, so they can be found later only by
            ' position within their parent, never by name.
            With Me.TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("发动机选项")
                .Add("发动机电池电压")
                .Add("转速设置")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("发电机选项")
                .Add("发电机电压")
                .Add("发电机频率")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("温度传感器")
                .Add("压力传感器")
                .Add("燃油位传感器")
                .Add("可编程传感器1")
                .Add("可编程传感器2")
            End With

            ' Relay outputs hold ten children in a fixed order. The plain relay page comes first
            ' at index 0, then six timed outputs at indices 1 to 6, then three combined pairs at
            ' indices 7 to 9.
            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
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
            ' The key looked up here is "Alternative", as in both Chinese branches; the English
            ' branch uses "Alternative Config" for both adding and looking up, so the key must be
            ' kept in step with its own branch.
            With Me.TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With
            ' The monitoring root is added second, so after the Clear above it is always Nodes(1).
            Me.TreeView1.Nodes.Add("模块监控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("远程控制")
                .Add("发电机组状态")
                .Add("数据显示1")
                .Add("数据显示2")
                .Add("历史记录及模块信息")
            End With
            ' The calibration root becomes Nodes(2). It always gets the date/time and accumulated
            ' data child at index 0.
            Me.TreeView1.Nodes.Add("模块校准")
            Me.TreeView1.Nodes(2).Nodes.Add("日期/时间及累计数据")
            ' The data calibration child is added only when PNodeIndex is 2 and ChildIndex is 1,
            ' which is exactly the position it would occupy: root 2, child 1. With any other pair
            ' the calibration root has a single child, so index 1 there does not exist.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("数据校准")
            End If
        ElseIf CDbl(InitValue(1)) = 2 Then '繁体
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模塊配置")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模塊設置")
                If InitValue(0) = "HGM9620" Then
                    .Add("Mains", "市電設置")
                End If
                .Add("Timer", "定時器設置")
                .Add("Engine", "發動機設置")
                .Add("Gen", "發電機設置")
                .Add("Load", "負載設置")
                .Add("Switch", "開關設置")
                .Add("Sensor", "模擬傳感器設置")
                .Add("Input", "開關量輸入口設置")
                .Add("Output", "繼電器輸出口設置")
                .Add("Network", "網絡設置")
                .Add("Scheduled Run", "定時開機設置")
                .Add("Scheduled Not Run", "定時不開機設置")
                .Add("Maintenance", "維護設置")
                .Add("GSM", "GSM設置")
                .Add("Alternative", "選擇性配置")
            End With

            ' This has the same guard as in the Simplified branch. Without the "HGM9620" node,
            ' Nodes("Mains") is Nothing.
            If InitValue(0) = "HGM9620" Then
                With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("市電選項")
                    .Add("市電電壓")
                    .Add("市電頻率")
                End With
            End If

            With Me.TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("發動機選項")
                .Add("發動機電池電壓")
                .Add("轉速設置")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("發電機選項")
                .Add("發電機電壓")
                .Add("發電機頻率")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("溫度傳感器")
                .Add("壓力傳感器")
                .Add("燃油位傳感器")
                .Add("可編程傳感器1")
                .Add("可編程傳感器2")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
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
            With Me.TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With
            Me.TreeView1.Nodes.Add("模塊監控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("遠程控制")
                .Add("發電機組狀態")
                .Add("數據顯示1")
                .Add("數據顯示2")
                .Add("歷史記錄及模塊信息")
            End With
            Me.TreeView1.Nodes.Add("模塊校準")
            Me.TreeView1.Nodes(2).Nodes.Add("日期/時間及累計數據")
            ' The same pair check as in the other branches restores the data calibration node at
            ' root 2, child 1.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("數據校準")
            End If
        ElseIf CDbl(InitValue(1)) = 1 Then
            ' Unlike the Chinese branches, this branch runs Clear and the root additions without a
            ' preceding BeginUpdate call.
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.Nodes.Add("Module")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "Module Settings")
                If InitValue(0) = "HGM9620" Then
                    .Add("Mains", "Mains")
                End If
                .Add("Timer", "Timers")
                .Add("Engine", "Engine")
                .Add("Gen", "Generator")
                .Add("Load", "Load")
                .Add("Switch", "Switch")
                .Add("Sensor", "Sensor")
                .Add("Input", "Digital Inputs")
                .Add("Output", "Relay Outputs")
                .Add("Network", "Network")
                .Add("Scheduled Run", "Scheduled Run")
                .Add("Scheduled Not Run", "Scheduled Not Run")
                .Add("Maintenance", "Maintenance")
                .Add("GSM", "GSM")
                .Add("Alternative Config", "Alternative Config")
            End With

            If InitValue(0) = "HGM9620" Then
                With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                    .Add("Mains Options")
                    .Add("Mains Voltage")
                    .Add("Mains Frequency")
                End With
            End If

            With Me.TreeView1.Nodes(0).Nodes("Engine").Nodes
                .Add("Engine Options")
                .Add("Engine Battery Voltage")
                .Add("Speed Settings")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("Gen Options")
                .Add("Gen Voltage")
                .Add("Gen Frequency")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sensor").Nodes
                .Add("Temperature Sensor")
                .Add("Pressure Sensor")
                .Add("Fuel Level Sensor")
                .Add("Flexible Sensor 1")
                .Add("Flexible Sensor 2")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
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
            ' This lookup must match the "Alternative Config" key added in this branch. Using
            ' "Alternative" here would return Nothing and throw.
            With Me.TreeView1.Nodes(0).Nodes("Alternative Config").Nodes
                .Add("Configuration 1")
                .Add("Configuration 2")
                .Add("Configuration 3")
            End With
            Me.TreeView1.Nodes.Add("Module Monitoring")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("Remote Control")
                .Add("Generator Status")
                .Add("Data Display 1")
                .Add("Data Display 2")
                .Add("Event Log and Module Info")
            End With
            Me.TreeView1.Nodes.Add("Module Calibrate")
            Me.TreeView1.Nodes(2).Nodes.Add("Data/Time and Accumulation")
            ' This is the same conditional node as in the other branches, added only for the pair
            ' PNodeIndex 2, ChildIndex 1.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("Data Calibrate")
            End If
        End If
        ' Runs after whichever language branch was taken, including none, and releases drawing
        ' once all nodes are in place.
        Me.TreeView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Builds the tree for a model with mains and synchronisation settings. It has fourteen
    ''' first-level configuration nodes and no model check, so Mains is always present and always
    ''' child 1. The language selection and the three-root order match the other methods.
    ''' </summary>
    Public Sub HGM9000_9560()
        If CDbl(InitValue(1)) = 0 Then
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模块配置")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模块设置")
                ' Mains is unconditional here, so the later Nodes("Mains") lookup always finds it.
                .Add("Mains", "市电设置")
                .Add("Timer", "定时器设置")
                .Add("Voltage", "供电电池电压")
                ' The "Gen" key is reused for a node labelled as the bus (母排), so lookups by "Gen"
                ' reach the bus settings in this layout.
                .Add("Gen", "母排设置")
                .Add("Switch", "开关设置")
                .Add("Input", "开关量输入口设置")
                .Add("Output", "继电器输出口设置")
                .Add("Scheduled Run", "定时开机设置")
                .Add("Scheduled Not Run", "定时不开机设置")
                .Add("Maintenance", "维护设置")
                .Add("Alternative", "选择性配置")
                .Add("Sync", "同步设置")
                .Add("SyncAdjust", "同步校准")
            End With

            ' Mains has five children here. The last one, the decoupling page, is the only
            ' second-level node given a key ("MainSync"), so it can be found by name as well as by
            ' its index 4.
            With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                .Add("市电选项")
                .Add("市电电压")
                .Add("市电频率")
                .Add("电流/功率")
                .Add("MainSync", "市电解裂")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("母排选项")
                .Add("母排电流")
                .Add("母排功率")
            End With

            ' Only the relay page and the three combined pairs are added, four children in all;
            ' there are no timed outputs, unlike the previous method's ten.
            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("继电器输出口设置")
                .Add("自定义组合输出1-2")
                .Add("自定义组合输出3-4")
                .Add("自定义组合输出5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With
            ' "Sync" and "SyncAdjust" are both keyed in the block above, so these lookups find
            ' them in every language branch of this method.
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("同步检测")
                .Add("多机同步")
            End With
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多机通讯")
                .Add("同步控制")
                .Add("负载控制")
                .Add("负载大小")
            End With

            Me.TreeView1.Nodes.Add("模块监控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("远程控制")
                .Add("模块状态")
                .Add("电量显示")
                .Add("历史记录及模块信息")
            End With
            Me.TreeView1.Nodes.Add("模块校准")
            Me.TreeView1.Nodes(2).Nodes.Add("日期/时间及累计数据")
            ' The date/time and accumulation child is always index 0. Data calibration appears as
            ' index 1 only for the pair PNodeIndex 2, ChildIndex 1.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("数据校准")
            End If
        ElseIf CDbl(InitValue(1)) = 2 Then '繁体
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模塊配置")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模塊設置")
                .Add("Mains", "市電設置")
                .Add("Timer", "定時器設置")
                .Add("Voltage", "供電電池電壓")
                .Add("Gen", "母排設置")
                .Add("Switch", "開關設置")
                .Add("Input", "開關量輸入口設置")
                .Add("Output", "繼電器輸出口設置")
                .Add("Scheduled Run", "定時開機設置")
                .Add("Scheduled Not Run", "定時不開機設置")
                .Add("Maintenance", "維護設置")
                .Add("Alternative", "選擇性配置")
                .Add("Sync", "同步設置")
                .Add("SyncAdjust", "同步校準")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                .Add("市電選項")
                .Add("市電電壓")
                .Add("市電頻率")
                .Add("電流/功率")
                ' The "MainSync" key stays the same across all three languages, so it does not
                ' depend on the displayed text.
                .Add("MainSync", "市電解裂")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("母排選項")
                .Add("母排電流")
                .Add("母排功率")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("繼電器輸出口設置")
                .Add("自定義組合輸出1-2")
                .Add("自定義組合輸出3-4")
                .Add("自定義組合輸出5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Alternative").Nodes
                .Add("配置1")
                .Add("配置2")
                .Add("配置3")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("同步檢測")
                .Add("多機同步")
            End With
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多機通訊")
                .Add("同步控制")
                .Add("負載控制")
                .Add("負載大小")
            End With

            Me.TreeView1.Nodes.Add("模塊監控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("遠程控制")
                .Add("模塊狀態")
                .Add("電量顯示")
                .Add("歷史記錄及模塊信息")
            End With
            Me.TreeView1.Nodes.Add("模塊校準")
            Me.TreeView1.Nodes(2).Nodes.Add("日期/時間及累計數據")
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("數據校準")
            End If
        ElseIf CDbl(InitValue(1)) = 1 Then

            ' English branch. As in the first method, it clears and rebuilds without calling
            ' BeginUpdate first.
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.Nodes.Add("Module")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "Module Settings")
                .Add("Mains", "Mains")
                .Add("Timer", "Timers")
                .Add("Voltage", "Battery Voltage")
                ' The key is still "Gen" while the text reads Bus, which keeps key-based lookups
                ' the same as in the Chinese branches.
                .Add("Gen", "Bus")
                .Add("Switch", "Switch")
                .Add("Input", "Digital Inputs")
                .Add("Output", "Relay Outputs")
                .Add("Scheduled Run", "Scheduled Run")
                .Add("Scheduled Not Run", "Scheduled Not Run")
                .Add("Maintenance", "Maintenance")
                ' The English key is "Alternative Config", and the lookup further down uses the
                ' same string.
                .Add("Alternative Config", "Alternative Config")
                .Add("Sync", "Sync")
                .Add("SyncAdjust", "Sync Calibration")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Mains").Nodes
                .Add("Mains Options")
                .Add("Mains Voltage")
                .Add("Mains Frequency")
                .Add("Current/Power")
                .Add("MainSync", "Mains Decoupling")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Gen").Nodes
                .Add("Bus Options")
                .Add("Bus Current")
                .Add("Bus Power")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("Relay Outputs")
                .Add("User Defined Combined 1-2")
                .Add("User Defined Combined 3-4")
                .Add("User Defined Combined 5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Alternative Config").Nodes
                .Add("Configuration 1")
                .Add("Configuration 2")
                .Add("Configuration 3")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("Check Sync")
                .Add("Multi Sync")
            End With
            ' This adds four sync calibration pages in the same order as the Chinese branches.
            ' "MSC" is shown as given.
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("MSC")
                .Add("Sync Control")
                .Add("Load Control")
                .Add("Load Levels")
            End With
            Me.TreeView1.Nodes.Add("Module Monitoring")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("Remote Control")
                .Add("Module Status")
                .Add("Electricity Display")
                .Add("Event Log and Module Info")
            End With
            Me.TreeView1.Nodes.Add("Module Calibrate")
            Me.TreeView1.Nodes(2).Nodes.Add("Data/Time and Accumulation")
            ' Data calibration is added under the same condition as in every other branch.
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("Data Calibrate")
            End If
        End If
        ' This runs once, after any branch, or even when the language code matched none of them.
        Me.TreeView1.EndUpdate()
    End Sub

    ''' <summary>
    ''' Builds the smallest tree: eight keyed configuration nodes with no Mains, Timer, scheduling,
    ''' maintenance or alternative-configuration branches. Only Output, Sync and SyncAdjust get
    ''' children. The calibration root's fixed child covers date/time without accumulated data.
    ''' </summary>
    Public Sub HGM9000_9580()
        ' The language codes are handled as in the other methods. Anything other than 0, 1 or 2
        ' leaves the current tree unchanged.
        If CDbl(InitValue(1)) = 0 Then
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模块配置")
            ' With eight first-level nodes, Output sits at index 5, Sync at index 6 and SyncAdjust
            ' at index 7 under the configuration root.
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模块设置")
                .Add("Voltage", "供电电池电压")
                .Add("Gen", "母排设置")
                .Add("Switch", "开关设置")
                .Add("Input", "开关量输入口设置")
                .Add("Output", "继电器输出口设置")
                .Add("Sync", "同步设置")
                .Add("SyncAdjust", "同步校准")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("继电器输出口设置")
                .Add("自定义组合输出1-2")
                .Add("自定义组合输出3-4")
                .Add("自定义组合输出5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("同步检测")
                .Add("多机同步")
            End With
            ' SyncAdjust has only two children here, against four in the previous method, so index
            ' 2 or 3 does not exist under it in this layout.
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多机通讯")
                .Add("同步控制")
            End With

            Me.TreeView1.Nodes.Add("模块监控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("远程控制")
                .Add("模块状态")
                .Add("电量显示")
                .Add("历史记录及模块信息")
            End With
            Me.TreeView1.Nodes.Add("模块校准")
            ' The fixed calibration child is date/time only, yet it stays at index 0, so the
            ' conditional data calibration node still lands at index 1.
            Me.TreeView1.Nodes(2).Nodes.Add("日期/时间")
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("数据校准")
            End If
        ElseIf CDbl(InitValue(1)) = 2 Then '繁体
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.BeginUpdate()
            Me.TreeView1.Nodes.Add("模塊配置")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "模塊設置")
                .Add("Voltage", "供電電池電壓")
                .Add("Gen", "母排設置")
                .Add("Switch", "開關設置")
                .Add("Input", "開關量輸入口設置")
                .Add("Output", "繼電器輸出口設置")
                .Add("Sync", "同步設置")
                .Add("SyncAdjust", "同步校準")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("繼電器輸出口設置")
                .Add("自定義組合輸出1-2")
                .Add("自定義組合輸出3-4")
                .Add("自定義組合輸出5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("同步檢測")
                .Add("多機同步")
            End With
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("多機通訊")
                .Add("同步控制")
            End With

            Me.TreeView1.Nodes.Add("模塊監控")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("遠程控制")
                .Add("模塊狀態")
                .Add("電量顯示")
                .Add("歷史記錄及模塊信息")
            End With
            Me.TreeView1.Nodes.Add("模塊校準")
            Me.TreeView1.Nodes(2).Nodes.Add("日期/時間")
            If PNodeIndex = 2 And ChildIndex = 1 Then
                ' This repeats the pair check so the Traditional tree has the same shape as the
                ' Simplified one.
                Me.TreeView1.Nodes(2).Nodes.Add("數據校準")
            End If
        ElseIf CDbl(InitValue(1)) = 1 Then
            ' English branch, with the same eight keys as the Chinese branches, so every keyed
            ' lookup below resolves.
            Me.TreeView1.Nodes.Clear()
            Me.TreeView1.Nodes.Add("Module")
            With Me.TreeView1.Nodes(0).Nodes
                .Add("Module", "Module Settings")
                .Add("Voltage", "Battery Voltage")
                .Add("Gen", "Bus")
                .Add("Switch", "Switch")
                .Add("Input", "Digital Inputs")
                .Add("Output", "Relay Outputs")
                .Add("Sync", "Sync")
                .Add("SyncAdjust", "Sync Calibration")
            End With

            With Me.TreeView1.Nodes(0).Nodes("Output").Nodes
                .Add("Relay Outputs")
                .Add("User Defined Combined 1-2")
                .Add("User Defined Combined 3-4")
                .Add("User Defined Combined 5-6")
            End With
            With Me.TreeView1.Nodes(0).Nodes("Sync").Nodes
                .Add("Check Sync")
                .Add("Multi Sync")
            End With
            ' Only two children are added here, matching the Chinese branches of this method.
            With Me.TreeView1.Nodes(0).Nodes("SyncAdjust").Nodes
                .Add("MSC")
                .Add("Sync Control")
            End With
            Me.TreeView1.Nodes.Add("Module Monitoring")
            With Me.TreeView1.Nodes(1).Nodes
                .Add("Remote Control")
                .Add("Module Status")
                .Add("Electricity Display")
                .Add("Event Log and Module Info")
            End With
            Me.TreeView1.Nodes.Add("Module Calibrate")
            ' The calibration root keeps the single fixed child at index 0, so index 1 exists only
            ' when the condition below adds data calibration.
            Me.TreeView1.Nodes(2).Nodes.Add("Data/Time")
            If PNodeIndex = 2 And ChildIndex = 1 Then
                Me.TreeView1.Nodes(2).Nodes.Add("Data Calibrate")
            End If
        End If
        ' This closes the update after the chosen branch, the same way as in the other two
        ' methods.
        Me.TreeView1.EndUpdate()
    End Sub

End Class
