''' <summary>
''' Holds the program's shared state as public module fields that any code can read or write: raw
''' data buffers, seven configuration block objects, the event record and display curve structures,
''' and the curve-setting selections. The BigConfig fields are declared without New, so they are
''' Nothing until SetInitvalue creates them, and that call has to come before any use. Array bounds
''' are upper indexes, so RealTimeData(75) holds 76 words, the same count as Monitor.总数, and
''' ModuleData(19) holds 20, the same as ModuleInfo.总数.
''' </summary>
Module Define_553V
    Public ContrPassword As UShort = 318

    Public InPWAlert As New InPW
    Public IFWriteContrPassword As Boolean
    Public Tmr_Rxd_Flag As Boolean
    Public RealTimeData(75) As UShort
    Public RealTimeByteData(7) As UShort
    Public ModuleData(19) As UShort
    ''' <summary>
    ''' Declared with no bounds, so InData is Nothing until some code assigns or ReDims it.
    ''' </summary>
    Public InData() As UShort
    Public ReadModdataCount As Integer
    Public ModPassword As UShort

    Public BigConfig_2000 As BigConfig
    Public BigConfig_2200 As BigConfig
    Public BigConfig_2400 As BigConfig
    Public BigConfig_2600 As BigConfig
    Public BigConfig_3000 As BigConfig
    Public BigConfig_3200 As BigConfig
    Public BigConfig_3400 As BigConfig

    ''' <summary>
    ''' Each of these three arrays has fourteen elements, the same count as Adjust.总数.
    ''' </summary>
    Public JZSJData(13) As UShort
    Public JZDataBuf(13) As Long
    Public JZCSData(13) As UShort


    Public Const EventAddr As UInt32 = 10000  '事故记录地址
    Public Const EventCount As UShort = 398 '事件记录的数量


    Public Structure _EventRecord
        Dim EventType As String
        Dim EventItem As String
        Dim EventDate As String
        Dim EventTime As String
        Dim 市电UAB As String
        Dim 市电UBC As String
        Dim 市电UCA As String
        Dim 市电频率 As String
        Dim 发电UAB As String
        Dim 发电UBC As String
        Dim 发电UCA As String
        Dim 发电频率 As String
        Dim A相电流 As String
        Dim B相电流 As String
        Dim C相电流 As String
        Dim 水温温度值 As String
        Dim 油压值 As String
        Dim 液位值 As String
        Dim 转速 As String
        Dim 电池电压 As String
        Dim 有功功率 As String
    End Structure
    ''' <summary>
    ''' Starts as Nothing because no size is set here, even though EventCount gives 398 records.
    ''' </summary>
    Public EventRecord() As _EventRecord

    Public Structure _Config_string
        Dim 控制器描述1 As String
        Dim 控制器描述2 As String
    End Structure
    Public Config_string As _Config_string


    Public Structure Curve
        Dim Points() As Point
    End Structure
    Public DisCurve As Curve

    Public Structure _CurveDefine
        Dim Curve_Pro As Boolean '是否显示隐藏的设定曲线
        Dim Curve_Pro_BaseX As Integer '隐藏的设定曲线的象素基点X
        Dim Curve_Pro_BaseY As Integer '隐藏的设定曲线的象素基点Y
        Dim Curve_Type As _Curve_Type '当前设置的是温度曲线(0)、油压曲线(1)还是液位曲线(2)
        Dim Curve_User As Boolean
        Dim Curve_DefineName As _Curve_DefineName '自定义曲线类型
        Dim Curve_Index As Byte '曲线索引
        Dim Curve_Name As String '曲线的名字
        Dim Curve_Caption As String
    End Structure

    Public CurveDefine As _CurveDefine
    Enum _Curve_Type
        温度 = 0
        油压 = 1
        液位 = 2
    End Enum
    Enum _Curve_DefineName
        自定义电阻曲线 = 0
        自定义4_20mA = 1
        自定义0_5V = 2
        自定义电流电压曲线 = 3
    End Enum
End Module
