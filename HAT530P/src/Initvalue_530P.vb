''' <summary>
''' Builds the factory-default word tables and the three parameter blocks that the forms read and
''' edit, so SetInitvalue must run before any form touches BigConfig_Timers, BigConfig_System or
''' BigConfig_Module. The literal lists are copied into fixed arrays of 12, 23 and 6 words. Each
''' block's size is taken as UBound + 1 of its array, so the block always has as many words as its
''' default table. Calling SetInitvalue again replaces all three blocks, and any values read from
''' the controller or a file are lost.
''' </summary>
Public Module Initvalue_530P
    Public InitValue_Config_Timers(11) As UShort
    Public InitValue_Config_System(22) As UShort
    Public InitValue_Config_Module(5) As UShort

    ''' <summary>
    ''' 出厂默认值（与主程序 HAT520N/530N 表的参数顺序相同），再按块建立 BigConfig。
    ''' </summary>
    Public Sub SetInitvalue()
        '定时器：一路/二路异常延时、开机、停机、合闸、分闸、过转换、转换间隔、自投自复、保留
        Dim Timers() As UShort = {5, 5, 1, 90, 5, 5, 0, 1, 1, 10, 1, 5}
        '系统：供电系统、额定电压、额定频率(0.1Hz)、过压、保留、欠压、过频、欠频、缺相、逆相序
        Dim Sys() As UShort = {0, 230, 500, 1, 115, 113, 3, 1, 75, 77, 3, 0, 110, 104, 3, 0, 90, 96, 3, 1, 0, 1, 1}
        '模块：优先级、地址、自动/手动、分断位、保留、上电等待
        Dim Mdl() As UShort = {0, 1, 0, 0, 0, 0}
        Timers.CopyTo(InitValue_Config_Timers, 0)
        Sys.CopyTo(InitValue_Config_System, 0)
        Mdl.CopyTo(InitValue_Config_Module, 0)

        BigConfig_Timers = New BigConfig(InitValue_Config_Timers, Addr_Timers, UBound(InitValue_Config_Timers) + 1, "Config_Timers")
        BigConfig_System = New BigConfig(InitValue_Config_System, Addr_System, UBound(InitValue_Config_System) + 1, "Config_System")
        BigConfig_Module = New BigConfig(InitValue_Config_Module, Addr_Module, UBound(InitValue_Config_Module) + 1, "Config_Module")
    End Sub
End Module
