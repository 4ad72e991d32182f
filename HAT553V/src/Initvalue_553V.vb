''' <summary>
''' Fills seven default-value arrays, one per configuration block, and wraps each one in a BigConfig
''' object stored in the shared fields of Define_553V. SetInitvalue has to run before any
''' BigConfig_xxxx field is read, because those fields are Nothing until it assigns them. Each array
''' is sized to its block's 总数 count in Mod_Enum_553V, and its index follows that block's enum, so
''' InitValue_Config_2000(Config_2000.额定电压), which is index 7, holds the default 220. Calling
''' SetInitvalue again rewrites the arrays and replaces all seven objects.
''' </summary>
Module Initvalue_553V
    ''' <summary>
    ''' An upper bound of 30 gives 31 entries, matching Config_2000.总数; an enum that grows without
    ''' this bound being raised would leave the array, and the count passed to BigConfig, short.
    ''' </summary>
    Public InitValue_Config_2000(30) As UShort
    Public InitValue_Config_2200(11) As UShort
    Public InitValue_Config_2400(1) As UShort
    Public InitValue_Config_2600(14) As UShort
    Public InitValue_Config_3000(1) As UShort
    Public InitValue_Config_3200(7) As UShort
    Public InitValue_Config_3400(7) As UShort
    Public Sub SetInitvalue()
        ' Indexes 0 to 3 are the normal and abnormal delay times for source A and then source B,
        ' in Config_2000 order.
        InitValue_Config_2000(0) = 10
        InitValue_Config_2000(1) = 5
        InitValue_Config_2000(2) = 10
        InitValue_Config_2000(3) = 5
        InitValue_Config_2000(4) = 0
        InitValue_Config_2000(5) = 0
        InitValue_Config_2000(6) = 0
        InitValue_Config_2000(7) = 220
        InitValue_Config_2000(8) = 1
        InitValue_Config_2000(9) = 120
        InitValue_Config_2000(10) = 115
        InitValue_Config_2000(11) = 0
        InitValue_Config_2000(12) = 1
        InitValue_Config_2000(13) = 80
        InitValue_Config_2000(14) = 85
        InitValue_Config_2000(15) = 0
        InitValue_Config_2000(16) = 500
        InitValue_Config_2000(17) = 1
        InitValue_Config_2000(18) = 110
        InitValue_Config_2000(19) = 104
        InitValue_Config_2000(20) = 0
        InitValue_Config_2000(21) = 1
        InitValue_Config_2000(22) = 90
        InitValue_Config_2000(23) = 96
        InitValue_Config_2000(24) = 0
        InitValue_Config_2000(25) = 1
        InitValue_Config_2000(26) = 1
        InitValue_Config_2000(27) = 0
        InitValue_Config_2000(28) = 100
        InitValue_Config_2000(29) = 100
        InitValue_Config_2000(30) = 0

        InitValue_Config_2200(0) = 50
        InitValue_Config_2200(1) = 50
        InitValue_Config_2200(2) = 1
        InitValue_Config_2200(3) = 0
        InitValue_Config_2200(4) = 10
        InitValue_Config_2200(5) = 10
        InitValue_Config_2200(6) = 0
        InitValue_Config_2200(7) = 0
        InitValue_Config_2200(8) = 1
        InitValue_Config_2200(9) = 1
        InitValue_Config_2200(10) = 0
        InitValue_Config_2200(11) = 0

        InitValue_Config_2400(0) = 1
        InitValue_Config_2400(1) = 5

        InitValue_Config_2600(0) = 0
        InitValue_Config_2600(1) = 0
        InitValue_Config_2600(2) = 0
        InitValue_Config_2600(3) = 1
        InitValue_Config_2600(4) = 1
        InitValue_Config_2600(5) = 0
        InitValue_Config_2600(6) = 0
        InitValue_Config_2600(7) = 30
        ' Index 8 is 定时开机月选择, and indexes 9 to 14 are the reserved slots of Config_2600, all set
        ' to the UShort maximum of 65535.
        InitValue_Config_2600(8) = 4095
        InitValue_Config_2600(9) = 65535
        InitValue_Config_2600(10) = 65535
        InitValue_Config_2600(11) = 65535
        InitValue_Config_2600(12) = 65535
        InitValue_Config_2600(13) = 65535
        InitValue_Config_2600(14) = 65535

        InitValue_Config_3000(0) = 0
        InitValue_Config_3000(1) = 0

        InitValue_Config_3200(0) = 0
        InitValue_Config_3200(1) = 1
        InitValue_Config_3200(2) = 0
        InitValue_Config_3200(3) = 0
        InitValue_Config_3200(4) = 0
        InitValue_Config_3200(5) = 0
        InitValue_Config_3200(6) = 0
        InitValue_Config_3200(7) = 0

        InitValue_Config_3400(0) = 1
        InitValue_Config_3400(1) = 0
        InitValue_Config_3400(2) = &H4D2 '口令1234
        InitValue_Config_3400(3) = 2
        InitValue_Config_3400(4) = 2
        InitValue_Config_3400(5) = 0
        InitValue_Config_3400(6) = 0
        InitValue_Config_3400(7) = 0

        ' UBound plus one turns the upper index into an element count: for Config_2000, UBound is
        ' 30, so BigConfig receives 31 along with the base address 2000 from Addr_Config_2000 and
        ' the name string.
        BigConfig_2000 = New BigConfig(InitValue_Config_2000, Addr_Config_2000, UBound(InitValue_Config_2000) + 1, "Config_2000")
        BigConfig_2200 = New BigConfig(InitValue_Config_2200, Addr_Config_2200, UBound(InitValue_Config_2200) + 1, "Config_2200")
        BigConfig_2400 = New BigConfig(InitValue_Config_2400, Addr_Config_2400, UBound(InitValue_Config_2400) + 1, "Config_2400")
        BigConfig_2600 = New BigConfig(InitValue_Config_2600, Addr_Config_2600, UBound(InitValue_Config_2600) + 1, "Config_2600")
        BigConfig_3000 = New BigConfig(InitValue_Config_3000, Addr_Config_3000, UBound(InitValue_Config_3000) + 1, "Config_3000")
        BigConfig_3200 = New BigConfig(InitValue_Config_3200, Addr_Config_3200, UBound(InitValue_Config_3200) + 1, "Config_3200")
        BigConfig_3400 = New BigConfig(InitValue_Config_3400, Addr_Config_3400, UBound(InitValue_Config_3400) + 1, "Config_3400")
    End Sub
End Module
