''' <summary>
''' Declares shared state for the whole program: a display curve, the custom-curve selection,
''' real-time and calibration buffers, display strings, event and more-event history records with
''' their address constants and field-offset enums, password values and a set of BigConfig
''' variables. The module has no procedures, so every member is a Public module-level variable,
''' constant or type usable anywhere in the project without qualification. Arrays declared without a
''' bound stay Nothing until other code gives them a size.
''' </summary>
Module Define_6100N

#Region "全局配置"
    ''' <summary>
    ''' Curve is a value type, but Points is an array reference, so copying DisCurve shares one
    ''' array and a change made through either copy shows in both.
    ''' </summary>
    Public Structure Curve
        Public Points As Point()
    End Structure
    ''' <summary>
    ''' DisCurve.Points is Nothing until an array is assigned.
    ''' </summary>
    Public DisCurve As Curve
#End Region


#Region "自定义曲线"

    Public Structure _CurveDefine
        Public Sensor_Type As _Sensor_Type
        Public Sensor_Type_Specific As _Sensor_Type
        Public Curve_User As Boolean
        Public Curve_DefineName As _Curve_DefineName
        Public Curve_Index As Byte '0 --4
        Public Curve_Name As String
        Public Curve_Caption As String
    End Structure
    Public CurveDefine As _CurveDefine
    ''' <summary>
    ''' The three custom curve kinds take the values 0, 1 and 2.
    ''' </summary>
    Public Enum _Curve_DefineName
        自定义电阻曲线 = 0
        自定义4_20mA = 1
        自定义0_5V = 2

    End Enum
    ''' <summary>
    ''' The sensor types take the values 0 to 3, with the programmable type last.
    ''' </summary>
    Public Enum _Sensor_Type
        温度 = 0
        油压 = 1
        燃油位 = 2
        可编程 = 3
    End Enum

#End Region

#Region "实时数据"

    '实时数据Byte
    Public RealTimeByteData(21) As Byte
    '实时数据Word
    Public RealTimeData(212) As UInt16

#End Region

#Region "后台配置"
    Public Structure _Config_string
        Public 开关量输入口1显示字符串 As String
        Public 开关量输入口2显示字符串 As String
        Public 开关量输入口3显示字符串 As String
        Public 开关量输入口4显示字符串 As String
        Public 开关量输入口5显示字符串 As String
        Public 开关量输入口6显示字符串 As String
        Public 可编程传感器字符串 As String

    End Structure
    ''' <summary>
    ''' Config_String and Monitor_String are separate structure values, so assigning one to the
    ''' other copies all seven string fields.
    ''' </summary>
    Public Config_String As _Config_string
    Public Monitor_String As _Config_string

#End Region

#Region "校准"
    ''' <summary>
    ''' The bound 19 gives 20 elements, indices 0 to 19.
    ''' </summary>
    Public JZSJData(19) As UInt16

#End Region

#Region "冻结屏修改为更多事件"
    Public Const EventAddr As UInt32 = 10000
    Public Const EventCount As UInt16 = 398 '冻结屏50改为历史记录398
    Public Structure _EventRecord
        Public EventType As String  '事件记录 0 - 16
        Public EventItem As String
        Public EventDate As String
        Public EventTime As String
        Public MoreEvent_SmallAddr As UInt32
    End Structure
    ''' <summary>
    ''' EventRecord has no bound, so it is Nothing until it is given a size.
    ''' </summary>
    Public EventRecord() As _EventRecord
    '更多事件
    Public Structure _MoreEventRecord
        Public 发电UA As String  '0
        Public 发电UB As String  '1
        Public 发电UC As String  '2
        Public 发电UAB As String '3
        Public 发电UBC As String '4
        Public 发电UCA As String '5
        Public 发电频率 As String '6

        Public A相电流 As String
        Public B相电流 As String
        Public C相电流 As String

        Public 水温温度值 As String
        Public 油压值 As String
        Public 液位值 As String

        Public 转速 As String

        Public 电池电压 As String
        Public 有功功率 As String

    End Structure
    Public Const MoreEventAddr As UInt32 = 20000
    Public MoreEventRecord() As _MoreEventRecord
    Public MoreEventRecord_SmallAddr As UInt32
    'More Event区域内的Offset。例如下标0的Offset为8.注意：date扩展到了时和分秒。跟上位机VC有关。
    Public Enum enum_MoreEventRecord_Big
        历史记录数目
        最新记录标号
        事件
        年月
        日时
        分秒

        总数
    End Enum
    ''' <summary>
    ''' The first sixteen members follow the field order of _MoreEventRecord. The four reserved
    ''' slots have no matching field, and 总数 evaluates to 20, one past 保留4.
    ''' </summary>
    Public Enum enum_MoreEventRecord_Small
        发电UA
        发电UB
        发电UC
        发电UAB
        发电UBC
        发电UCA
        发电频率

        A相电流
        B相电流
        C相电流

        水温温度值
        油压值
        液位值

        转速

        电池电压
        有功功率
        保留1
        保留2
        保留3
        保留4
        总数
    End Enum

#End Region

#Region "6000界面相关"
    Public selectID As Integer

#End Region

    ''' <summary>
    ''' This flag defaults to False, so writing the control password is off until it is set.
    ''' </summary>
    Public IFWriteContrPassword As Boolean '是否可以写控制密码
    Public ModPassword As UInt16  '设置修改密码
    Public ContrPassword As UInt16 = 318  '默认318
    Public Tmr_Rxd_Flag As Boolean  '串口读取串口数据完毕标志
    '----------------------------------------------------其他定义---------------------------------------------------------
    Public InData() As UInt16 '写后读回的数据(通过这个数据实现对其他ini的读写)
    Public ReadModdataCount As Integer = 0 '读前51组实时数据的数组下标

#Region "接收缓存区的数据变量定义"
    Public JZDataBuf() As Int64  '校准数据，比较色差，用于比较大于100的数据色差
    Public BigConfig_1000 As BigConfig  '1000
    Public BigConfig_1106 As BigConfig
    Public BigConfig_2000 As BigConfig
    Public BigConfig_Display_2200 As BigConfig
    Public BigConfig_IP_2500 As BigConfig
    Public BigConfig_UserInput_2600 As BigConfig
    Public BigConfig_UserOutput_2700 As BigConfig
    Public BigConfig_SensorAlarm_2800 As BigConfig   '2800
    Public BigConfig_3000 As BigConfig '3000
    Public BigConfig_Strings_4000 As BigConfig  '4000
    Public BigConfig_6000 As BigConfig
#End Region

End Module
