''' <summary>
''' Reads the device's event log into the shared EventRecord array, and can clear it. ReadEventlogF
''' first reads two registers at EventAddr, the record count and an index. It then reads all
''' 13-register records from EventAddr + 2 and decodes each through the Event_Index offsets and the
''' text tables passed to GetDisplayStr. Finally it reorders the array and raises ReadOverEvent.
''' ClearEvent writes zero to those same two registers and raises Clear_Event. A failed second read
''' returns False after the ReDim, leaving EventRecord sized but unfilled, so callers should use it
''' only after ReadOverEvent.
''' </summary>
Module Mod_Event
    Public Const EventAddr As UInteger = 10000
    Public EventRecord() As _EventRecord
    Public Structure _EventRecord
        Public EventType As String
        Public EventItem As String
        Public EventTime As String
        Public VA1 As String
        Public VB1 As String
        Public VC1 As String
        Public VA2 As String
        Public VB2 As String
        Public VC2 As String
        Public Frequency1 As String
        Public Frequency2 As String
        Public VoltStatus1 As String
        Public VoltStatus2 As String
    End Structure
    ''' <summary>
    ''' Word offsets within one 13-register record. In several words the low and high bytes hold
    ''' separate fields.
    ''' </summary>
    Public Enum Event_Index As Integer
        事件 = 0
        年月 = 1
        日时 = 2
        分秒 = 3
        VA1 = 4
        VB1 = 5
        VC1 = 6
        VA2 = 7
        VB2 = 8
        VC2 = 9
        频率1 = 10
        频率2 = 11
        S1S2电压情况 = 12
    End Enum
    Public Event ReadOverEvent()
    Public Event Clear_Event()
    ''' <summary>
    ''' Event_Type tables are indexed by the event word's high byte and the _Info tables by its low
    ''' byte. Each table has _C, _TW and _E variants that are passed together to GetDisplayStr.
    ''' </summary>
    Public Event_Type_C() As String = {"动作事件", "警告事件", "故障事件", "操作事件"}
    Public Event_Type_TW() As String = {"動作事件", "警告事件", "故障事件", "操作事件"}
    Public Event_Type_E() As String = {"Action Event", "Warn Event", "Fault Event", "Operation Event"}
    Public 动作_Info_C() As String = {"A电源合闸输出", "B电源合闸输出", "分闸输出", "发电机组开机", "发电机组A开机", "发电机组B开机", "发电机组停机", "发电机组A停机", "发电机组B停机", "自动模式", "手动模式", "手柄操作", "保留", "保留", "保留"}
    Public 动作_Info_TW() As String = {"A電源合閘輸出", "B電源合閘輸出", "分閘輸出", "發電機組開機", "發電機組A開機", "發電機組B開機", "發電機組停機", "發電機組A停機", "發電機組B停機", "自動模式", "手動模式", "手柄操作", "保留", "保留", "保留"}
    Public 动作_Info_E() As String = {"Closing A", "Closing B", "Opening", "Genset Start", "Genset A Start", "Genset B Start", "Genset Stop", "Genset A Stop", "Genset B Stop", "Auto Mode", "Manual Mode", "HandShank", "Reserved", "Reserved", "Reserved"}
    Public 警告_Info_C() As String = {"强制分断警告报警"}
    Public 警告_Info_TW() As String = {"強制分斷警告報警"}
    Public 警告_Info_E() As String = {"Forced Open Warn"}
    Public 故障_Info__C() As String = {"A电源合闸失败", "A电源分闸失败", "B电源合闸失败", "B电源分闸失败", "强制分断故障报警", "发电机组A故障", "发电机组B故障", "开关脱扣报警", "AB同时合闸故障", "重合闸故障"}
    Public 故障_Info_TW() As String = {"A電源合閘失敗", "A電源分閘失敗", "B電源合閘失敗", "B電源分閘失敗", "強制分斷故障報警", "發電機組A故障", "發電機組B故障", "開關脫扣報警", "AB同時合閘故障", "重合閘故障"}
    Public 故障_Info_E() As String = {"A Failed to Close ", "A Failed to Open ", "B Failed to Close ", "B Failed to Open ", "Forced Open Fault", "Genset A Fault", "Genset B Fault", "Switch Trip Alarm", "Simult. Dual Close", "Reclose Fault"}
    ''' <summary>
    ''' Volt_status1 tables take the low byte of the S1S2电压情况 word, and Volt_status2 tables take its
    ''' high byte.
    ''' </summary>
    Public Volt_status1_C() As String = {"A电源正常鉴别", "A电源异常鉴别", "A电源电压正常", "A电源电压无", "A电源电压过高", "A电源电压过低", "A电源频率过高", "A电源频率过低", "A电源缺相", "A电源逆相序"}
    Public Volt_status1_TW() As String = {"A电源正常鑒別", "A电源異常鑒別", "A电源電壓正常", "A电源無電壓", "A电源電壓過高", "A电源電壓過低", "A电源頻率過高", "A电源頻率過低", "A电源欠相", "A电源逆相序"}
    Public Volt_status1_E() As String = {"A Available", "A Unavailable", "A Available", "A Blackout", "A Over Volt", "A Under Volt", "A Over Freq ", "A Under Freq", "A Loss Of Phase", "A Phase Seq Wrong"}
    Public Volt_status2_C() As String = {"B电源正常鉴别", "B电源异常鉴别", "B电源电压正常", "B电源电压无", "B电源电压过高", "B电源电压过低", "B电源频率过高", "B电源频率过低", "B电源缺相", "B电源逆相序"}
    Public Volt_status2_TW() As String = {"B电源正常鑒別", "B电源異常鑒別", "B电源電壓正常", "B电源無電壓", "B电源電壓過高", "B电源電壓過低", "B电源頻率過高", "B电源頻率過低", "B电源欠相", "B电源逆相序"}
    Public Volt_status2_E() As String = {"B Available", "B Unavailable", "B Available", "B Blackout", "B Over Volt", "B Under Volt", "B Over Freq ", "B Under Freq", "B Loss Of Phase", "B Phase Seq Wrong"}
    Public Function ReadEventlogF() As Boolean
        Dim i, numofRec, addr, index, quantity As Short
        ' Function code 3 reads two words: InData(0) is the record count and InData(1) is the
        ' index used to reorder records further down.
        If Not ReadWriteData(SmartGen.Common.ModAddr, 3, EventAddr, 2, 0, -1, 100) Then Return False
        numofRec = InData(0)
        index = InData(1)
        If numofRec = 0 Then
            ' With zero records the array is empty, and ReadOverEvent is not raised.
            ReDim EventRecord(-1)
            Return True
        End If
        ReDim EventRecord(numofRec - 1)
        quantity = 13
        ' All records are read in one call of 13 registers each, so 10 records need 130
        ' registers; ReadWriteData splits a read into frames of at most 93 (USB) or 120.
        If Not ReadWriteData(SmartGen.Common.ModAddr, 3, EventAddr + 2, quantity * numofRec, 0, 10, 90) Then Return False
        i = 0
        addr = 0
        Do While (addr <= numofRec * quantity - 1)
            ' Example: an event word of 0x0203 gives type 2, a fault, and item 3 from the fault
            ' table, "B Failed to Open".
            EventRecord(i).EventType = GetDisplayStr(Event_Type_C, Event_Type_TW, Event_Type_E, InData(addr + Event_Index.事件) >> 8)
            ' Only types 0, 1 and 2 set EventItem; any other type leaves it Nothing.
            Select Case InData(addr + Event_Index.事件) >> 8
                Case 0
                    EventRecord(i).EventItem = GetDisplayStr(动作_Info_C, 动作_Info_TW, 动作_Info_E, InData(addr + Event_Index.事件) And 255)
                Case 1
                    EventRecord(i).EventItem = GetDisplayStr(警告_Info_C, 警告_Info_TW, 警告_Info_E, InData(addr + Event_Index.事件) And 255)
                Case 2
                    EventRecord(i).EventItem = GetDisplayStr(故障_Info__C, 故障_Info_TW, 故障_Info_E, InData(addr + Event_Index.事件) And 255)
            End Select
            ' The low byte of 年月 is the two-digit year and the high byte is the month. 日时 gives
            ' day then hour, and 分秒 gives minute then second. Right(...,2) keeps only the last two
            ' digits, so a byte of 123 shows as 23.
            EventRecord(i).EventTime = "20" + "" + Right(Format(InData(addr + Event_Index.年月) And 255, "00"), 2) + "-" + Right(Format(InData(addr + Event_Index.年月) >> 8, "00"), 2) + "-" + Right(Format(InData(addr + Event_Index.日时) And 255, "00"), 2) + " " + Right(Format(InData(addr + Event_Index.日时) >> 8, "00"), 2) + ":" + Right(Format(InData(addr + Event_Index.分秒) And 255, "00"), 2) + ":" + Right(Format(InData(addr + Event_Index.分秒) >> 8, "00"), 2)
            ' Voltages are kept as the raw register value converted to text, with no scaling.
            EventRecord(i).VA1 = InData(addr + Event_Index.VA1)
            EventRecord(i).VB1 = InData(addr + Event_Index.VB1)
            EventRecord(i).VC1 = InData(addr + Event_Index.VC1)
            EventRecord(i).VA2 = InData(addr + Event_Index.VA2)
            EventRecord(i).VB2 = InData(addr + Event_Index.VB2)
            EventRecord(i).VC2 = InData(addr + Event_Index.VC2)
            ' Frequency registers hold tenths, so 501 becomes "50.1".
            EventRecord(i).Frequency1 = Format(InData(addr + Event_Index.频率1) / 10, "0.0")
            EventRecord(i).Frequency2 = Format(InData(addr + Event_Index.频率2) / 10, "0.0")
            EventRecord(i).VoltStatus1 = GetDisplayStr(Volt_status1_C, Volt_status1_TW, Volt_status1_E, InData(addr + Event_Index.S1S2电压情况) And 255)
            EventRecord(i).VoltStatus2 = GetDisplayStr(Volt_status2_C, Volt_status2_TW, Volt_status2_E, InData(addr + Event_Index.S1S2电压情况) >> 8)
            i = i + 1
            addr += quantity
        Loop
        ' With fewer than 49 records the whole array is reversed. With 49 or more, a nonzero index
        ' splits it: for 50 records and index 3, entries 0 to 2 are reversed among themselves and
        ' entries 3 to 49 likewise.
        If numofRec < 49 Then
            Array.Reverse(EventRecord)
        Else
            If index = 0 Then
                Array.Reverse(EventRecord)
            Else
                Array.Reverse(EventRecord, 0, index)
                Array.Reverse(EventRecord, index, numofRec - index)
            End If
        End If
        ' Raised only after every record has been decoded and reordered.
        RaiseEvent ReadOverEvent()
        Return True
    End Function
    Public Function ClearEvent() As Boolean
        ' Function code 6 writes zero to the register that ReadEventlogF reads as the record
        ' count.
        If Not ReadWriteData(0, 6, EventAddr, 0, 0, -1, 100) Then Return False '写事件地址清零
        ' Zeroes the index register as well; Clear_Event is raised only if both writes succeed.
        If Not ReadWriteData(0, 6, EventAddr + 1, 0, 0, -1, 100) Then Return False
        RaiseEvent Clear_Event()
        Return True
    End Function
End Module
