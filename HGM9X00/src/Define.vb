' Global state shared by the rest of the program, with no logic of its own apart from one empty
' event handler. It holds the parameter objects of the controller being configured and the one
' being monitored, the raw UShort buffers for configuration and live data, a single SerialPort, a
' command-flag structure, and the buffers and brushes for the simulated LCD. It also declares
' enums and constants for actions, languages and flexible sensors. Because these are Public
' members of a Module, each one is a single shared instance that any code in the project can use
' by its bare name.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO.Ports
Imports SmartGen
Module Define

    ''' <summary>
    ''' No New here, so this stays Nothing until it is assigned, unlike CurrentMonitorContr below,
    ''' which exists from module start.
    ''' </summary>
    Public CurrentContr As SmartGen.Common '当前设置的控制器参数
    Public CurrentMonitorContr As SmartGen.Common = New SmartGen.Common '当前监控的控制器参数
    ''' <summary>
    ''' These arrays have no size, so they are Nothing until they are assigned or ReDim'd, and
    ''' indexing them before that throws NullReferenceException.
    ''' </summary>
    Public InitConfig() As UShort '设置初始化
    Public IndataConfig() As UShort '设置物理量
    Public ModConfig() As UShort '配置参数
    Public RealTimeData() As UShort
    Public BitData() As UShort
    ''' <summary>
    ''' A VB upper bound of 103 gives 104 elements, indices 0 through 103.
    ''' </summary>
    Public RealTimeSync As UShort() = New UShort(103) {}  '同步
    Public ReadSyncFlag As Boolean = False   '同步读取标志
    Public Curve_Type As Byte '曲线设置种类
    Public Curve_Caption As String
    Public Curve_CommBox As ComboBox
    Public ReadWriteFlag As Boolean '读写标志
    ''' <summary>
    ''' One As clause covers both names, so CRCL and CRCH are both Byte.
    ''' </summary>
    Public CRCL, CRCH As Byte
    Public InData() As UShort
    Public ModAddr As Byte
    Public Tmr_Rxd_Flag As Boolean
    Public Com_Hold, Com_Err As Boolean
    ''' <summary>
    ''' The port is created with SerialPort default settings and is not opened here, so it must be
    ''' configured and opened before any read or write.
    ''' </summary>
    Public COM As SerialPort = New SerialPort

    Public ComData_Err As Boolean = True
    '模拟液晶使用
    Public WithEvents fr As Form = New Form
    ''' <summary>
    ''' Upper bound 87 gives 88 bytes.
    ''' </summary>
    Public LCD_Buffer(87) As Byte
    ''' <summary>
    ''' VB bounds are inclusive: Hzk is 1024×24, Ezk is 246×12, Tzk is 512×24 and Qzk is 512×12
    ''' bytes.
    ''' </summary>
    Public Hzk(1023, 23) As Byte
    Public Ezk(245, 11) As Byte
    Public Tzk(511, 23) As Byte
    Public Qzk(511, 11) As Byte
    Public OtherStrWord As String '其他需要发送的汉字
    Public OtherStrAsc As String '其他需要发送的数字字母字符
    Public LabelStrWord As String '其他标签汉字
    Public MenuString As String
    Public OtherStrWordUcode As String '其他需要发送的汉字
    Public OtherStrAscUcode As String '其他需要发送的数字字母字符
    Public LabelStrWordUcode As String '其他标签汉字
    Public StrWordUcode As String
    Public ZK_Num_HZ As Integer
    Public ZK_Num_OHZ As Integer
    Public ZK_Num_OASC As Integer
    Public ZK_Num_Label As Integer
    ''' <summary>
    ''' Two-dimensional and unsized, so it must be ReDim'd with both bounds before use.
    ''' </summary>
    Public EventLog(,) As String '事件记录
    Public GetName() As String    '读取的名称
    Public GetActionName() As String    '读取的动作名称
    Public GetValue() As String    '读取的值
    ''' <summary>
    ''' Members count up from 0, so the actions are 0 to 4 and 总数 equals 5, the number of real
    ''' actions.
    ''' </summary>
    Public Enum Action As Byte  '动作
        报警停机 = 0
        跳闸停机
        不停机
        警告
        指示
        总数
    End Enum
    ''' <summary>
    ''' Cmd is a Structure, so ComCmd is a value. Copying it into a local and setting fields on the
    ''' copy leaves ComCmd unchanged, so flags must be set through ComCmd.Field. Every field starts
    ''' at False or 0.
    ''' </summary>
    Public ComCmd As Cmd  '命令结构体
    Public Structure Cmd
        Public RConfig As Boolean
        Public WConfig As Boolean
        Public RemoteControl As Byte
        Public RData As Byte
        Public RModeConfig As Boolean
        Public RLCDDisPlay As Boolean
        Public ClrEventLog As Boolean
        Public ReadEventLog As Boolean
        Public ReadJZData As Boolean
        Public WriteJZData As UInteger
        Public WriteFlag As Boolean
        Public WriteChars As Boolean
        Public WriteLangString As Boolean
        Public ReadUcode As Boolean
        Public WritePLC As Boolean
        Public ReadPLC As Boolean
        Public ReadPLCDebugData As Boolean
        Public WritePicture As Boolean
    End Structure
    ''~~~~~~~~~按键设置专用~~~~~~~~~~~~~~~~~~~~~~~~~
    Public PicData(271, 59) As Byte
    Public StrWord As String
    Public WorkNum As Byte
    ''' <summary>
    ''' Being a Byte, it can go up to 255, which is 25.5 s at 0.1 s per unit.
    ''' </summary>
    Public DelayDisplayTime As Byte  '延时显示时间，0.1S单位
    Public ReadWriteOneOnly As Boolean = False '读写只读一次标志
    ''~~~~~~~~~~~~~写字库专用~~~~~~~~~~~~~~~~~~~~~~~
    Public LcdBackColor As SolidBrush = New SolidBrush(Color.GreenYellow) '字背景颜色
    Public LcdFontColor As SolidBrush = New SolidBrush(Color.Black) '字体颜色
    Public JZSJData() As UShort
    Public JZDataBuf() As UShort
    ''' <summary>
    ''' The constants HGM7200_PY1 to HGM7200_PY29 rise strictly, and PY_SUM repeats the last value,
    ''' 2463.
    ''' </summary>
    Public Const HGM7200_PY1 As Integer = 26
    Public Const HGM7200_PY2 As Integer = 39
    Public Const HGM7200_PY3 As Integer = 77
    Public Const HGM7200_PY4 As Integer = 116
    Public Const HGM7200_PY5 As Integer = 135
    Public Const HGM7200_PY6 As Integer = 142
    Public Const HGM7200_PY7 As Integer = 152
    Public Const HGM7200_PY8 As Integer = 259
    Public Const HGM7200_PY9 As Integer = 277
    Public Const HGM7200_PY10 As Integer = 504
    Public Const HGM7200_PY11 As Integer = 684
    Public Const HGM7200_PY12 As Integer = 870
    Public Const HGM7200_PY13 As Integer = 880
    Public Const HGM7200_PY14 As Integer = 890
    Public Const HGM7200_PY15 As Integer = 900
    Public Const HGM7200_PY16 As Integer = 919
    Public Const HGM7200_PY17 As Integer = 934
    Public Const HGM7200_PY18 As Integer = 958
    Public Const HGM7200_PY19 As Integer = 1062
    Public Const HGM7200_PY20 As Integer = 1068
    Public Const HGM7200_PY21 As Integer = 1158
    Public Const HGM7200_PY22 As Integer = 1183
    Public Const HGM7200_PY23 As Integer = 1247
    Public Const HGM7200_PY24 As Integer = 1307
    Public Const HGM7200_PY25 As Integer = 1549
    Public Const HGM7200_PY26 As Integer = 1583
    Public Const HGM7200_PY27 As Integer = 2021
    Public Const HGM7200_PY28 As Integer = 2459
    Public Const HGM7200_PY29 As Integer = 2463
    Public Const PY_SUM As Integer = 2463
    Public Config_string As _Config_string  '配置信息字符串
    ''' <summary>
    ''' InitStr has 7 entries, and InitValue(6) also has 7 slots (0 to 6), so the same index matches
    ''' a name to its value.
    ''' </summary>
    Public InitStr() As String = {"模块", "语言", "端口", "技术员1", "技术员2", "工程师", "Update"} '初始化配置信息字符串
    Public InitValue(6) As String   '初始化配置信息值
    ''' <summary>
    ''' Bounds (1, 1) give a 2×2 grid, indices 0 to 1 in each dimension.
    ''' </summary>
    Public OperatePW(,) As String = New String(1, 1) {}  '密码
    Public OperatePower As Byte   '权限
    Public CloseForm As String
    Public USB_Com As Boolean
    Public KeyName As String  '按键名称
    ''' <summary>
    ''' Both selection flags start at &amp;H01 rather than 0.
    ''' </summary>
    Public RemoteContorlFlag As Byte = &H01     '遥控选择
    Public CancelFlag As Byte = &H01   '取消选择
    Public ContorlType As UShort  '遥控类型
    Public SpeedFlag As Boolean = True  '速度标志 true-正 false-反
    Public ActionType() As String   '动作类型 
    Public ControlTypeFlag As Boolean = False  '调速或调压标志
    Public SensorIndex As Byte '传感器序号
    Public InputIndex As Byte  '输入口序号
    Public ByteNum As String = ""  '字节序号
    '--------------
    Public Wi As Short = 0
    Public Si As Short = 0
    Public Oi As Short = 0
    Public Qi As Short = 0
    Public ReturnFlag As Boolean
    Public LanguageNameStr As String '语言名字
    Public LanguagePath As String '语言路径
    ''' <summary>
    ''' Explicit values: 简体中文 = 0, 英文 = 1 and 繁体中文 = 2.
    ''' </summary>
    Public Enum Language As Integer '语言说明
        简体中文 = 0
        英文 = 1
        繁体中文 = 2
    End Enum
    Public WriteChinese As Boolean
    Public WriteOther As Boolean
    ''' <summary>
    ''' Starts True, unlike the other write flags, which default to False.
    ''' </summary>
    Public WriteZiKuFlag As Boolean = True '写字库标志  
    Public ConfigIndex As Byte
    Public WStrWordUcodeFlag As Boolean   '标签汉字unicode码标志
    Public IfWriteConfig As Boolean  '是否为一键配置中写入控制器的参数
    ''' <summary>
    ''' A value type with 76 String fields, in this order: 5 sensors, 12 digital inputs, 3
    ''' maintenance alarms, 16 expansion inputs, 20 AIN24 sensors and 20 functions. Each field is
    ''' Nothing until it is set, and assigning Config_string to a variable copies all of them.
    ''' </summary>
    Structure _Config_string
        Public 传感器1字符串 As String
        Public 传感器2字符串 As String
        Public 传感器3字符串 As String
        Public 传感器4字符串 As String
        Public 传感器5字符串 As String
        Public 开关量输入口1显示字符串 As String
        Public 开关量输入口2显示字符串 As String
        Public 开关量输入口3显示字符串 As String
        Public 开关量输入口4显示字符串 As String
        Public 开关量输入口5显示字符串 As String
        Public 开关量输入口6显示字符串 As String
        Public 开关量输入口7显示字符串 As String
        Public 开关量输入口8显示字符串 As String
        Public 开关量输入口9显示字符串 As String
        Public 开关量输入口10显示字符串 As String
        Public 开关量输入口11显示字符串 As String
        Public 开关量输入口12显示字符串 As String
        Public 维护1报警显示字符串 As String
        Public 维护2报警显示字符串 As String
        Public 维护3报警显示字符串 As String
        Public 扩展输入口1显示字符串 As String
        Public 扩展输入口2显示字符串 As String
        Public 扩展输入口3显示字符串 As String
        Public 扩展输入口4显示字符串 As String
        Public 扩展输入口5显示字符串 As String
        Public 扩展输入口6显示字符串 As String
        Public 扩展输入口7显示字符串 As String
        Public 扩展输入口8显示字符串 As String
        Public 扩展输入口9显示字符串 As String
        Public 扩展输入口10显示字符串 As String
        Public 扩展输入口11显示字符串 As String
        Public 扩展输入口12显示字符串 As String
        Public 扩展输入口13显示字符串 As String
        Public 扩展输入口14显示字符串 As String
        Public 扩展输入口15显示字符串 As String
        Public 扩展输入口16显示字符串 As String
        Public 扩展AIN24模块1可编程传感器15显示字符串 As String
        Public 扩展AIN24模块1可编程传感器16显示字符串 As String
        Public 扩展AIN24模块1可编程传感器17显示字符串 As String
        Public 扩展AIN24模块1可编程传感器18显示字符串 As String
        Public 扩展AIN24模块1可编程传感器19显示字符串 As String
        Public 扩展AIN24模块1可编程传感器20显示字符串 As String
        Public 扩展AIN24模块1可编程传感器21显示字符串 As String
        Public 扩展AIN24模块1可编程传感器22显示字符串 As String
        Public 扩展AIN24模块1可编程传感器23显示字符串 As String
        Public 扩展AIN24模块1可编程传感器24显示字符串 As String
        Public 扩展AIN24模块2可编程传感器15显示字符串 As String
        Public 扩展AIN24模块2可编程传感器16显示字符串 As String
        Public 扩展AIN24模块2可编程传感器17显示字符串 As String
        Public 扩展AIN24模块2可编程传感器18显示字符串 As String
        Public 扩展AIN24模块2可编程传感器19显示字符串 As String
        Public 扩展AIN24模块2可编程传感器20显示字符串 As String
        Public 扩展AIN24模块2可编程传感器21显示字符串 As String
        Public 扩展AIN24模块2可编程传感器22显示字符串 As String
        Public 扩展AIN24模块2可编程传感器23显示字符串 As String
        Public 扩展AIN24模块2可编程传感器24显示字符串 As String
        Public 函数1显示字符串 As String
        Public 函数2显示字符串 As String
        Public 函数3显示字符串 As String
        Public 函数4显示字符串 As String
        Public 函数5显示字符串 As String
        Public 函数6显示字符串 As String
        Public 函数7显示字符串 As String
        Public 函数8显示字符串 As String
        Public 函数9显示字符串 As String
        Public 函数10显示字符串 As String
        Public 函数11显示字符串 As String
        Public 函数12显示字符串 As String
        Public 函数13显示字符串 As String
        Public 函数14显示字符串 As String
        Public 函数15显示字符串 As String
        Public 函数16显示字符串 As String
        Public 函数17显示字符串 As String
        Public 函数18显示字符串 As String
        Public 函数19显示字符串 As String
        Public 函数20显示字符串 As String
    End Structure

    Public WriteSync As Boolean = False  '同步标志
    ''' <summary>
    ''' ConfigControl is created at module start, but MonitoringControl is Nothing until it is
    ''' assigned.
    ''' </summary>
    Public ConfigControl As Controller = New Controller    '配置参数控制器
    Public MonitoringControl As Controller  '监控数据控制器
    Public NowWriteZK As Boolean = False '读写汉字标志--只有写完汉字后才能同步
    Public Click_OnLineUpdate As Boolean = False '在线升级标志   

    ''' <summary>
    ''' Because fr is WithEvents, assigning a new Form to fr moves this handler over to the new
    ''' instance automatically.
    ''' </summary>
    Public Sub fr_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr.MouseEnter '窗体鼠标进入事件
    End Sub

    Public FlexSensor As FlexibleSensor_Num

    ''' <summary>
    ''' Values 0 to 19 follow the same names and order as the 20 AIN24 string fields in
    ''' _Config_string, and 总数 = 20 is their count.
    ''' </summary>
    Public Enum FlexibleSensor_Num As Integer
        扩展AIN24模块1可编程传感器15 = 0
        扩展AIN24模块1可编程传感器16 = 1
        扩展AIN24模块1可编程传感器17 = 2
        扩展AIN24模块1可编程传感器18 = 3
        扩展AIN24模块1可编程传感器19 = 4
        扩展AIN24模块1可编程传感器20 = 5
        扩展AIN24模块1可编程传感器21 = 6
        扩展AIN24模块1可编程传感器22 = 7
        扩展AIN24模块1可编程传感器23 = 8
        扩展AIN24模块1可编程传感器24 = 9
        扩展AIN24模块2可编程传感器15 = 10
        扩展AIN24模块2可编程传感器16 = 11
        扩展AIN24模块2可编程传感器17 = 12
        扩展AIN24模块2可编程传感器18 = 13
        扩展AIN24模块2可编程传感器19 = 14
        扩展AIN24模块2可编程传感器20 = 15
        扩展AIN24模块2可编程传感器21 = 16
        扩展AIN24模块2可编程传感器22 = 17
        扩展AIN24模块2可编程传感器23 = 18
        扩展AIN24模块2可编程传感器24 = 19
        总数 = 20
    End Enum

    Public ReadAIN24Flag As Boolean = False '读取扩展AIN24模块标志
    ''' <summary>
    ''' AIN24_RValue has 24 elements (0 to 23), and AIN24_RXishu has 25 (0 to 24).
    ''' </summary>
    Public AIN24_RValue(23) As UShort '电阻采集值
    Public AIN24_RXishu(24) As UShort  '电阻系数

    Public FirstConnect As Boolean '第一次连接控制器标志
    Public isLoadPictrue As Boolean
    Public CurrentMonitorModuleName As String
    Public CurrentMonitorModuleVer As String
    Public ErrorFunNumFlag As Boolean = False '错误 设置了可选择的数字输入口输入功能出错标志
    ''' <summary>
    ''' An upper bound of 9 gives 10 elements.
    ''' </summary>
    Public AIN24_15_19(9) As UShort  '远程写入新添加的传感器操作
    Public OtherContr As Boolean '配置时设置其他控制器参数

End Module
