' Holds the program-wide shared state: configuration, real-time and name arrays, the serial port,
' the SmartGen controller objects whose events handlers can subscribe to, and the register
' addresses and block offsets that fix the layout of the configuration arrays. Other modules fill
' and read these fields directly.
Imports SmartGen
Module Define
    Public version As Integer = 0
    '当前连接的版本号，在U520中表示主控器和监控的版本号相同的值，在U300上表示主控器的版本号
    Public HAT560Version As UInt16 = 0
    '每次给U520上载的时候，要从文件的第31行开始取
    Public InitConfig() As UInt16

    Public IndataConfig() As UInt16

    Public ModConfig() As UInt16

    Public RealTimeData() As UInt16

    Public BitData As UInt16()
    '读写flag
    Public ReadWriteFlag As Boolean
    Public NOTWriteData As Boolean = False
    Public InData() As UInt16
    Public ModInfo() As UInt16
    Public COM As New IO.Ports.SerialPort
    Public WithEvents CurrentContr As SmartGen.Common
    Public WithEvents CurrentMonitorContr As SmartGen.Common
    Public inPw As SmartGen.InPW
    Public EventLog(,) As String
    Public GetName() As String
    Public GetFunName() As String
    Public GetActionName() As String
    Public GetValue() As String
    Public KeyName As String = ""
    Public ControlTypeFlag As Boolean = False
    Public Cycle_Select As Byte
    Public Onload_Select As Byte
    Public Week_Num As Byte
    Public Day_Num As Byte
    Public ZJDataTime() As UInt16
    Public JZSJData() As UInt16
    Public JZDataBuf() As UInt16

    ''' <summary>
    ''' The HAT560 configuration table has HAT560_PY1 entries in its first segment (indices 0 to 50)
    ''' and HAT560_PY2 entries in total, so the second segment holds 59 - 51 = 8 entries.
    ''' </summary>
    Public Const HAT560_PY1 As Integer = 51
    Public Const HAT560_PY2 As Integer = 59

    ''' <summary>
    ''' HAT560 寄存器地址（代码中没有给出数值，选定）：配置第一段 0-50 读写同址，第二段在 HAT560_WConfig_Addr2（100-107，
    ''' 读时加 HAT560_RConfig_InitAddr，故其为 0）；实时数据 200-219；日期时间 300-319；校准块从 CompanyJZAddr + 20 起（420-434）。
    ''' </summary>
    Public Const HAT560_RConfig_InitAddr As UInt16 = 0
    Public Const HAT560_WConfig_Addr1 As UInt16 = 0
    Public Const HAT560_WConfig_Addr2 As UInt16 = 100
    Public Const JianKongAddr As UInt16 = 200
    Public Const HAT560_Adjust_Addr As UInt16 = 300
    Public Const CompanyJZAddr As UInt16 = 400

    ''' <summary>
    ''' Each offset is built from the one before, so the declaration order must stay: 0, 12, 35, 35,
    ''' 37, giving Config_Count = 43. PY_Input equals PY_Output, so the input block is empty.
    ''' </summary>
    Public PY_Timers As UInt16 = 0
    Public PY_System As UInt16 = PY_Timers + 12
    Public PY_Input As UInt16 = PY_System + 23
    Public PY_Output As UInt16 = PY_Input + 0
    Public PY_Module As UInt16 = PY_Output + 2

    Public Config_Count As UInt16 = PY_Module + 6

    Public Return_FunNum As UInt16
    Public FirstConnect As Boolean
    ''' <summary>
    ''' Eight rows of 16 * 8 + 4 = 132 bytes each.
    ''' </summary>
    Public PicData(,) As Byte = New Byte(7, (16 * 8 + 4) - 1) {}
    Public AddrPic As UInt32 = &H803F000
End Module
