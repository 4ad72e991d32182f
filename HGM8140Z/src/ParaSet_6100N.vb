''' <summary>
''' 三语文本：提示信息与下拉框、事件列表（下标 = 存储值）。提示信息与 ParaSet_530P 中同名的文本相同。
''' </summary>
Module ParaSet_6100N

    ''' <summary>
    ''' In every option table the position is the stored value, here 0 for detect and 1 for not
    ''' detect. The _C, _TW and _E tables of one option must keep the same length and order so that
    ''' a value means the same thing in each language.
    ''' </summary>
    Public GensOption_C() As String = New String() {"检测发电", "不检测发电"}
    Public GensOption_TW() As String = New String() {"檢測發電", "不檢測發電"}
    Public GensOption_E() As String = New String() {"Detect Gen", "Not Detect Gen"}

    ''' <summary>过压/欠压/过频/欠频停机的动作（报警位：报警停机、跳闸停机、跳闸不停机）</summary>
    Public Action1_C() As String = New String() {"停机", "跳闸停机", "跳闸不停机"}
    ''' <summary>
    ''' Same order as Action1_C: 0 is shutdown, 1 is trip and stop, 2 is trip without stop.
    ''' </summary>
    Public Action1_TW() As String = New String() {"停機", "跳閘停機", "跳閘不停機"}
    Public Action1_E() As String = New String() {"Shutdown", "Trip and Stop", "Trip not Stop"}

    ''' <summary>自定义输出的条件内容</summary>
    Public Output_10_C() As String = New String() {"00 未使用", "01 公共报警", "02 公共警告报警", "03 公共停机报警", "04 公共跳闸停机", "05 公共跳闸不停机", "06 发电带负载", "07 自动模式", "08 手动模式", "09 停机模式", "10 紧急停机输入", "11 可编程输入口1", "12 可编程输入口2", "13 可编程输入口3", "14 可编程输入口4", "15 可编程输入口5", "16 可编程输入口6", "17 起动继电器输出", "18 燃油继电器输出"}
    ''' <summary>
    ''' Each text starts with its own position as two digits, so "11" sits at index 11, and an added
    ''' entry must keep that prefix equal to its position. There are 19 entries, 0 to 18. Input k is
    ''' value 10 + k; for example, input 6 is 16.
    ''' </summary>
    Public Output_10_TW() As String = New String() {"00 未使用", "01 公共報警", "02 公共警告報警", "03 公共停機報警", "04 公共跳閘停機", "05 公共跳閘不停機", "06 發電帶負載", "07 自動模式", "08 手動模式", "09 停機模式", "10 緊急停機輸入", "11 可編程輸入口1", "12 可編程輸入口2", "13 可編程輸入口3", "14 可編程輸入口4", "15 可編程輸入口5", "16 可編程輸入口6", "17 起動繼電器輸出", "18 燃油繼電器輸出"}
    Public Output_10_E() As String = New String() {"00 Not Used", "01 Common Alarm", "02 Common Warn Alarm", "03 Common Shutdown Alarm", "04 Common Trip and Stop", "05 Common Trip not Stop", "06 Gen On Load", "07 Auto Mode", "08 Manual Mode", "09 Stop Mode", "10 Emergency Stop Input", "11 Input 1", "12 Input 2", "13 Input 3", "14 Input 4", "15 Input 5", "16 Input 6", "17 Crank Relay", "18 Fuel Relay"}

    ''' <summary>
    ''' 0 means the input acts when closed, 1 means it acts when open.
    ''' </summary>
    Public Av_C() As String = New String() {"闭合有效", "断开有效"}
    Public Av_TW() As String = New String() {"閉合有效", "斷開有效"}
    Public Av_E() As String = New String() {"Close to Activate", "Open to Activate"}

    ''' <summary>下标 1（备机）时不用服务器IP</summary>
    Public Master_Obey_C() As String = New String() {"主机", "备机"}
    Public Master_Obey_TW() As String = New String() {"主機", "備機"}
    Public Master_Obey_E() As String = New String() {"Master", "Slave"}

    ''' <summary>
    ''' This option has only one table, and both names are the same in every language.
    ''' </summary>
    Public Com_Select_C() As String = New String() {"RS485", "ETHERNET"}

    ''' <summary>
    ''' 温度传感器曲线：0/11/12 无曲线，1 自定义电阻曲线，2-8 内置曲线（Edit_TemIn_Curve），9 4-20mA，10 0-5V
    ''' </summary>
    Public Temperature_C() As String = New String() {"0 不使用", "1 自定义电阻曲线", "2 内置曲线1", "3 内置曲线2", "4 内置曲线3", "5 内置曲线4", "6 内置曲线5", "7 内置曲线6", "8 内置曲线7", "9 自定义4-20mA曲线", "10 自定义0-5V曲线", "11 保留", "12 保留"}
    ''' <summary>
    ''' The 13 entries, each prefixed with its position, fill indices 0 to 12, the same range as the
    ''' second index of Edit_TemIn_Curve. Values 2 to 8 are built-in curves 1 to 7.
    ''' Initial_CurvePoint computes value n from R25(n - 2); for example, value 2 uses 200 Ω at
    ''' 25°C.
    ''' </summary>
    Public Temperature_TW() As String = New String() {"0 不使用", "1 自定義電阻曲線", "2 內置曲線1", "3 內置曲線2", "4 內置曲線3", "5 內置曲線4", "6 內置曲線5", "7 內置曲線6", "8 內置曲線7", "9 自定義4-20mA曲線", "10 自定義0-5V曲線", "11 保留", "12 保留"}
    Public Temperature_E() As String = New String() {"0 Not Used", "1 Custom Res Curve", "2 Curve 1", "3 Curve 2", "4 Curve 3", "5 Curve 4", "6 Curve 5", "7 Curve 6", "8 Curve 7", "9 Custom 4-20mA Curve", "10 Custom 0-5V Curve", "11 Reserved", "12 Reserved"}

    ''' <summary>传感器开路动作（报警位：开路警告、开路停机）</summary>
    Public Sensor_Action_C() As String = New String() {"无动作", "警告", "停机"}
    ''' <summary>
    ''' 0 is no action, 1 is warn, 2 is shutdown, in the same order in all three tables.
    ''' </summary>
    Public Sensor_Action_TW() As String = New String() {"無動作", "警告", "停機"}
    Public Sensor_Action_E() As String = New String() {"None", "Warn", "Shutdown"}

    ''' <summary>
    ''' Array assignment shares the Action1 arrays instead of copying them, so changing an element
    ''' through either name changes both.
    ''' </summary>
    Public HighTempSD_Action_C() As String = Action1_C
    Public HighTempSD_Action_TW() As String = Action1_TW
    Public HighTempSD_Action_E() As String = Action1_E

    ''' <summary>开停机事件，下标 = 事件代码</summary>
    Public StartEvent_C() As String = New String() {"开机", "停机", "试机", "自动模式", "手动模式"}
    ''' <summary>
    ''' The event code is the position, so code 2 is the test run.
    ''' </summary>
    Public StartEvent_TW() As String = New String() {"開機", "停機", "試機", "自動模式", "手動模式"}
    Public StartEvent_E() As String = New String() {"Start", "Stop", "Test", "Auto Mode", "Manual Mode"}

    ''' <summary>停机报警事件，下标 = 事件代码 - 1（报警位 JianKong2、JianKong3 的停机报警顺序）</summary>
    Public EventShutDown_C() As String = New String() {"紧急停机", "超速报警停机", "欠速报警停机", "速度信号丢失停机", "过频报警停机", "欠频报警停机", "过压报警停机", "欠压报警停机", "发电过流停机", "起动失败", "水温高报警停机", "油压低报警停机", "频率丢失报警", "输入口停机报警", "燃油位低停机报警", "冷却液低停机报警", "温度传感器开路停机", "油压传感器开路停机", "维护时间到停机报警", "过功率停机报警", "ECU停机报警", "ECU通信失败报警", "逆功率停机报警"}
    ''' <summary>
    ''' Code = index + 1, so code 10 is index 9, fail to start. The 23 entries cover codes 1 to 23.
    ''' </summary>
    Public EventShutDown_TW() As String = New String() {"緊急停機", "超速報警停機", "欠速報警停機", "速度信號丟失停機", "過頻報警停機", "欠頻報警停機", "過壓報警停機", "欠壓報警停機", "發電過流停機", "起動失敗", "水溫高報警停機", "油壓低報警停機", "頻率丟失報警", "輸入口停機報警", "燃油位低停機報警", "冷卻液低停機報警", "溫度傳感器開路停機", "油壓傳感器開路停機", "維護時間到停機報警", "過功率停機報警", "ECU停機報警", "ECU通信失敗報警", "逆功率停機報警"}
    ''' <summary>
    ''' The English texts keep the same 23 positions, so a code indexes all three tables the same
    ''' way.
    ''' </summary>
    Public EventShutDown_E() As String = New String() {"Emergency Stop", "Over Speed Shutdown", "Under Speed Shutdown", "Loss of Speed Signal", "Over Freq Shutdown", "Under Freq Shutdown", "Over Volt Shutdown", "Under Volt Shutdown", "Over Current Shutdown", "Fail to Start", "High Temp Shutdown", "Low OP Shutdown", "Loss of Frequency", "Input Shutdown", "Low Fuel Level Shutdown", "Low Coolant Shutdown", "Temp Sensor Open", "OP Sensor Open", "Maintenance Due Shutdown", "Over Power Shutdown", "ECU Shutdown", "ECU Comm Failure", "Reverse Power Shutdown"}

    ''' <summary>跳闸停机事件，下标 = 事件代码 - &amp;H81（报警位 JianKong19、JianKong20 的顺序）</summary>
    Public EventTripandShutDown_C() As String = New String() {"过流跳闸停机", "维护时间到跳闸停机", "逆功率跳闸停机", "过功率跳闸停机", "输入口1跳闸停机", "输入口2跳闸停机", "输入口3跳闸停机", "输入口4跳闸停机", "输入口5跳闸停机", "输入口6跳闸停机", "过压跳闸停机", "欠压跳闸停机", "过频跳闸停机", "欠频跳闸停机"}
    ''' <summary>
    ''' Code &amp;H81 is index 0, over-current trip, and the 14 entries cover &amp;H81 to &amp;H8E.
    ''' Input k trips at code &amp;H84 + k, so input 6 is &amp;H8A.
    ''' </summary>
    Public EventTripandShutDown_TW() As String = New String() {"過流跳閘停機", "維護時間到跳閘停機", "逆功率跳閘停機", "過功率跳閘停機", "輸入口1跳閘停機", "輸入口2跳閘停機", "輸入口3跳閘停機", "輸入口4跳閘停機", "輸入口5跳閘停機", "輸入口6跳閘停機", "過壓跳閘停機", "欠壓跳閘停機", "過頻跳閘停機", "欠頻跳閘停機"}
    Public EventTripandShutDown_E() As String = New String() {"Over Current Trip", "Maintenance Due Trip", "Reverse Power Trip", "Over Power Trip", "Input 1 Trip", "Input 2 Trip", "Input 3 Trip", "Input 4 Trip", "Input 5 Trip", "Input 6 Trip", "Over Volt Trip", "Under Volt Trip", "Over Freq Trip", "Under Freq Trip"}

    ''' <summary>数据分析的显示项，顺序同 _MoreEventRecord</summary>
    Public Display_Item_C() As String = New String() {"发电UA", "发电UB", "发电UC", "发电UAB", "发电UBC", "发电UCA", "发电频率", "A相电流", "B相电流", "C相电流", "水温", "油压", "液位", "转速", "电池电压", "有功功率"}
    ''' <summary>
    ''' The same 16 positions, 0 to 15, are kept in all three tables.
    ''' </summary>
    Public Display_Item_TW() As String = New String() {"發電UA", "發電UB", "發電UC", "發電UAB", "發電UBC", "發電UCA", "發電頻率", "A相電流", "B相電流", "C相電流", "水溫", "油壓", "液位", "轉速", "電池電壓", "有功功率"}
    Public Display_Item_E() As String = New String() {"Gen UA", "Gen UB", "Gen UC", "Gen UAB", "Gen UBC", "Gen UCA", "Gen Freq", "Current A", "Current B", "Current C", "Temperature", "Oil Pressure", "Fuel Level", "Speed", "Battery Volt", "Active Power"}

    ''' <summary>配置页（Frm_ItemPages）的选项表，同 ParaSet_530P 中的同名表</summary>
    Public SDModule_C() As String = New String() {"保持", "手动模式", "自动模式"}
    ''' <summary>
    ''' 0 keeps the previous mode, 1 is manual, 2 is auto.
    ''' </summary>
    Public SDModule_TW() As String = New String() {"保持", "手動模式", "自動模式"}
    Public SDModule_E() As String = New String() {"Previous Mode", "Manual Mode", "Auto Mode"}
    Public Language_C() As String = New String() {"中文", "英文"}
    ''' <summary>
    ''' The Traditional table reuses the Simplified text because both languages write these names
    ''' the same way.
    ''' </summary>
    Public Language_TW() As String = New String() {"中文", "英文"}
    Public Language_E() As String = New String() {"Chinese", "English"}
    ''' <summary>
    ''' Position 3 is three-phase three-wire and comes after the single-phase entry, so the order
    ''' does not follow the phase count.
    ''' </summary>
    Public ACSystem_C() As String = New String() {"三相四线(3P4W)", "二相三线(2P3W)", "单相二线(1P2W)", "三相三线(3P3W)"}
    Public ACSystem_TW() As String = New String() {"三相四綫(3P4W)", "二相三綫(2P3W)", "單相二綫(1P2W)", "三相三綫(3P3W)"}
    Public ACSystem_E() As String = New String() {"3 Phase,4 Wire(3P4W)", "2 Phase,3 Wire(2P3W)", "Single Phase,2 Wire(1P2W)", "3 Phase,3 Wire(3P3W)"}
    ''' <summary>
    ''' 0 is definite time, 1 is inverse time.
    ''' </summary>
    Public DelayType_C() As String = New String() {"定时限延时", "反时限延时"}
    Public DelayType_TW() As String = New String() {"定時限延時", "反時限延時"}
    Public DelayType_E() As String = New String() {"Definite Time", "InverseDefinite"}
    Public Action_OverCurrent_C() As String = New String() {"警告", "跳闸"}
    Public Action_OverCurrent_TW() As String = New String() {"警告", "跳閘"}
    Public Action_OverCurrent_E() As String = New String() {"Warn", "Trip"}
    ''' <summary>
    ''' 0 is normally open, 1 is normally closed.
    ''' </summary>
    Public OutputAv_C() As String = New String() {"常开输出", "常闭输出"}
    Public OutputAv_TW() As String = New String() {"常開輸出", "常閉輸出"}
    Public OutputAv_E() As String = New String() {"Output(NO)", "Output(NC)"}
    Public DaiZai_C() As String = New String() {"不带载", "带载"}
    Public DaiZai_TW() As String = New String() {"不帶載", "帶載"}
    Public DaiZai_E() As String = New String() {"Off Load", "On Load"}
    ''' <summary>
    ''' 0 is monthly, 1 is weekly, 2 is daily.
    ''' </summary>
    Public Cycle_C() As String = New String() {"每月", "每周", "每天"}
    Public Cycle_TW() As String = New String() {"每月", "每周", "每天"}
    Public Cycle_E() As String = New String() {"Monthly", "Weekly", "Daily"}
    ''' <summary>
    ''' Index 0 is Sunday, the same numbering as DayOfWeek.
    ''' </summary>
    Public Week_C() As String = New String() {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
    Public Week_TW() As String = New String() {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
    Public Week_E() As String = New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
    ''' <summary>
    ''' 0 is unused, 1 is warn, 2 is shutdown, the same order as Sensor_Action.
    ''' </summary>
    Public Maintenance_Action_C() As String = New String() {"无效", "警告", "停机"}
    Public Maintenance_Action_TW() As String = New String() {"無效", "警告", "停機"}
    Public Maintenance_Action_E() As String = New String() {"Not used", "Warn", "Shutdown"}
    ''' <summary>
    ''' 0 is running time, 1 is date.
    ''' </summary>
    Public TimeType_C() As String = New String() {"运行时间", "日期"}
    Public TimeType_TW() As String = New String() {"運行時間", "日期"}
    Public TimeType_E() As String = New String() {"Running Time", "Date"}
    ''' <summary>
    ''' 0 is the OEM theme, 1 is the end-user theme.
    ''' </summary>
    Public Theme_C() As String = New String() {"OEM工厂主题", "终端用户主题"}
    Public Theme_TW() As String = New String() {"OEM工廠主題", "終端用戶主題"}
    Public Theme_E() As String = New String() {"OEM Theme", "User Theme"}

    ''' <summary>
    ''' Indexed by the info_Text enum below. Its 13 members take the values 0 to 12, so each of
    ''' these tables must hold 13 texts in the enum's order.
    ''' </summary>
    Public info_Text_C() As String = New String() {"读取数据失败!", "写入数据失败!", "提示", "读取配置完成!", "模块配置写入完成!", "字符不存在,请选用其它字符!", "清除历史记录失败", "清除历史记录成功", "读历史记录成功", "读历史记录失败", "开停机事件", "停机报警", "跳闸停机报警"}
    ''' <summary>
    ''' Same 13 positions as info_Text_C.
    ''' </summary>
    Public info_Text_TW() As String = New String() {"讀取數據失敗!", "寫入數據失敗!", "提示", "讀取配置完成!", "模塊配置寫入完成!", "字符不存在,請選用其它字符!", "清除歷史記錄失敗", "清除歷史記錄成功", "讀歷史記錄成功", "讀歷史記錄失敗", "開停機事件", "停機報警", "跳閘停機報警"}
    ''' <summary>
    ''' The last three texts name the three event lists above: start/stop, shutdown, and trip and
    ''' stop.
    ''' </summary>
    Public info_Text_E() As String = New String() {"Read data failure!", "The download data failure!", "Info", "The data reads to complete!", "The data writes in to complete!", "Character does not exist, please choose other characters!", "Clear eventLog failure!", "Clear eventLog complete!", "Read event log complete!", "Read event log failure!", "Start Stop", "Shutdown", "Trip and Stop"}

    ''' <summary>成员按声明顺序取 0 起的值，对应 info_Text_ 表中的位置</summary>
    Public Enum info_Text
        读取数据失败
        写入数据失败
        提示
        读取配置完成
        模块配置写入完成
        字符不存在_请选用其它字符
        清除历史记录失败
        清除历史记录成功
        读历史记录成功
        读历史记录失败
        开停机事件
        停机报警事件
        跳闸停机报警
    End Enum
End Module
