''' <summary>
''' HAT530P 的数据区。WorkNum、ReadValueFlag 用 SmartGen.Common 的（主程序设置），此处不另设。
''' </summary>
Public Module Define_530P
    ''' <summary>
    ''' 寄存器地址由本模块选定（代码中没有 530P 的地址）：沿用 520N 的布局，
    ''' 定时器 1000（12 字）、系统 1100（23 字）、模块 1600（6 字），实时数据 0（43 字），校准 2000（14 字）。
    ''' </summary>
    Public Const Addr_Timers As UShort = 1000
    Public Const Addr_System As UShort = 1100
    Public Const Addr_Module As UShort = 1600
    Public Const Addr_RealTime As UShort = 0
    Public Const Addr_Adjust As UShort = 2000

    Public BigConfig_Timers As BigConfig
    Public BigConfig_System As BigConfig
    Public BigConfig_Module As BigConfig

    Public IFWriteContrPassword As Boolean
    Public InPWAlert As New InPW

    ''' <summary>实时数据 43 字：5-10 一路电压，16-21 二路电压，27/28 一路/二路正常延时，36 版本</summary>
    Public RealTimeData(42) As UShort
    ''' <summary>校准系数 14 字（2000-2013）</summary>
    Public JZSJData(13) As UShort
    ''' <summary>待写的校准值，从 ComCmd.WriteJZData 起逐个写入</summary>
    Public JZDataBuf() As Long
    ''' <summary>ReadWriteData 读到的数据，长度正好为所读字数</summary>
    Public InData() As UShort
End Module
