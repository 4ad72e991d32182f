' Holds the display text for a controller's parameter settings, status codes and user messages, as
' parallel string arrays in three language forms: _C in simplified Chinese, _TW in traditional
' Chinese and _E in English. A numeric setting or code is shown by using it as an index into the
' matching array, so an entry's position carries its meaning, not its content. Several tables
' begin each entry with its own number, such as "0 无" and "1 奇校验", which makes the index visible.
' The info_Text enum names the positions in the info_Text_* message arrays, so a caller can write
' info_Text_E(info_Text.已连接) instead of a bare number. Option Strict Off allows implicit narrowing
' conversions and late binding in this file.
Option Strict Off
Option Explicit On
''' <summary>
''' Members of a Module are implicitly Shared, and code in the same project can reach them without
''' the module name. The arrays are public and mutable, so assigning to one element changes that
''' text for every reader.
''' </summary>
Public Module ParaSet_530P
    ''' <summary>
    ''' Serial parity choices, indexed 0 to 2: none, odd and even. The leading digit of each entry
    ''' equals its index, so a stored value of 2 selects "2 偶校验" or "2 USART_Parity_Even". The
    ''' English form reuses the USART parity constant names.
    ''' </summary>
    Public Partial_C() As String = New String() {"0 无", "1 奇校验", "2 偶校验"}
    Public Partial_TW() As String = New String() {"0 無", "1 奇校驗", "2 偶校驗"}
    Public Partial_E() As String = New String() {"0 USART_Parity_No", "1 USART_Parity_Odd", "2 USART_Parity_Even"}

    ''' <summary>
    ''' Remote adjust and control permission, indexed 0 to 3. The values act like two flags: 1
    ''' disables remote control, 2 disables remote adjustment, 3 = 1 + 2 disables both, and 0 leaves
    ''' both enabled.
    ''' </summary>
    Public Comm_FUN_C() As String = New String() {"0 遥调遥控使能", "1 遥控不使能", "2 遥调不使能", "3 遥调遥控不使能"}
    Public Comm_FUN_TW() As String = New String() {"0 遙調遙控使能", "1 遙控不使能", "2 遙調不使能", "3 遙調遙控不使能"}
    Public Comm_FUN_E() As String = New String() {"0 Enable COM Adj/Ctrl", "1 Disable COM Control", "2 Disable COM Adjust", "3 Disable COMAdj/Ctrl"}

    ''' <summary>
    ''' AC wiring system choices. These entries have no leading number, so only the order 3P4W,
    ''' 2P3W, 1P2W, 3P3W ties indexes 0 to 3 to a system. Reordering the entries would relabel every
    ''' stored value.
    ''' </summary>
    Public ACSystem_C() As String = New String() {"三相四线(3P4W)", "二相三线(2P3W)", "单相二线(1P2W)", "三相三线(3P3W)"}
    Public ACSystem_TW() As String = New String() {"三相四綫(3P4W)", "二相三綫(2P3W)", "單相二綫(1P2W)", "三相三綫(3P3W)"}
    Public ACSystem_E() As String = New String() {"3 Phase,4 Wire(3P4W)", "2 Phase,3 Wire(2P3W)", "Single Phase,2 Wire(1P2W)", "3 Phase,3 Wire(3P3W)"}

    ''' <summary>
    ''' Priority between two supplies: 1# main, 2# main, or each as backup for the other. This set
    ''' is declared in _C and _E forms only.
    ''' </summary>
    Public ChangePri_C() As String = New String() {"一路主用", "二路主用", "互为备用"}
    Public ChangePri_E() As String = New String() {"1# Master", "2# Master", "Each Backup"}

    ''' <summary>
    ''' Breaker type for the 530 variant, indexed 0 to 2: with a breaking position, without one, and
    ''' the XK type at index 2.
    ''' </summary>
    Public BreakSet530_C() As String = New String() {"有分断位", "无分断位", "XK三段式"}
    Public BreakSet530_E() As String = New String() {"Have Breaking", "No Breaking", "XK One Breaking"}

    ''' <summary>
    ''' Index 0 makes source A (S1) the main supply with B as backup, and index 1 reverses the
    ''' roles.
    ''' </summary>
    Public ACMainUse_C() As String = New String() {"A主用B备用", "B主用A备用"}
    Public ACMainUse_TW() As String = New String() {"A主用B備用", "B主用A備用"}
    Public ACMainUse_E() As String = New String() {"S1 Master", "S2 Master"}
    ''' <summary>
    ''' Source pairing: index 0 is A mains with B generator, 1 swaps them, and 2 puts mains on both
    ''' sides.
    ''' </summary>
    Public ACSystemType_C() As String = New String() {"A市电B发电", "A发电B市电", "A市电B市电"}
    Public ACSystemType_TW() As String = New String() {"A市電B發電", "A發電B市電", "A市電B市電"}
    Public ACSystemType_E() As String = New String() {"A Mains B Gen", "A Gen B Mains", "A Mains B Mains"}

    ''' <summary>
    ''' Auto-transfer mode: index 0 transfers without auto-restore and index 1 transfers with
    ''' restore.
    ''' </summary>
    Public ATSZTZF_C() As String = New String() {"自投不自复", "自投自复"}
    Public ATSZTZF_TW() As String = New String() {"自投不自復", "自投自復"}
    Public ATSZTZF_E() As String = New String() {"AutoTrans/NonRes", "AutoTrans./Res."}
    ''' <summary>
    ''' Mutual backup switch, where index 0 is inactive and 1 is active.
    ''' </summary>
    Public ATSHWBY_C() As String = New String() {"互为备用:无效", "互为备用:有效"}
    Public ATSHWBY_TW() As String = New String() {"互為備用:無效", "互為備用:有效"}
    Public ATSHWBY_E() As String = New String() {"Each Backup:Inactive", "Each Backup:Active"}
    ''' <summary>
    ''' ATS breaking positions: two, one or none. The order differs from BreakSet530, where "no
    ''' breaking" is index 1, so one index does not mean the same thing in both tables.
    ''' </summary>
    Public ATSType_C() As String = New String() {"二分断位", "一分断位", "无分断位"}
    Public ATSType_TW() As String = New String() {"貳分斷位", "壹分斷位", "無分斷位"}
    Public ATSType_E() As String = New String() {"Two Breaking", "One Breaking", "No Breaking"}
    ''' <summary>
    ''' Alarm class raised for this action: index 0 warning, index 1 fault.
    ''' </summary>
    Public BreakAction_C() As String = New String() {"警告报警", "故障报警"}
    Public BreakAction_TW() As String = New String() {"警告報警", "故障報警"}
    Public BreakAction_E() As String = New String() {"Warn Alarm", "Fault Alarm"}
    ''' <summary>
    ''' Input sense: index 0 is active when the contact closes, index 1 when it opens.
    ''' </summary>
    Public Input_Type_C() As String = New String() {"闭合有效", "断开有效"}
    Public Input_Type_TW() As String = New String() {"閉合有效", "斷開有效"}
    Public Input_Type_E() As String = New String() {"Close to Activate", "Open to Activate"}

    ''' <summary>
    ''' Eleven ATS action texts in _C and _E only. Indexes 0 to 3 are the close and open steps for
    ''' each source, 4 is the transfer delay, 5 to 8 are forced close and open, and 9 and 10 are
    ''' forced closing after an alarm.
    ''' </summary>
    Public ATSAction_C() As String = New String() {"一路正在合闸", "一路正在分闸", "二路正在合闸", "二路正在分闸", "转换延时", "一路强制合闸", "一路强制分闸", "二路强制合闸", "二路强制分闸", "一路强制合闸(报警后)", "二路强制合闸(报警后)"}
    Public ATSAction_E() As String = New String() {"1# Closing", "1# Opening", "2# Closing", "2# Opening", "Transfer Delay", "1# Close Compulsorily", "1# Open Compulsorily", "2# Close Compulsorily", "2# Open Compulsorily", "1# Close Compulsorily(Alarm)", "2# Close Compulsorily(Alarm)"}


    ''' <summary>
    ''' Per-source state text, indexed 0 to 3: normal, normal with delay, abnormal, abnormal with
    ''' delay. State2 uses the same order for source 2, so one code can index either table.
    ''' </summary>
    Public State1_C() As String = New String() {"一路正常", "一路正常延时", "一路异常", "一路异常延时"}
    Public State1_E() As String = New String() {"1# Normal", "1# Normal Delay", "1# Abnormal", "1# Abnormal Delay"}
    Public State2_C() As String = New String() {"二路正常", "二路正常延时", "二路异常", "二路异常延时"}
    Public State2_E() As String = New String() {"2# Normal", "2# Normal Delay", "2# Abnormal", "2# Abnormal Delay"}
    ''' <summary>
    ''' Input_C, Input_TW and Input_E have no initializer, so each stays Nothing until an array is
    ''' assigned to it. Indexing one before that raises NullReferenceException.
    ''' </summary>
    Public Input_C() As String
    Public Input_TW() As String
    Public Input_E() As String

    ''' <summary>
    ''' Programmable input functions: 21 entries numbered 00 to 20, each number matching its index.
    ''' The reserved slots 01, 05, 06, 13, 19 and 20 keep their places, so later functions stay at
    ''' their codes.
    ''' </summary>
    Public Input_552_C() As String = New String() {"00 未使用", "01 保留", "02 远端开机带载", "03 远端开机不带载", "04 试灯输入", "05 保留", "06 保留", "07 开机禁止输入", "08 开关脱扣输入", "09 A主用输入", "10 B主用输入", "11 A合闸按键输入", "12 B合闸按键输入", "13 保留", "14 强制手动模式", "15 强制自动模式", "16 报警复位", "17 遥控禁止输入", "18 自投自复输入", "19 保留", "20 保留"}
    Public Input_552_TW() As String = New String() {"00 未使用", "01 保留", "02 遠端開機帶載", "03 遠端開機不帶載", "04 試燈輸入", "05 保留", "06 保留", "07 開機禁止輸入", "08 開關脫扣輸入", "09 A主用輸入", "10 B主用輸入", "11 A合閘按鍵輸入", "12 B合閘按鍵輸入", "13 保留", "14 強制手動模式", "15 強制自動模式", "16 報警複位", "17 遙控禁止輸入", "18 自投自複輸入", "19 保留", "20 保留"}
    Public Input_552_E() As String = New String() {"00 Not used ", "01 Reserved", "02 Remote Start On Load", "03 Remote Start OffLoad", "04 Test Lamp", "05 Reserved", "06 Reserved", "07 Start Inhibit Input", "08 Breaker Trip Input", "09 A Master Input", "10 B Master Input", "11 A C Key", "12 B C Key", "13 Reserved", "14 Man Mode Input ", "15 Auto Mode Input ", "16 Alarm Reset Input ", "17 RemoteCtrlInhibit", "18 AutoCharge/Rec.", "19 Reserved", "20 Reserved"}

    ''' <summary>
    ''' Same layout as the 552 input table, except that slot 13 is an open-key input and slot 19 an
    ''' open input instead of reserved. Code 13 therefore reads differently depending on which table
    ''' is chosen.
    ''' </summary>
    Public Input_553_C() As String = New String() {"00 未使用", "01 保留", "02 远端开机带载", "03 远端开机不带载", "04 试灯输入", "05 保留", "06 保留", "07 开机禁止输入", "08 开关脱扣输入", "09 A主用输入", "10 B主用输入", "11 A合闸按键输入", "12 B合闸按键输入", "13 分闸按键输入", "14 强制手动模式", "15 强制自动模式", "16 报警复位", "17 遥控禁止输入", "18 自投自复输入", "19 分闸输入", "20 保留"}
    Public Input_553_TW() As String = New String() {"00 未使用", "01 保留", "02 遠端開機帶載", "03 遠端開機不帶載", "04 試燈輸入", "05 保留", "06 保留", "07 開機禁止輸入", "08 開關脫扣輸入", "09 A主用輸入", "10 B主用輸入", "11 A合閘按鍵輸入", "12 B合閘按鍵輸入", "13 分閘按鍵輸入", "14 強制手動模式", "15 強制自動模式", "16 報警複位", "17 遙控禁止輸入", "18 自投自複輸入", "19 分閘輸入", "20 保留"}
    Public Input_553_E() As String = New String() {"00 Not used ", "01 Reserved", "02 Remote Start On Load", "03 Remote Start OffLoad", "04 Test Lamp", "05 Reserved", "06 Reserved", "07 Start Inhibit Input", "08 Breaker Trip Input", "09 A Master Input", "10 B Master Input", "11 A C Key", "12 B C Key", "13 Open Key", "14 Man Mode Input ", "15 Auto Mode Input ", "16 Alarm Reset Input ", "17 RemoteCtrlInhibit", "18 AutoCharge/Rec.", "19 Open IN", "20 Reserved"}

    ''' <summary>
    ''' Output contact sense: index 0 normally open, index 1 normally closed.
    ''' </summary>
    Public OutputAv_C() As String = New String() {"常开输出", "常闭输出"}
    Public OutputAv_TW() As String = New String() {"常開輸出", "常閉輸出"}
    Public OutputAv_E() As String = New String() {"Output(NO)", "Output(NC)"}

    ''' <summary>
    ''' Like the Input arrays, these have no initializer and stay Nothing until an array is
    ''' assigned.
    ''' </summary>
    Public Output_C() As String
    Public Output_TW() As String
    Public Output_E() As String

    ''' <summary>
    ''' Output functions for the 530 variant, in _C and _E only: 24 entries numbered 00 to 23. Codes
    ''' 20 to 23 name the ATS power phases A, B, C and N.
    ''' </summary>
    Public Output530_C() As String = New String() {"00 未使用", "01 一路电压正常输出", "02 一路电压异常输出", "03 二路电压正常输出", "04 二路电压异常输出", "05 一路二路电压均异常输出", "06 自动状态输出", "07 手动状态输出", "08 发电机开机常开输出", "09 发电机开机常闭输出", "10 一路开关合闸输出", "11 开关分闸输出", "12 二路开关合闸输出", "13 保留", "14 保留", "15 保留", "16 一路合闸状态输出", "17 二路合闸状态输出", "18 保留", "19 保留", "20 ATS电源A相", "21 ATS电源B相", "22 ATS电源C相", "23 ATS电源N相"}
    Public Output530_E() As String = New String() {"00 Not Used", "01 1# Volts Normal", "02 1# Volts Abnormal", "03 2# Volts Normal", "04 2# Volts Abnormal", "05 1# & 2# Volts Abnormal", "06 Auto Status Output", "07 Manual Status Output", "08 Gens Start Output(N/O)", "09 Gens Start Output(N/C)", "10 1# Close Output", "11 Open Output", "12 2# Close Output", "13 Reserved", "14 Reserved", "15 Reserved", "16 1# Close Status Output", "17 2# Close Status Output", "18 Reserved", "19 Reserved", "20 ATS Power A Phase", "21 ATS Power B Phase", "22 ATS Power C Phase", "23 ATS Power N Phase"}
    ''' <summary>
    ''' Output functions: 37 entries numbered 00 to 36. Reserved slots keep their places, so that,
    ''' for example, code 34 (remote control) stays at index 34.
    ''' </summary>
    Public Output_552_C() As String = New String() {"00 未使用", "01 公共报警输出", "02 公共故障报警", "03 公共警告报警", "04 转换失败", "05 音响报警", "06 保留", "07 保留", "08 转换输出", "09 A&B电源均异常输出", "10 A电源电压正常", "11 A电源电压异常", "12 B电源电压正常", "13 B电源电压异常", "14 自动模式", "15 手动模式", "16 发电机组开机", "17 强制分断输出", "18 A开关合闸控制", "19 保留", "20 B开关合闸控制", "21 保留", "22 保留", "23 保留", "24 保留", "25 A开关合闸状态", "26 B开关合闸状态", "27 保留", "28 保留", "29 保留 ", "30 保留", "31 保留", "32 保留", "33 保留", "34 远端控制", "35 保留", "36 保留"}
    Public Output_552_TW() As String = New String() {"00 未使用", "01 公共報警輸出", "02 公共故障報警", "03 公共警告報警", "04 轉換失敗", "05 音響報警", "06 保留", "07 保留", "08 轉換輸出", "09 A&B電源均異常輸出", "10 A電源電壓正常", "11 A電源電壓異常", "12 B電源電壓正常", "13 B電源電壓異常", "14 自動模式", "15 手動模式", "16 發電機組開機", "17 強制分斷輸出", "18 A開關合閘控制", "19 保留", "20 B開關合閘控制", "21 保留", "22 保留", "23 保留", "24 保留", "25 A开关合閘狀態", "26 B开关合閘狀態", "27 保留", "28 保留", "29 保留 ", "30 保留", "31 保留", "32 保留", "33 保留", "34 遠端控制", "35 保留", "36 保留"}
    Public Output_552_E() As String = New String() {"00 Not used ", "01 Common Alarm ", "02 Common Fault Alarm ", "03 Common Warn Alarm", "04 Transition Fault", "05 Audible Alarm  ", "06 Reserved ", "07 Reserved ", "08 Transition Output", "09 A & B Abnormal", "10 A Available ", "11 A unavailable", "12 B Available", "13 B unavailable", "14 Auto Mode", "15 Manual Mode", "16 Genset Start Output", "17 Breaking Compulsory", "18 A Close Control", "19 Reserved", "20 B Close Control", "21 Reserved", "22 Reserved", "23 Reserved", "24 Reserved", "25 A Closed Input", "26 B Closed Input", "27 Reserved", "28 Reserved", "29 Reserved ", "30 Reserved", "31 Reserved", "32 Reserved", "33 Reserved", "34 Remote Control", "35 Reserved", "36 Reserved"}

    ''' <summary>
    ''' Matches the 552 output table except for the open-side functions that are reserved there: 19
    ''' and 21 open A and B, 22 is a general open control, and 27 is an opened status.
    ''' </summary>
    Public Output_553_C() As String = New String() {"00 未使用", "01 公共报警输出", "02 公共故障报警", "03 公共警告报警", "04 转换失败", "05 音响报警", "06 保留", "07 保留", "08 转换输出", "09 A&B电源均异常输出", "10 A电源电压正常", "11 A电源电压异常", "12 B电源电压正常", "13 B电源电压异常", "14 自动模式", "15 手动模式", "16 发电机组开机", "17 强制分断输出", "18 A开关合闸控制", "19 A开关分闸控制", "20 B开关合闸控制", "21 B开关分闸控制", "22 分闸控制", "23 保留", "24 保留", "25 A开关合闸状态", "26 B开关合闸状态", "27 分闸状态", "28 保留", "29 保留 ", "30 保留", "31 保留", "32 保留", "33 保留", "34 远端控制", "35 保留", "36 保留"}
    Public Output_553_TW() As String = New String() {"00 未使用", "01 公共報警輸出", "02 公共故障報警", "03 公共警告報警", "04 轉換失敗", "05 音響報警", "06 保留", "07 保留", "08 轉換輸出", "09 A&B電源均異常輸出", "10 A電源電壓正常", "11 A電源電壓異常", "12 B電源電壓正常", "13 B電源電壓異常", "14 自動模式", "15 手動模式", "16 發電機組開機", "17 強制分斷輸出", "18 A開關合閘控制", "19 A開關分閘控制", "20 B開關合閘控制", "21 B開關分閘控制", "22 分閘控制", "23 保留", "24 保留", "25 A开关合閘狀態", "26 B开关合閘狀態", "27 分閘狀態", "28 保留", "29 保留 ", "30 保留", "31 保留", "32 保留", "33 保留", "34 遠端控制", "35 保留", "36 保留"}
    Public Output_553_E() As String = New String() {"00 Not used ", "01 Common Alarm ", "02 Common Fault Alarm ", "03 Common Warn Alarm", "04 Transition Fault", "05 Audible Alarm  ", "06 Reserved ", "07 Reserved ", "08 Transition Output", "09 A & B Abnormal", "10 A Available ", "11 A unavailable", "12 B Available", "13 B unavailable", "14 Auto Mode", "15 Manual Mode", "16 Genset Start Output", "17 Breaking Compulsory", "18 A Close Control", "19 A Open Control", "20 B Close Control", "21 B Open Control", "22 Open Control", "23 Reserved", "24 Reserved", "25 A Closed Input", "26 B Closed Input", "27 Opened Input ", "28 Reserved", "29 Reserved ", "30 Reserved", "31 Reserved", "32 Reserved", "33 Reserved", "34 Remote Control", "35 Reserved", "36 Reserved"}

    ''' <summary>
    ''' Generator start scheme, indexed 0 to 3: cycle, master-slave, balanced running hours, and 3
    ''' for not used.
    ''' </summary>
    Public StartType_C() As String = New String() {"循环开机", "主备开机", "均衡运行时间开机", "无"}
    Public StartType_TW() As String = New String() {"循環開機", "主備開機", "均衡運行時間開機", "無"}
    Public StartType_E() As String = New String() {"Cycle Gens", "Master-Slave Gens", "Balance GensHours", "Not Used"}
    ''' <summary>
    ''' Start with load: index 0 off load, index 1 on load.
    ''' </summary>
    Public DaiZai_C() As String = New String() {"不带载", "带载"}
    Public DaiZai_TW() As String = New String() {"不帶載", "帶載"}
    Public DaiZai_E() As String = New String() {"Off Load", "On Load"}
    ''' <summary>
    ''' Schedule period: index 0 monthly, 1 weekly, 2 daily.
    ''' </summary>
    Public Cycle_C() As String = New String() {"每月", "每周", "每天"}
    Public Cycle_TW() As String = New String() {"每月", "每周", "每天"}
    Public Cycle_E() As String = New String() {"Monthly", "Weekly", "Daily"}
    ''' <summary>
    ''' Weekday names from Sunday at index 0 to Saturday at 6. This is the same numbering as
    ''' System.DayOfWeek, so CInt(DayOfWeek.Friday) = 5 selects Friday.
    ''' </summary>
    Public Week_C() As String = New String() {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
    Public Week_TW() As String = New String() {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
    Public Week_E() As String = New String() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
    ''' <summary>
    ''' Days of the month 1 to 31 are stored at indexes 0 to 30, so day d is at index d - 1. The
    ''' English entries carry ordinal suffixes; for example, index 20 is "21st".
    ''' </summary>
    Public Day_C() As String = New String() {"1号", "2号", "3号", "4号", "5号", "6号", "7号", "8号", "9号", "10号", "11号", "12号", "13号", "14号", "15号", "16号", "17号", "18号", "19号", "20号", "21号", "22号", "23号", "24号", "25号", "26号", "27号", "28号", "29号", "30号", "31号"}
    Public Day_TW() As String = New String() {"1號", "2號", "3號", "4號", "5號", "6號", "7號", "8號", "9號", "10號", "11號", "12號", "13號", "14號", "15號", "16號", "17號", "18號", "19號", "20號", "21號", "22號", "23號", "24號", "25號", "26號", "27號", "28號", "29號", "30號", "31號"}
    Public Day_E() As String = New String() {"1st", "2nd", "3rd", "4th", "5th", "6th", "7th", "8th", "9th", "10th", "11th", "12th", "13th", "14th", "15th", "16th", "17th", "18th", "19th", "20th", "21st", "22nd", "23rd", "24th", "25th", "26th", "27th", "28th", "29th", "30th", "31st"}

    ''' <summary>
    ''' Delay curve: index 0 is a fixed (definite) time, index 1 an inverse-time delay.
    ''' </summary>
    Public DelayType_C() As String = New String() {"定时限延时", "反时限延时"}
    Public DelayType_TW() As String = New String() {"定時限延時", "反時限延時"}
    Public DelayType_E() As String = New String() {"Definite Time", "InverseDefinite"}
    ''' <summary>
    ''' Overcurrent response: index 0 warns, index 1 trips.
    ''' </summary>
    Public Action_OverCurrent_C() As String = New String() {"警告", "跳闸"}
    Public Action_OverCurrent_TW() As String = New String() {"警告", "跳閘"}
    Public Action_OverCurrent_E() As String = New String() {"Warn", "Trip"}

    ''' <summary>
    ''' Baud rates from 2400 to 19200 bps at indexes 0 to 3, each step doubling the rate. Only a _C
    ''' form is declared, and its text reads the same in every language.
    ''' </summary>
    Public Bit_C() As String = New String() {"2400bps", "4800bps", "9600bps", "19200bps"}
    ''' <summary>
    ''' Source A status text, ten entries. Indexes 0 and 1 are the available and unavailable
    ''' judgements and 2 is normal, followed by blackout, over and under voltage, over and under
    ''' frequency, loss of phase, and wrong phase sequence.
    ''' </summary>
    Public Status_S1_C() As String = New String() {"A电源正常鉴别", "A电源异常鉴别", "A电源正常", "A电压无", "A过压", "A欠压", "A过频", "A欠频", "A缺相", "A相序错"}
    Public Status_S1_TW() As String = New String() {"A电源正常鉴别", "A电源异常鉴别", "A电源正常", "A电压无", "A过压", "A欠压", "A过频", "A欠频", "A缺相", "A相序错"}
    Public Status_S1_E() As String = New String() {"A Available", "A Unavailable   ", "A PowerNormal", "A Blackout", "A Over Volt", "A Under Volt", "A Over Freq", "A Under Freq", "A Loss Phase", "A PhaseWrong"}
    ''' <summary>
    ''' Source B status in the same order as source A, so one status index reads correctly for
    ''' either source once the table is chosen.
    ''' </summary>
    Public Status_S2_C() As String = New String() {"B电源正常鉴别", "B电源异常鉴别", "B电源正常", "B电压无", "B过压", "B欠压", "B过频", "B欠频", "B缺相", "B相序错"}
    Public Status_S2_TW() As String = New String() {"B电源正常鉴别", "B电源异常鉴别", "B电源正常", "B电压无", "B过压", "B欠压", "B过频", "B欠频", "B缺相", "B相序错"}
    Public Status_S2_E() As String = New String() {"B Available", "B Unavailable   ", "B PowerNormal", "B Blackout", "B Over Volt", "B Under Volt", "B Over Freq", "B Under Freq", "B Loss Phase", "B PhaseWrong"}

    ''' <summary>
    ''' Generator status text, twelve entries: start and return delays, schedule states, cycle runs
    ''' for A and B, working and standby states. Indexes 10 and 11 are reserved.
    ''' </summary>
    Public Status_Gen_C() As String = New String() {"开机延时", "停机延时", "定时不开机 ", "定时巡检开机", "A循环开机 ", "B循环开机 ", "A发电机组开机", "B发电机组开机", "发电机组开机", "发电机组待机", "保留", "保留"}
    Public Status_Gen_TW() As String = New String() {"起動延時", "停機延時", "定時不起動", "定時巡檢起動", "A循環起動", "B循環起動", "A發電機起動", "B發電機起動", "發電機起動", "發電機待機", "保留", "保留"}
    Public Status_Gen_E() As String = New String() {"Genset StartDelay", "GensetReturnDelay ", "ScheduleNotWork", "Schedule Work", "Gen A Cycle Run", "Gen B Cycle Run", "A Genset Working", "B Genset Working", "Genset Working", "Genset Standby", "Reserved", "Reserved"}

    ''' <summary>
    ''' ATS status text, 34 entries. Indexes 0 to 9 are the transfer sequence, 10 to 15 are
    ''' reserved, 16 to 19 are load and inhibit states, 21 to 28 are start and mode states, and 20
    ''' and 29 to 33 are reserved. The reserved slots must stay in place; otherwise index 27 would
    ''' no longer read "Auto Mode".
    ''' </summary>
    Public Status_ATS_C() As String = New String() {"准备转换", "A电源正在合闸", "A电源正在分闸", "B电源正在合闸", "B电源正在分闸", "转换间隔", "A电源再扣合闸", "A电源再扣分闸", "B电源再扣合闸", "B电源再扣分闸", "保留", "保留", "保留", "保留", "保留", "保留", "A电源带载供电", "B电源带载供电", "负载断开", "开机禁止", "保留", "远端开机带载", "远端开机不带载", "市电异常开机", "循环开机模式", "均衡运行开机模式", "主备开机模式", "自动模式", "手动模式", "保留", "保留", "保留", "保留", "保留"}
    Public Status_ATS_TW() As String = New String() {"準備轉換", "A電源正在合閘", "A電源正在分閘", "B電源正在合閘", "B電源正在分閘", "轉換間隔", "A電源再扣合閘", "A電源再扣分閘", "B電源再扣合閘", "B電源再扣分閘", "保留", "保留", "保留", "保留", "保留", "保留", "A電源帶載供電", "B電源帶載供電", "負載斷開", "開機禁止", "保留", "遠端開機帶載", "遠端開機不帶載", "市電異常開機", "迴圈開機模式", "均衡運行開機模式", "主備開機模式", "自動模式", "手動模式", "保留", "保留", "保留", "保留", "保留"}
    Public Status_ATS_E() As String = New String() {"Ready to Transfer", "Closing A", "Opening A", "Closing B", "Opening B", "Transfer Rest", "Closing A Again", "Opening A Again", "Closing B Again", "Opening B Again", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved", "A On Load", "B On Load", "Offload", "Start Inhibit", "Reserved", "Remote Gen On Load", "Remote Gen Off Load", "Gen Start Mains NG", "Cycle Gen Start Mode", "Balance Gen HoursMode", "Master-Slave Gen Mode", "Auto Mode", "Manual Mode", "Reserved", "Reserved", "Reserved", "Reserved", "Reserved"}

    ''' <summary>
    ''' Mode choice: index 0 keeps the previous mode, 1 selects manual and 2 selects auto.
    ''' </summary>
    Public SDModule_C() As String = New String() {"保持", "手动模式", "自动模式"}
    Public SDModule_TW() As String = New String() {"保持", "手動模式", "自動模式"}
    Public SDModule_E() As String = New String() {"Previous Mode", "Manual Mode", "Auto Mode"}

    ''' <summary>
    ''' Display language choices: index 0 Chinese, index 1 English. The _TW form names both
    ''' languages in Chinese.
    ''' </summary>
    Public Language_C() As String = New String() {"中文", "英文"}
    Public Language_TW() As String = New String() {"中文", "英文"}
    Public Language_E() As String = New String() {"Chinese", "English"}

    ''' <summary>
    ''' Month names with month m at index m - 1, so index 11 is December.
    ''' </summary>
    Public Str_Month_C() As String = New String() {"1月", "2月", "3月", "4月", "5月", "6月", "7月", "8月", "9月", "10月", "11月", "12月"}
    Public Str_Month_E() As String = New String() {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}
    Public Str_Month_TW() As String = New String() {"1月", "2月", "3月", "4月", "5月", "6月", "7月", "8月", "9月", "10月", "11月", "12月"}

    ''' <summary>
    ''' Maintenance trigger: index 0 counts running time, index 1 uses a date.
    ''' </summary>
    Public TimeType_C() As String = New String() {"运行时间", "日期"}
    Public TimeType_E() As String = New String() {"Running Time", "Date"}
    Public TimeType_TW() As String = New String() {"運行時間", "日期"}
    ''' <summary>
    ''' Maintenance action: index 0 unused, 1 warn, 2 shutdown.
    ''' </summary>
    Public Maintenance_Action_C() As String = New String() {"无效", "警告", "停机"}
    Public Maintenance_Action_TW() As String = New String() {"無效", "警告", "停機"}
    Public Maintenance_Action_E() As String = New String() {"Not used", "Warn", "Shutdown"}

    ''' <summary>
    ''' Transfer trigger: index 0 by key, index 1 automatic.
    ''' </summary>
    Public ATS_Action_C() As String = New String() {"按键转换", "自动转换"}
    Public ATS_Action_TW() As String = New String() {"按鍵轉換", "自動轉換"}
    Public ATS_Action_E() As String = New String() {"Key Switch", "Auto Switch"}

    ''' <summary>
    ''' Temperature sensor type, numbered 0 to 2: not used, PT100, or a custom curve.
    ''' </summary>
    Public Temperature_C() As String = New String() {"0 不使用", "1 PT100", "2 自定义曲线"}
    Public Temperature_TW() As String = New String() {"0 不使用", "1 PT100", "2 自定義曲線"}
    Public Temperature_E() As String = New String() {"0 Not Used", "1 PT100", "2 Custom Curve"}

    ''' <summary>
    ''' Message texts looked up through the info_Text enum. This array, the other two forms and the
    ''' enum each have 76 entries in the same order. Adding or removing a message therefore means
    ''' changing all four at the same position; otherwise every later message shifts by one. Some
    ''' entries join vbCrLf so that the prompt breaks onto separate lines.
    ''' </summary>
    Public info_Text_C() As String = New String() {"通讯失败!", "读取数据失败!", "写入数据失败!", "文件类型错误!", "打开文件时出错!", "提示", "警告", "错误", "读取配置完成!", "模块配置写入完成!", "通讯故障", "已连接", "此次操作将会从模块中彻底删除所" & vbCrLf & "有的事件日志,你确信这样做吗?", "字符不存在,请选用其它字符!", "误差太大,不能写入!", " 警 告 报 警 ", " 停 机 报 警 ", " 跳 闸 报 警 ", "关于", "同样的设置已经存在输入口", "确认将配置写入模块?非专业人员请勿操作!", "清除历史记录失败", "清除历史记录成功", "读取配置数据错误", "初始化配置文件不存在,请与厂家联系!", "修改", "的默认配置后再重新起动!", "初始化错误", "保存", "文件保存成功!", "文件不存在", "缺少字库文件,请与厂家联系!", "保存历史记录成功", "没有要保存的内容", "此次操作将新建模块,你确信这样做吗?", "密码输入不一致!", "密码错误,请重新输入!", "跳闸不停机", "字库不正确,请与厂家联系!", "确定要取消?", "读历史记录成功", "读历史记录失败", "开停机事件", "停机报警", "跳闸停机报警", "网络检测失败!", "跳闸不停机报警", "输入显示内容,如：温度高警告", "输入站点信息,如：北城区2号机组.", "你确信退出HAT600吗?", "输入传感器名称,如：温度传感器2", "已经打开此程序!", "打印完毕!", "打印发生错误!", "用户自定标签中存在以下新的字符,您可以通过USB连接后写入，或者您选择其它字符代替", "输入显示内容,如：维护时间到", "输入输出备注,如：预热控制", "请选择正确的控制器型号", "确定传感器公共端是否已接地!", "文件错误,请与厂家联系", "该型号控制器的测试软件尚未上传,请通知厂商添加!", "网络连接超时!", "输入显示内容,如：母排合闸失败", "跳闸报警", "模块状态", "输入控制器描述", "确定删除该曲线吗?", "请输入曲线名称", "该点的X坐标值不能小于前一个坐标点", "确定删除吗?", "图片只能通过USB连接后写入", "通讯已连接，是否读取配置?", "只能放置半行", "文件保存失败", "写入失败，下位机不允许远程配置", "操作失败，下位机不允许远程控制"}
    ''' <summary>
    ''' Traditional-Chinese messages in the same 76 positions. Index 10 reads as a communication
    ''' fault and index 11 as connected, matching the enum members 未连接 and 已连接.
    ''' </summary>
    Public info_Text_TW() As String = New String() {"通訊失敗!", "讀取數據失敗!", "寫入數據失敗!", "文件類型錯誤!", "打開文件時出錯!", "提示", "警告", "錯誤", "讀取配置完成!", "模塊配置寫入完成!", "通訊故障", "已連接", "此次操作將會從模塊中徹底删除所" & vbCrLf & "有的事件日志,你確信這樣做嗎?", "字符不存在,請選用其它字符!", "誤差太大,不能寫入!", " 警 告 報 警 ", " 停 機 報 警 ", " 跳 閘 報 警 ", "關于", "同樣的設置已經存在輸入口", "確認將配置寫入模塊?非專業人員請勿操作!", "清除歷史記錄失敗", "清除歷史記錄成功", "讀取配置數據錯誤", "初始化配置文件不存在,請與廠家聯繫!", "修改", "的默認配置後再重新起動!", "初始化錯誤", "保存", "文件保存成功!", "文件不存在", "缺少字庫文件,請與廠家聯繫!", "保存歷史記錄成功", "沒有要保存的內容", "此次操作將新建模塊,你確信這樣做嗎?", "密碼輸入不一致!", "密碼錯誤,請重新輸入!", "跳閘不停機", "字庫不正確,請與廠家聯繫!", "確定要取消?", "讀歷史記錄成功", "讀歷史記錄失敗", "開停機事件", "停機報警", "跳閘停機報警", "網絡檢測失敗!", "跳閘不停機報警", "輸入顯示內容,如：溫度高警告", "輸入站點信息,如：北城區2號機組.", "你確信退出iGMP6嗎?", "輸入傳感器名稱,如：溫度傳感器2", "已經打開此程序!", "打印完畢!", "打印發生錯誤!", "用戶自定標簽中存在以下新的字符,您可以通過USB連接後寫入，或者您選擇其它字符代替", "輸入顯示內容,如：維護時間到", "輸入輸出備注,如：預熱控制", "請選擇正確的控制器型號", "確定傳感器公共端是否已接地!", "文件錯誤,請聯繫廠家", "該型號控制器的測試軟件尚未上傳,請通知廠商添加!", "網絡連接超時!", "輸入顯示內容,如：母排合閘失敗", "跳閘報警", "模塊狀態", "輸入控制器描述", "確定刪除該曲綫嗎?", "請輸入曲綫名稱", "該點的X座標值不能小於前一個座標點", "確定刪除嗎?", "圖片只能通過USB連接後寫入", "通訊已連接，是否讀取配置?", "只能放置半行", "文件保存失敗", "寫入失敗，下位機不允許遠程配置", "操作失敗，下位機不允許遠程控制"}
    ''' <summary>
    ''' English messages; the initializer runs over several physical lines joined by the _
    ''' continuation character. Position still decides meaning: info_Text_E(info_Text.已连接) evaluates
    ''' to info_Text_E(11), which is "COM OK".
    ''' </summary>
    Public info_Text_E() As String = New String() {"The communication failure!", "Read data failure!", "The download data failure!", "Document type mistake!", "Open the document come amiss!", "Info", "Warn", "Error", "The data reads to complete!", "The data writes in to complete!", "COM Err", "COM OK", "This time operation will from delete all " & vbCrLf & "clearance logs thoroughly in the module, " & vbCrLf & "do you make sure to do like this?", "Character does not exist, please choose other characters!", "The error is too big so it can not write!", " WARNING ", " SHUTDOWN ", " ELRCTRICAL TRIP ", "About", "The options of the same hases already exist to input.", _
                                               "You make sure config to write in the module? " & vbCrLf & "The not professional personnel pleases not the operation!", _
                                               "Clear eventLog failure!", _
                                               "Clear eventLog complete!", _
                                               "Read config data failure!", _
                                               "The config docunment doesn't exist,please contact the manufacturer!", "After Modify", "Default config restart!", "Initialize err", "Save", "Save complete!", "The document doesn't exist", "The GB document doesn't exist,please contact the manufacturer!", "Save eventLog complete", "Nothing to save!", _
                                               "This operation will make new module,do you make sure to do like this?", _
                                               "Two input anticoincidence!", "The password wrong,please enter again!", "Trip not Stop", "The fonts err,please contact the manufacturer!", "Are you make sure to cancel?", "Read event log complete!", "Read event log failure!", "Start Stop", "Shutdown", "Trip and Stop", "Network detect is failed!", " ELRCTRICAL TRIP NOT SHUTDOWN", "Enter remarks(e.g. High Temperature Warn).", _
                                               "Input description as:North Urban Area Generator Set Two.", _
                                               "Do you make sure to exit the iGMP6?", "Enter the sensor name(e.g. Temperature Sensor 2).", "A previous instance of this application is already opened!", "Print Success!", "Print Error!", "User defined labels of the following new characters, you can write " & vbCrLf & "through USB connection, or you choose another character instead of.", "Input display string as:Maintenance Time.", "Input output remark,as:Preheat", "Please select the suitable model", "Ensure sensor COM was soundly grounded!", "File error,please contact the manufacturer", "The module's test software has not been upload yet.", "Network Timeout", "Enter remarks(e.g. Bus Closed Failure).", "Trip Alarm", "Module Status", "Input display string", "Confirmed to delete?", _
                                               "Please input curve name", "X coordinate value of the point is not less than the previous", "Confirmed to delete?", "Picture only can be written in via USB connection.", "Communication has been connected." & vbCrLf & "Read the configuration or not?", "Only half line text can be placed!", "Save failure", "Writing failed! Remote configuration for the module is not permitted. ", "Operation failed! Remote control for the module is not permitted."}

    ''' <summary>
    ''' Members are numbered from 0 in declaration order with no explicit values, so 通讯失败 = 0 and
    ''' 操作失败下位机不允许远程控制 = 75, the last index of each info_Text_* array. An enum value widens to
    ''' Integer, so it can be used directly as an array index. Some member names differ from their
    ''' text: 新建 (34) selects the new-module confirmation, and 退出 (49) selects the exit prompt.
    ''' </summary>
    Public Enum info_Text
        通讯失败
        读取数据失败
        写入数据失败
        文件类型错误
        打开文件时出错
        提示
        警告
        错误
        读取配置完成
        模块配置写入完成
        未连接
        已连接
        清除历史记录提示
        字符不存在_请选用其它字符
        误差太大_不能写入
        警告报警
        停机报警
        跳闸报警
        关于
        同样的设置已经存在输入口
        确认将配置写入模块_非专业人员请勿操作
        清除历史记录失败
        清除历史记录成功
        读取配置数据错误
        初始化配置文件不存在_请与厂家联系
        修改
        的默认配置后再重新起动
        初始化错误
        保存
        文件保存成功
        文件不存在
        缺少字库文件_请与厂家联系
        保存历史记录成功
        没有要保存的内容
        新建
        密码输入不一致
        密码错误或无权操作
        跳闸不停机
        字库不正确_请与厂家联系
        确定要取消
        读历史记录成功
        读历史记录失败
        开停机事件
        停机报警事件
        跳闸停机报警
        网络检测失败
        跳闸不停机报警
        输入显示内容
        输入站点信息
        退出
        输入传感器名称
        是否打开此应用程序
        打印完毕
        打印发生错误
        用户自定标签中存在以下新的字符_您可以通过USB连接后写入_或者您选择其它字符代替
        输入维护报警显示字符串
        输出口备注显示字符串
        请选择正确的控制器型号
        传感器公共端是否已接地
        文件错误请与厂家联系
        该型号控制器的测试软件尚未上传
        网络连接超时
        输入显示内容9560
        跳闸报警2
        模块状态事件
        输入控制器描述
        确定删除该曲线吗
        请输入曲线名称
        该点的坐标不能小于前一个坐标点
        确定删除吗
        只能通过USB连接后写入
        通讯已连接是否读取配置
        只能放置半行
        文件保存失败
        写入失败下位机不允许远程配置
        操作失败下位机不允许远程控制
    End Enum
End Module
