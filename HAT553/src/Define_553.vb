''' <summary>
''' HAT553 / HAT552 的数据区。HAT553LT（HAT553V）也用这里的参数表，所以是 Public。
''' </summary>
Public Module Define_553
    Public InPWAlert As New InPW
    Public IFWriteContrPassword As Boolean

    ''' <summary>监控 1000 起 76 字</summary>
    Public RealTimeData(75) As UShort
    ''' <summary>状态字 0 起 8 字</summary>
    Public RealTimeByteData(7) As UShort
    ''' <summary>模块信息 9900 起 20 字</summary>
    Public ModuleData(19) As UShort
    ''' <summary>最近一次 Common_553.ReadWriteData 的应答，长度等于所读字数</summary>
    Public InData() As UShort

    ''' <summary>参数块，由 Initvalue_553.SetInitvalue（或 HAT553V）建立</summary>
    Public BigConfig_2000 As BigConfig
    Public BigConfig_2200 As BigConfig
    Public BigConfig_2400 As BigConfig
    Public BigConfig_2600 As BigConfig
    Public BigConfig_3000 As BigConfig
    Public BigConfig_3200 As BigConfig
    Public BigConfig_3400 As BigConfig

    ''' <summary>状态 6 逐字写入的数据（起始寄存器为 ComCmd.WriteJZData）</summary>
    Public JZDataBuf(13) As Long
    ''' <summary>状态 5 读到的校准字（9000 起 14 字），读到后 JZCSFlag 置位</summary>
    Public JZCSData(13) As UShort
    Public JZCSFlag As Boolean

    ''' <summary>要写入的新通讯地址，0 = 无</summary>
    Public WriteModaddr As UShort
    Public TestConnect As Boolean
    ''' <summary>RemoteContorlFlag = -1 时写入寄存器的值</summary>
    Public RemoteContorlValue As UShort
    Public 公共故障报警 As Boolean
    Public 公共警告报警 As Boolean
End Module
