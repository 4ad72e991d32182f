' A watch form that holds three private label tables for switch, power-source and generator
' states: Simplified Chinese, Traditional Chinese and English. Each table has 76 entries in the
' same order, so one index gives the same label in every language; for example, index 58 is "手动",
' "手動" and "Manual". The constructor only builds the form's designer controls.
Partial Public Class frmWatch

    ''' <summary>
    ''' Simplified Chinese labels, indices 0 to 75. Entry order must stay the same as in UseStr_TW
    ''' and UseStr_E, or the same index would give different meanings across languages.
    ''' </summary>
    Dim UseStr_C() As String = _
    {"主用", "备用", "警告报警", "A电源电压状态", "A电源合闸指示", "B电源电压状态", "B电源合闸指示", _
     "市电", "交流油机", "直流油机", "1#油机运行异常", "2#油机运行异常", "开关转换失败", _
     "开关量1严重故障输入", "开关量2严重故障输入", "开关量3严重故障输入", "一路电压不平衡", _
     "一路电压异常", "二路电压不平衡", "二路电压异常", "油机1故障", "油机2故障", "油机1停机失败", _
     "油机2停机失败", "开关量1告警输入", "开关量2告警输入", "开关量3告警输入", "可编程输入口1", _
     "可编程输入口2", "可编程输出口1", "可编程输出口2", "可编程输出口3", "可编程输出口4", _
     "A电源合闸控制输出", "A电源分闸控制输出", "B电源合闸控制输出", "B电源分闸控制输出", _
     "开关脱扣", "故障报警", "A电源负载过流警告", "B电源负载过流警告", _
     "强制分断警告报警", "电池欠压警告", "电池过压警告", "同步失败警告", "A电源合闸失败", "A电源分闸失败", _
     "B电源合闸失败", "B电源分闸失败", "A电源负载过流跳闸", "B电源负载过流跳闸", "强制分断故障报警", "发电机组A故障", _
     "发电机组B故障", "开关脱扣报警", "同步失败故障", "A电源开关合闸状态", "B电源开关合闸状态", "手动", "自动", "A电源合闸", _
     "A电源分闸", "A电源主用", "报警复位", "发电机组开机", "发电机组停机", "B电源合闸", "B电源分闸", _
     "B电源主用", "强制分断", "自投自复", "自投不自复", "A电源开关脱扣故障", "分闸控制输出", "AB同时合闸故障", "重合闸故障"}

    ''' <summary>
    ''' Traditional Chinese labels at the same positions as UseStr_C. For example, index 75 is
    ''' "重合閘故障", which matches "重合闸故障" and "Reclose Fault". Adding or removing an entry here without
    ''' doing the same in the other two tables shifts every later index.
    ''' </summary>
    Dim UseStr_TW() As String = _
    {"主用", "備用", "警告報警", "A电源電壓狀態", "A电源合閘指示", "B电源電壓狀態", "B电源合閘指示", _
     "市電", "交流油機", "直流油機", "1#油機運行异常", "2#油機運行异常", "開關轉換失敗", _
     "開關量1嚴重故障輸入", "開關量2嚴重故障輸入", "開關量3嚴重故障輸入", "一路電壓不平衡", _
     "一路電壓异常", "二路電壓不平衡", "二路電壓异常", "油機1故障", "油機2故障", "油機1停機失敗", _
     "油機2停機失敗", "開關量1告警輸入", "開關量2告警輸入", "開關量3告警輸入", "可編程輸入口1", _
     "可編程輸入口2", "可編程輸出口1", "可編程輸出口2", "可編程輸出口3", "可編程輸出口4", _
     "A电源合閘控制輸出", "A电源分閘控制輸出", "B电源合閘控制輸出", "B电源分閘控制輸出", _
     "開關脫扣", "故障報警", "A电源負載過流警告", "B电源負載過流警告", _
     "强制分斷警告報警", "電池欠壓警告", "電池過壓警告", "同步失敗警告", "A电源合閘失敗", "A电源分閘失敗", _
     "B电源合閘失敗", "B电源分閘失敗", "A电源負載過流跳閘", "B电源負載過流跳閘", "强制分斷故障", "發電機組A故障", _
     "發電機組B故障", "開關脫扣報警", "同步失敗故障", "A电源開關合閘狀態", "B电源開關合閘狀態", "手動", "自動", "A电源合閘", _
     "A电源分閘", "A电源主用", "報警複位", "發電機組開機", "發電機組停機", "B电源合閘", "B电源分閘", _
     "B电源主用", "強制分斷", "自投自復", "自投不自復", "A电源開關脫扣故障", "分閘控制輸出", "AB同時合閘故障", "重合閘故障"}

    ''' <summary>
    ''' English labels at the same 76 positions as the Chinese tables. For example, index 59 is
    ''' "Auto", matching "自动".
    ''' </summary>
    Dim UseStr_E() As String = _
    {"Master", "Slave", "Warn Alarm", "A Voltage Status", "A Close Indication", "B Voltage Status", "B Close Indication", _
    "Mains", "AC Gen", "DC Gen", "1# Gen Abnormal", "2# Gen Abnormal", "ATS Transfer Fail", _
    "Input 1 Critical Failure", "Input 2 Critical Failure", "Input 3 Critical Failure", "1# Voltage Imbalance ", _
    "1# Voltage Abnormal", "2# Voltage Imbalance ", "2# Voltage Abnormal", "1# Gen Fault", "2# Gen Fault", "1# Gen Fail to Stop", _
    "2# Gen Fail to Stop", "Input 1 Warning", "Input 2 Warning", "Input 3 Warning", "Digital Input 1", _
    "Digital Input 2", "Relay Output 1", "Relay Output 2", "Relay Output 3", "Relay Output 4", _
    "A Close Control", "A Open Control", "B Close Control", "B Open Control", _
    "Trip", "Fault Alarm", "A Over Current Warn", "B Over Current Warn", _
    "Forced Open Warn", "Under Volt Alarm", "Over Volt Alarm", "Sync Fail Warn", "A Failed to Closed ", "A Failed to Open ", _
    "B Failed to Closed ", "B Failed to Open ", "A Over Current Trip", "B Over Current Trip", "Forced Open Fault", "Genset A Fault", _
    "Genset B Fault", "Switch Trip Alarm", "Sync Fail Fault", "A Close Status", "B Close Status", "Manual", "Auto", "A Close", _
    "A Open", "A Master", "Alarm Reset", "Genset Start", "Genset Stop", "B Close", "B Open", _
    "B Master", "Forced Open", "AutoTrans./Res.", "AutoTrans/NonRes", "A Trip Fault", "Open Control Output", "Simult. Dual Close", "Reclose Fault"}

    ''' <summary>
    ''' Class-level field initializers, including the three tables, run before this body. The tables
    ''' are therefore filled before InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
