''' <summary>
''' Creates every parameter block the program edits and assigns each to its BigConfig variable. Each
''' block is built from a word array sized by its enum's 总数, together with the block's start
''' address, its word count and its name. Only block 1000 gets a prepared array; every other block
''' starts from a new array. The last step decodes the string block into Config_String, so it has to
''' come after the string block is created.
''' </summary>
Module Initvalue_6100N
    ''' <summary>
    ''' 建立各参数块，地址与字数取自 Mod_Enum_6100N。出厂值不在代码中，除口令（ContrPassword）外都为 0。
    ''' </summary>
    Public Sub SetInitvalue()
        ' A bound of 总数 - 1 gives exactly 总数 words, so each Config_1000 member below 总数 indexes
        ' one word.
        Dim InitValue_Config_1000(Config_1000.总数 - 1) As UShort
        ' The password goes into the array before the block is built from that array.
        InitValue_Config_1000(Config_1000.口令) = ContrPassword

        BigConfig_1000 = New BigConfig(InitValue_Config_1000, Addr_Config_1000, Config_1000.总数, "Config_1000")
        BigConfig_1106 = New BigConfig(New UShort(Config_1106.总数 - 1) {}, Addr_Config_1106, Config_1106.总数, "Config_1106")
        BigConfig_2000 = New BigConfig(New UShort(Config_2000.总数 - 1) {}, Addr_Config_2000, Config_2000.总数, "Config_2000")
        BigConfig_Display_2200 = New BigConfig(New UShort(Config_Display_2200.总数 - 1) {}, Addr_Config_Display_2200, Config_Display_2200.总数, "Config_Display_2200")
        BigConfig_IP_2500 = New BigConfig(New UShort(Config_IP_2500.总数 - 1) {}, Addr_Config_IP_2500, Config_IP_2500.总数, "Config_IP_2500")
        BigConfig_UserInput_2600 = New BigConfig(New UShort(Config_UserInput_2600.总数 - 1) {}, Addr_Config_UserInput_2600, Config_UserInput_2600.总数, "Config_UserInput_2600")
        BigConfig_UserOutput_2700 = New BigConfig(New UShort(Config_UserOutput_2700.总数 - 1) {}, Addr_Config_UserOutput_2700, Config_UserOutput_2700.总数, "Config_UserOutput_2700")
        BigConfig_SensorAlarm_2800 = New BigConfig(New UShort(Config_SensorAlarm_2800.总数 - 1) {}, Addr_Config_SensorAlarm_2800, Config_SensorAlarm_2800.总数, "Config_SensorAlarm_2800")
        BigConfig_3000 = New BigConfig(New UShort(Config_3000.总数 - 1) {}, Addr_Config_3000, Config_3000.总数, "Config_3000")
        BigConfig_Strings_4000 = New BigConfig(New UShort(Config_Strings_4000.总数 - 1) {}, Addr_Cofig_Strings_4000, Config_Strings_4000.总数, "Config_Strings_4000")
        BigConfig_6000 = New BigConfig(New UShort(Config_6000.总数 - 1) {}, Addr_Cofig_6000, Config_6000.总数, "Config_6000")
        ' Reads BigConfig_Strings_4000, so it must stay after that block is created.
        Call Config_To_Strings()
    End Sub
End Module
