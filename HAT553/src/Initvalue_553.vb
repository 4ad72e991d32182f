''' <summary>
''' HAT553 / HAT552 的出厂缺省值。每块一个数组，元素个数就是该块的字数；
''' 3200 块第 2、3 字是第二输出口（有效类型、功能）。
''' </summary>
Module Initvalue_553
    Public Sub SetInitvalue()
        ' Each call replaces all seven blocks with new objects initialised from these arrays. The
        ' 2000 block gets 31 words, one per element.
        BigConfig_2000 = NewBlock(New UShort() {10, 5, 10, 5, 0, 0, 0, 220, 1, 120, 115, 0, 1, 80, 85, 0, 500, 1, 110, 104, 0, 1, 90, 96, 0, 1, 1, 0, 100, 100, 0}, Addr_Config_2000, "Config_2000")
        BigConfig_2200 = NewBlock(New UShort() {50, 50, 1, 0, 10, 10, 0, 0, 1, 1, 0, 0}, Addr_Config_2200, "Config_2200")
        BigConfig_2400 = NewBlock(New UShort() {1, 5}, Addr_Config_2400, "Config_2400")
        BigConfig_2600 = NewBlock(New UShort() {0, 0, 0, 1, 1, 0, 0, 30, 4095, 65535, 65535, 65535, 65535, 65535, 65535}, Addr_Config_2600, "Config_2600")
        BigConfig_3000 = NewBlock(New UShort() {0, 0}, Addr_Config_3000, "Config_3000")
        BigConfig_3200 = NewBlock(New UShort() {0, 1, 0, 0, 0, 0, 0, 0}, Addr_Config_3200, "Config_3200")
        BigConfig_3400 = NewBlock(New UShort() {1, 0, &H4D2, 2, 2, 0, 0, 0}, Addr_Config_3400, "Config_3400")
    End Sub

    Private Function NewBlock(ByVal Values() As UShort, ByVal Addr As UShort, ByVal Name As String) As BigConfig
        ' The word count comes from the array itself, so it can never disagree with the number of
        ' defaults given.
        Return New BigConfig(Values, Addr, Values.Length, Name)
    End Function
End Module
