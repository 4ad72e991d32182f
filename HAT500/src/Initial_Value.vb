' Fills the shared tables declared in Define with display labels and default values for two
' configuration layouts. The HAT560 layout uses fixed indices 0 to 58 (HAT560_PY2 slots). The 520
' layout is sized by Config_Count and indexed through the PY_ block offsets. In each layout
' GetName(i) labels the parameter whose default sits in InitConfig(i), so a label routine and its
' defaults routine must keep the same index scheme. InitValue(1) picks Chinese when it is 0 and
' English otherwise, and InitValue(0) selects the HAT560NBC variant of two defaults.
Imports SmartGen.Common
Module Initial_Value
    ''' <summary>
    ''' Builds the 64-slot status name table as four groups of 16 positions; group n starts at index
    ''' 16 * n. Only indices 0 to 54 are assigned, so 55 to 63 remain Nothing and any code reading
    ''' those positions must allow for it. Entries named 保留 are placeholders that keep the later
    ''' names at their positions.
    ''' </summary>
    Public Sub AlarmName()
        Dim count As Integer = 0
        Dim i As Integer = 0
        Dim useValue As String = ""
        ' Upper bound 63 gives 64 slots, and ReDim without Preserve discards any earlier contents.
        ReDim GetActionName(63)

        GetActionName(0) = "1#开关状态"
        GetActionName(1) = "1#电压正常"
        GetActionName(2) = "2#开关状态"
        GetActionName(3) = "2#电压正常"
        GetActionName(4) = "自动/手动"
        GetActionName(5) = "一路切换优先"
        GetActionName(6) = "二路切换优先"
        GetActionName(7) = "发电机开机输出状态"
        GetActionName(8) = "严重故障"
        GetActionName(9) = "1#开关报警"
        GetActionName(10) = "两路同时合闸故障"
        GetActionName(11) = "1#合闸失败"
        GetActionName(12) = "2#合闸失败"
        GetActionName(13) = "1#分闸失败"
        GetActionName(14) = "2#分闸失败"
        GetActionName(15) = "开关转换失败"

        ' count = 16 makes count + 0 through count + 15 address positions 16 to 31.
        count = 16
        GetActionName(count + 0) = "一般警告"
        GetActionName(count + 1) = "1#电压过高"
        GetActionName(count + 2) = "1#电压过低"
        GetActionName(count + 3) = "1#缺相"
        GetActionName(count + 4) = "2#电压过高"
        GetActionName(count + 5) = "二#电压过低"
        GetActionName(count + 6) = "2#缺相"
        GetActionName(count + 7) = "保留"
        GetActionName(count + 8) = "1#过频"
        GetActionName(count + 9) = "1#欠频"
        GetActionName(count + 10) = "2#过频"
        GetActionName(count + 11) = "2#欠频"
        GetActionName(count + 12) = "公共报警"
        GetActionName(count + 13) = "延时报警输出"
        GetActionName(count + 14) = "可编程输入口1状态"
        GetActionName(count + 15) = "一路电压异常"

        ' count becomes 32, so this group fills positions 32 to 47.
        count = count + 16
        GetActionName(count + 0) = "二路电压异常"
        GetActionName(count + 1) = "1#发电机开机"
        GetActionName(count + 2) = "2#发电机开机"
        GetActionName(count + 3) = "一路逆相序"
        GetActionName(count + 4) = "二路逆相序"
        GetActionName(count + 5) = "可编程输出1状态"
        GetActionName(count + 6) = "可编程输出2状态"
        GetActionName(count + 7) = "保留"
        GetActionName(count + 8) = "保留"
        GetActionName(count + 9) = "可编程输入口2状态"
        GetActionName(count + 10) = "可编程输入口3状态"
        GetActionName(count + 11) = "可编程输入口4状态"
        GetActionName(count + 12) = "可编程输出口3状态"
        GetActionName(count + 13) = "可编程输出口4状态"
        GetActionName(count + 14) = "可编程输出口5状态"
        GetActionName(count + 15) = "远程开机输入"

        ' count is now 48, so the last group fills 48 to 54 only.
        count = count + 16
        GetActionName(count + 0) = "保留"
        GetActionName(count + 1) = "保留"
        GetActionName(count + 2) = "强制分断"
        GetActionName(count + 3) = "保留"
        GetActionName(count + 4) = "保留"
        GetActionName(count + 5) = "一路机组故障"
        GetActionName(count + 6) = "二路机组故障"
    End Sub

    ''' <summary>
    ''' Labels the HAT560 layout: the array has HAT560_PY2 = 59 slots, indices 0 to 50 form the
    ''' first segment (HAT560_PY1 entries) and 51 to 58 the second, matching the defaults written by
    ''' IndataConfig_Init. Both language branches assign every index, so no slot is left Nothing.
    ''' </summary>
    Public Sub Fun_Name_init()
        Dim count As Integer = 0
        ReDim GetName(HAT560_PY2 - 1)
        Dim i As Integer = 0
        Dim m As Integer
        Dim valueUse As String = ""
        m = 0

        ' Any value other than 0 in InitValue(1) selects the English labels.
        If InitValue(1) = 0 Then
            GetName(0) = "一路电压正常延时时间(秒)"
            GetName(1) = "一路电压异常延时时间(秒)"
            GetName(2) = "二路电压正常延时时间(秒)"
            GetName(3) = "二路电压异常延时时间(秒)"
            GetName(4) = "合闸延时(秒)"
            GetName(5) = "分闸延时(秒)"
            GetName(6) = "开关转换间隔(秒)"
            GetName(7) = "过转换延时(秒)"
            GetName(8) = "再扣合闸延时(秒)"
            GetName(9) = "再扣分闸延时(秒)"
            GetName(10) = "油机开机延时时间(秒)"
            GetName(11) = "油机停止延时时间(秒)"
            GetName(12) = "循环运行时间(分)"
            GetName(13) = "循环停机时间(分)"
            GetName(14) = "发电机故障鉴别时间(秒)"
            GetName(15) = "额定电压"
            GetName(16) = "电压过高阈值(%)"
            GetName(17) = "电压过高返回值(%)"
            GetName(18) = "电压过低阈值(%)"
            GetName(19) = "电压过低返回值(%)"
            GetName(20) = "过频阈值(%)"
            GetName(21) = "过频返回值(%)"
            GetName(22) = "欠频阈值(%)"
            GetName(23) = "欠频返回值(%)"
            GetName(24) = "合分闸时间单位"
            GetName(25) = "保留3"
            GetName(26) = "保留4"
            GetName(27) = "保留5"
            GetName(28) = "模块地址"
            GetName(29) = "口令设置"
            GetName(30) = "系统类型设置"
            GetName(31) = "分断位设置"
            GetName(32) = "接线输入设置"
            GetName(33) = "切换优先级设置"
            GetName(34) = "输出口1设置"
            GetName(35) = "输出口2设置"
            GetName(36) = "输出口3设置"
            GetName(37) = "输出口4设置"
            GetName(38) = "输出口5设置"
            GetName(39) = "可编程输入口1设置"
            GetName(40) = "可编程输入口2设置"
            GetName(41) = "可编程输入口3设置"
            GetName(42) = "可编程输入口4设置"
            GetName(43) = "保留6"
            GetName(44) = "保留7"
            GetName(45) = "保留8"
            GetName(46) = "保留9"
            GetName(47) = "保留10"
            GetName(48) = "保留11"
            GetName(49) = "保留12"
            GetName(50) = "保留13"

            ' The second segment starts at 51 = HAT560_PY1, so count + 7 is 58, the last slot.
            count = 51
            GetName(count + 0) = "语言设置"
            GetName(count + 1) = "功能设置"
            GetName(count + 2) = "手动自动模式设置"

            GetName(count + 3) = "保留14" '增加
            GetName(count + 4) = "电压互感器使能"
            GetName(count + 5) = "电压互感器初级电压"
            GetName(count + 6) = "电压互感器次级电压"
            GetName(count + 7) = "开关供电"
        Else
            GetName(0) = "1# Volts Normal Delay(s)"
            GetName(1) = "1# Volts Abnormal Delay(s)"
            GetName(2) = "2# Volts Normal Delay(s)"
            GetName(3) = "2# Volts Abnormal Delay(s)"
            GetName(4) = "Close Delay(s)"
            GetName(5) = "Open Delay(s)"
            GetName(6) = "Transfer Interval(s)"
            GetName(7) = "Transfer Delay Expired(s)"
            GetName(8) = "Again Close Delay(s)"
            GetName(9) = "Again Open Delay(s)"
            GetName(10) = "Gen Start Delay(s)"
            GetName(11) = "Gen Stop Delay(s)"
            GetName(12) = "Cycle Running Time(min)"
            GetName(13) = "Cycle Stop Time(min)"
            GetName(14) = "Gen Alarm Delay(s)"
            GetName(15) = "Rated Voltage"
            GetName(16) = "Voltage High Set Value(%)"
            GetName(17) = "Voltage High Return Value(%)"
            GetName(18) = "Voltage Low Set Value(%)"
            GetName(19) = "Voltage Low Return(%)"
            GetName(20) = "Frequency High Set Value(%)"
            GetName(21) = "Frequency High Return Value(%)"
            GetName(22) = "Frequency Low Set Value(%)"
            GetName(23) = "Frequency Low Return(%)"
            GetName(24) = "Open/Close Time Unit"
            GetName(25) = "Reserved3"
            GetName(26) = "Reserved4"
            GetName(27) = "Reserved5"
            GetName(28) = "Module Address"
            GetName(29) = "Password"
            GetName(30) = "System Type"
            GetName(31) = "Neutral Position"
            GetName(32) = "AC System"
            GetName(33) = "Priority"
            GetName(34) = "Output 1"
            GetName(35) = "Output 2"
            GetName(36) = "Output 3"
            GetName(37) = "Output 4"
            GetName(38) = "Output 5"
            GetName(39) = "Input 1"
            GetName(40) = "Input 2"
            GetName(41) = "Input 3"
            GetName(42) = "Input 4"
            GetName(43) = "Reserved6"
            GetName(44) = "Reserved7"
            GetName(45) = "Reserved8"
            GetName(46) = "Reserved9"
            GetName(47) = "Reserved10"
            GetName(48) = "Reserved11"
            GetName(49) = "Reserved12"
            GetName(50) = "Reserved13"

            count = 51
            GetName(count + 0) = "Language"
            GetName(count + 1) = "Function"
            GetName(count + 2) = "Manual/Auto"
            GetName(count + 0) = "Language"
            GetName(count + 1) = "Function"
            GetName(count + 2) = "Manual/Auto"
            GetName(count + 3) = "Reserved14" '增加
            GetName(count + 4) = "PT_Enable"
            GetName(count + 5) = "Primary"
            GetName(count + 6) = "Secondary"
            GetName(count + 7) = "ATS Power"
        End If
    End Sub

    ''' <summary>
    ''' Writes the HAT560 defaults into a fresh 59-slot InitConfig, each value pairing with the
    ''' label at the same index from Fun_Name_init. Only indices 31 and 43 depend on the model
    ''' chosen in InitValue(0); every other value is fixed.
    ''' </summary>
    Public Sub IndataConfig_Init()
        Dim Count As Integer = 0
        ReDim InitConfig(HAT560_PY2 - 1)

        ' Indices 0 to 50 are the first segment.
        InitConfig(0) = 10
        InitConfig(1) = 5
        InitConfig(2) = 10
        InitConfig(3) = 5
        InitConfig(4) = 5
        InitConfig(5) = 5
        InitConfig(6) = 1
        InitConfig(7) = 0
        InitConfig(8) = 10
        InitConfig(9) = 10
        InitConfig(10) = 1
        InitConfig(11) = 5
        InitConfig(12) = 720
        InitConfig(13) = 720
        InitConfig(14) = 60
        InitConfig(15) = 230
        InitConfig(16) = 120
        InitConfig(17) = 115
        InitConfig(18) = 80
        InitConfig(19) = 85
        InitConfig(20) = 550
        InitConfig(21) = 520
        InitConfig(22) = 450
        InitConfig(23) = 480
        InitConfig(24) = 0     '采用系统中固定的方式
        InitConfig(25) = 500
        InitConfig(26) = 120
        InitConfig(27) = 1296
        InitConfig(28) = 1
        InitConfig(29) = 318
        InitConfig(30) = 0
        ' For the HAT560NBC model index 31 defaults to 2; any other model gets 1.
        If InitValue(0) = "HAT560NBC" Then
            '如果此时选择的类型是NBC框路器，那么NBC选择常闭
            InitConfig(31) = 2
        Else
            InitConfig(31) = 1
        End If

        InitConfig(32) = 0
        InitConfig(33) = 0
        InitConfig(34) = 15
        InitConfig(35) = 12
        InitConfig(36) = 24
        InitConfig(37) = 27
        InitConfig(38) = 17
        InitConfig(39) = 1
        InitConfig(40) = 0
        InitConfig(41) = 0
        InitConfig(42) = 0

        ' The same model check sets index 43 to 0 for HAT560NBC and to &H8000 otherwise, whereas
        ' 44 to 50 are &H8000 for every model.
        If InitValue(0) = "HAT560NBC" Then
            '如果此时选择的类型是NBC框路器，那么NBC选择常闭
            InitConfig(43) = 0
        Else
            InitConfig(43) = &H8000
        End If
        InitConfig(44) = &H8000
        InitConfig(45) = &H8000
        InitConfig(46) = &H8000
        InitConfig(47) = &H8000
        InitConfig(48) = &H8000
        InitConfig(49) = &H8000
        InitConfig(50) = &H8000

        ' Count = 51 starts the second segment, so Count + 7 = 58 fills the last of the 59 slots.
        Count = 51

        InitConfig(Count + 0) = 0
        ' 65535 is the largest UInt16 value, with all 16 bits set.
        InitConfig(Count + 1) = 65535
        InitConfig(Count + 2) = 0
        InitConfig(Count + 3) = 0
        InitConfig(Count + 4) = 0
        InitConfig(Count + 5) = 100
        InitConfig(Count + 6) = 100
        InitConfig(Count + 7) = 1
    End Sub

    ''' <summary>
    ''' Writes the 520 defaults into a fresh InitConfig of Config_Count = 43 slots using the block
    ''' offsets from Define: timers at 0 to 11, system at PY_System + 0 to 22 = 12 to 34, outputs at
    ''' 35 and 36, module settings at 37 to 42. No input entries are written because PY_Input equals
    ''' PY_Output.
    ''' </summary>
    Public Sub IndataConfig_Init520()
        ReDim InitConfig(Config_Count - 1)

        ' The timer block is written by literal index rather than through PY_Timers, which matches
        ' only while PY_Timers stays 0.
        InitConfig(0) = 5
        InitConfig(1) = 5
        InitConfig(2) = 1
        InitConfig(3) = 90
        InitConfig(4) = 5
        InitConfig(5) = 5
        InitConfig(6) = 0
        InitConfig(7) = 1
        InitConfig(8) = 1
        InitConfig(9) = 10
        InitConfig(10) = 1
        InitConfig(11) = 5

        InitConfig(PY_System + 0) = 0
        InitConfig(PY_System + 1) = 230
        InitConfig(PY_System + 2) = 500
        InitConfig(PY_System + 3) = 1
        InitConfig(PY_System + 4) = 115
        InitConfig(PY_System + 5) = 113
        InitConfig(PY_System + 6) = 3
        InitConfig(PY_System + 7) = 1
        InitConfig(PY_System + 8) = 75
        InitConfig(PY_System + 9) = 77
        InitConfig(PY_System + 10) = 3
        InitConfig(PY_System + 11) = 0
        InitConfig(PY_System + 12) = 110
        InitConfig(PY_System + 13) = 104
        InitConfig(PY_System + 14) = 3
        InitConfig(PY_System + 15) = 0
        InitConfig(PY_System + 16) = 90
        InitConfig(PY_System + 17) = 96
        InitConfig(PY_System + 18) = 3
        InitConfig(PY_System + 19) = 1
        InitConfig(PY_System + 20) = 0
        InitConfig(PY_System + 21) = 1
        InitConfig(PY_System + 22) = 1

        ' PY_Output is 35, so these land in 35 and 36, right after the last system entry at 34.
        InitConfig(PY_Output + 0) = 20
        InitConfig(PY_Output + 1) = 23

        ' PY_Module + 5 = 42 = Config_Count - 1, the final slot; adding entries to any block means
        ' changing the offsets in Define so the later blocks and Config_Count move with it.
        InitConfig(PY_Module + 0) = 0
        InitConfig(PY_Module + 1) = 1
        InitConfig(PY_Module + 2) = 0
        InitConfig(PY_Module + 3) = 0
        InitConfig(PY_Module + 4) = 0
        InitConfig(PY_Module + 5) = 0

    End Sub

    ''' <summary>
    ''' Labels the 520 layout with the same indices as IndataConfig_Init520. PY_System + 21 and + 22
    ''' (indices 33 and 34) are assigned in neither branch and stay Nothing, and PY_Module + 4
    ''' (index 41) is an empty string in both.
    ''' </summary>
    Public Sub Fun_Name_init520()
        Dim count As Integer = 0
        ReDim GetName(Config_Count - 1)
        Dim i As Integer = 0
        Dim m As Integer
        Dim valueUse As String = ""
        m = 0

        If InitValue(1) = 0 Then
            ' Timer labels 0 to 11 use literal indices, which line up with the PY_ blocks only
            ' while PY_Timers is 0.
            GetName(0) = "一路电压异常延时时间(秒)"
            GetName(1) = "二路电压异常延时时间(秒)"
            GetName(2) = "发电机组开机延时(秒)"
            GetName(3) = "发电机组停机延时(秒)"
            GetName(4) = "合闸延时(秒)"
            GetName(5) = "分闸延时"
            GetName(6) = "过转换延时(秒)"
            GetName(7) = "开关转换间隔"
            GetName(8) = "自投自复"
            GetName(9) = "保留"
            GetName(10) = "保留"
            GetName(11) = "保留"

            ' PY_System is 12, so these Chinese labels occupy indices 12 to 32.
            GetName(PY_System + 0) = "供电系统"
            GetName(PY_System + 1) = "额定电压"
            GetName(PY_System + 2) = "额定频率"
            GetName(PY_System + 3) = "过压使能"
            GetName(PY_System + 4) = "电压过高阈值(%)"
            GetName(PY_System + 5) = "电压过高返回值(%)"
            GetName(PY_System + 6) = "过压延时值(s)"
            GetName(PY_System + 7) = "保留7"
            GetName(PY_System + 8) = "电压过低阈值(%)"
            GetName(PY_System + 9) = "电压过低返回值(%)"
            GetName(PY_System + 10) = "欠压延时值(s)"
            GetName(PY_System + 11) = "过频使能"
            GetName(PY_System + 12) = "过频阈值(%)"
            GetName(PY_System + 13) = "过频返回值(%)"
            GetName(PY_System + 14) = "过频延时值(s)"
            GetName(PY_System + 15) = "欠频使能"
            GetName(PY_System + 16) = "欠频阈值(%)"
            GetName(PY_System + 17) = "欠频返回值(%)"
            GetName(PY_System + 18) = "欠频延时值(s)"
            GetName(PY_System + 19) = "缺相监测使能"
            GetName(PY_System + 20) = "逆相序监测使能"

            GetName(PY_Output + 0) = "输出口1设置"
            GetName(PY_Output + 1) = "输出口2设置"

            GetName(PY_Module + 0) = "切换优先级设置"
            GetName(PY_Module + 1) = "模块地址"
            GetName(PY_Module + 2) = "自动_手动"
            GetName(PY_Module + 3) = "分断位设置"
            GetName(PY_Module + 4) = ""
            GetName(PY_Module + 5) = "上电等待鉴别完成使能"


        Else
            GetName(0) = "1# Volts Abnormal Delay(s)"
            GetName(1) = "2# Volts Abnormal Delay(s)"
            GetName(2) = "Gen Start Delay(s)"
            GetName(3) = "Gen stop Delay(s)"
            GetName(4) = "Close Delay(s)"
            GetName(5) = "Open Delay"
            GetName(6) = "Transfer Delay Expired(s)"
            GetName(7) = "Transfer Interval"
            GetName(8) = "Auto Trans/Restore"
            GetName(9) = "Reserved"
            GetName(10) = "Reserved"
            GetName(11) = "Reserved"

            GetName(PY_System + 0) = "AC System"
            GetName(PY_System + 1) = "Rated Voltage"
            GetName(PY_System + 2) = "Rated Frequency"
            GetName(PY_System + 3) = "Over Voltage Enable"
            ' The English threshold labels repeat across the over-voltage, under-voltage,
            ' over-frequency and under-frequency groups, so the groups differ only by position,
            ' for example index 16 versus 20.
            GetName(PY_System + 4) = "Set Value(%)"
            GetName(PY_System + 5) = "Return(%)"
            GetName(PY_System + 6) = "Delay(s)"
            ' The English branch skips PY_System + 7, so index 19 stays Nothing here while the
            ' Chinese branch labels it.
            GetName(PY_System + 8) = "Set Value(%)"
            GetName(PY_System + 9) = "Return(%)"
            GetName(PY_System + 10) = "Delay(s)"
            GetName(PY_System + 11) = "Over Frequency Enable"
            GetName(PY_System + 12) = "Set Value(%)"
            GetName(PY_System + 13) = "Return(%)"
            GetName(PY_System + 14) = "Delay(s)"
            GetName(PY_System + 15) = "Under Frequency Enable"
            GetName(PY_System + 16) = "Set Value(%)"
            GetName(PY_System + 17) = "Return(%)"
            GetName(PY_System + 18) = "Delay(s)"
            GetName(PY_System + 19) = "Loss of Phase"
            GetName(PY_System + 20) = "Phase Sequence Wrong"

            GetName(PY_Output + 0) = "Output 1"
            GetName(PY_Output + 1) = "Output 2"

            GetName(PY_Module + 0) = "Priority"
            GetName(PY_Module + 1) = "Module Address"
            GetName(PY_Module + 2) = "Auto/Hand"
            GetName(PY_Module + 3) = "Neutral Position"
            GetName(PY_Module + 4) = ""
            GetName(PY_Module + 5) = "PowerOnWaitDelay"
        End If

    End Sub

End Module
