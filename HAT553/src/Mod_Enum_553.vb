''' <summary>
''' HAT553 / HAT552 的寄存器起始地址
''' </summary>
Module Mod_Enum_553
    Public Addr_JianKong As UShort = 0
    Public Addr_Monitor As UShort = 1000
    Public Addr_Config_2000 As UShort = 2000
    Public Addr_Config_2200 As UShort = 2200
    Public Addr_Config_2400 As UShort = 2400
    Public Addr_Config_2600 As UShort = 2600
    Public Addr_Config_3000 As UShort = 3000
    Public Addr_Config_3200 As UShort = 3200
    Public Addr_Config_3400 As UShort = 3400
    Public Addr_Adjust_9000 As UShort = 9000
    Public Addr_ModuleInfo As UShort = 9900
    ''' <summary>遥控线圈（功能码 5）</summary>
    Public Addr_Fun_05 As UShort = 15000

    ''' <summary>3400 块中的字</summary>
    Enum ConfigIndex_553
        ''' <summary>
        ''' WorkMain_553 adds this offset to Addr_Config_3400, so the slave address is written to
        ''' register 3400.
        ''' </summary>
        Address = 0
    End Enum
End Module
