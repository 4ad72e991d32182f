' Reads an event log from the device through ReadWriteData, starting with a two-register header at
' 30000 that holds the record count and a reordering index, then one four-register header per
' record whose type code and packed date and time become display strings. Each record header opens
' a 904-register page, and its address is kept so ReadMoreEventlog_Small can later fetch the 60
' fifteen-register measurement snapshots stored after it. ReadMoreEventlog_Big must run first to
' supply that address. Both readers fill module-level arrays from the shared InData buffer, and
' ClearMoreEvent zeroes the two header registers.
Option Explicit On

Imports SmartGen
Imports SmartGen.Common

Module Mod_MoreEvent


    ''' <summary>
    ''' Header base: after reading two registers here, InData(0) is the record count and InData(1)
    ''' the split index used to reorder records; record pages begin two registers later.
    ''' </summary>
    Public Const MoreEventAddr As UInt32 = 30000

    Public MoreEventRecord_Big() As _MoreEventRecord_Big
    Public MoreEventRecord_Small() As _MoreEventRecord_Small
    Public MoreEventRecord_SmallAddr As UInt32  '选择事件的初始地址
    Public selectID As Integer  '单击日志的id

    Public Event ReadMoreOverEvent_Big()
    Public Event Clear_MoreEvent()


    Public Function ReadMoreEventlog_Big() As Boolean
        Dim RecordCount As Int16
        Dim endInt16 As Int16
        Dim StartRec As Byte


        ' Registers per record: a 4-register header plus 60 snapshots of 15 registers, so 4 + 900
        ' = 904.
        Dim pageSize As Integer = 904
        Try
            SetProgressBarValue(20)
            If Not ReadWriteData(ModAddr, 3, MoreEventAddr, 2, 0, -1, 100) Then
                Return False
            End If
            SetProgressBarValue(40)

            RecordCount = CInt(InData(0))
            endInt16 = CInt(InData(1))

            If RecordCount = 0 Then
                ReDim MoreEventRecord_Big(-1)
                Return True
            End If

            ReDim MoreEventRecord_Big(RecordCount - 1)
            ' Record n is read at 30002 + 904 × n, so record 2 starts at register 31810.
            For index As Int16 = 0 To RecordCount - 1
                If Not ReadWriteData(ModAddr, 3, CUShort(MoreEventAddr + 2 + pageSize * index), 4, 0, -1, 100) Then
                    Return False
                End If
                ' Progress starts at 50 for the first record and adds 10 per record, so the third
                ' record sets 70.
                SetProgressBarValue(40 + 10 * (index + 1))
                With MoreEventRecord_Big(index)
                    ' CByte throws for a register value above 255, and the Catch turns that into
                    ' False.
                    StartRec = CByte(InData(0))
                    .EventType = CStr(GetDisplayStr(MoreEvent_C, MoreEvent_TW, MoreEvent_E, StartRec))
                    ' Low byte then high byte: InData(1) = &H0718 gives year "24" and month "07",
                    ' and InData(2) = &H0E05 gives day "05"; the high byte of InData(2) (14)
                    ' becomes the hour below.
                    .EventDate = "20" & Right(Format(InData(1) Mod 256, "00"), 2) & "-" & Right(Format(InData(1) >> 8, "00"), 2) & "-" & Right(Format(InData(2) Mod 256, "00"), 2)
                    .EventTime = Format(InData(2) >> 8, "00") & ":" & Format(InData(3) Mod 256, "00") & ":" & Format(InData(3) >> 8, "00")
                    ' Keeps the header address so ReadMoreEventlog_Small can be passed it and skip
                    ' the 4 header registers.
                    .MoreEvent_SmallAddr = CUInt(MoreEventAddr + 2 + pageSize * index)
                End With

            Next

            SetProgressBarValue(95)

            ' With 5 or more records and a nonzero index, the two runs are reversed separately: 6
            ' records [a,b,c,d,e,f] with index 2 become [b,a,f,e,d,c].
            If RecordCount < 5 Then
                Array.Reverse(MoreEventRecord_Big)
            ElseIf endInt16 = 0 Then
                Array.Reverse(MoreEventRecord_Big)
            Else
                Array.Reverse(MoreEventRecord_Big, 0, CInt(endInt16))
                Array.Reverse(MoreEventRecord_Big, CInt(endInt16), CInt(RecordCount - endInt16))
            End If
        Catch ex As Exception
            Return False
        Finally
            ' Runs on every path, including the early False returns and the empty-log return, so
            ' handlers cannot take this event as proof of success.
            RaiseEvent ReadMoreOverEvent_Big()   '返还事件记录
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Offsets of the four registers in each record header; 总数 is the header length.
    ''' </summary>
    Public Enum enum_MoreEventRecord_Big As Integer
        事件 = 0
        年月 = 1
        日时 = 2
        分秒 = 3
        总数 = 4
    End Enum

    ''' <summary>
    ''' 某个更多事件（小部分）
    ''' </summary>
    Public Enum enum_MoreEventRecord_Small As Integer
        ''' <summary>
        ''' Register offsets inside one 15-register snapshot; 总数 is the stride between snapshots.
        ''' </summary>
        VA1 = 0
        VB1 = 1
        VC1 = 2
        VA2 = 3
        VB2 = 4
        VC2 = 5
        IA = 6
        IB = 7
        IC = 8
        频率1 = 9
        频率2 = 10
        功率因数 = 11

        功率_低位 = 12
        功率_高位 = 13
        ''' <summary>
        ''' 这里表示S1的电压情况
        ''' </summary>
        S1S2电压情况 = 14

        总数 = 15
    End Enum
    Public Structure _MoreEventRecord_Big

        ''' <summary>
        ''' 事件类型
        ''' </summary>
        Public EventType As String
        ''' <summary>
        ''' 日期(年月日)
        ''' </summary>
        Public EventDate As String
        ''' <summary>
        ''' 时间(时分秒日.)
        ''' </summary>
        Public EventTime As String

        ''' <summary>
        ''' Register address of this record's header, the argument ReadMoreEventlog_Small expects.
        ''' </summary>
        Public MoreEvent_SmallAddr As UInt32
    End Structure

    Public Structure _MoreEventRecord_Small

        Public VA1 As String
        Public VB1 As String
        Public VC1 As String
        Public VA2 As String
        Public VB2 As String
        Public VC2 As String

        Public IA As String
        Public IB As String
        Public IC As String

        Public 频率1 As String
        Public 频率2 As String

        Public 功率因数 As String
        Public 功率 As String

        ''' <summary>
        ''' Both status fields come from the single register at offset 14: low byte for S1, high
        ''' byte for S2.
        ''' </summary>
        Public S1电压情况 As String
        Public S2电压情况 As String

    End Structure

    ''' <summary>
    ''' Twelve event names indexed by the record's first header register, passed together with the
    ''' TW and E tables to GetDisplayStr.
    ''' </summary>
    Public MoreEvent_C() As String = New String() {"自动执行分闸", "自动执行S1合闸", "自动执行S2合闸", "保留", "手动操作按键分闸", "手动操作按键S1合闸", "手动操作按键S2合闸", "保留", "遥控操作按键分闸", "遥控操作按键S1合闸", "遥控操作按键S2合闸", "保留"} '简体版字库
    Public MoreEvent_TW() As String = New String() {"自動执行切離", "自動执行S1投入", "自動执行S2投入", "保留", "手動操作按键切離", "手動操作按键S1投入", "手動操作按键S2投入", "保留", "遥控操作按键切離", "遥控操作按键S1投入", "遥控操作按键S2投入", "保留"} '繁体版字库
    Public MoreEvent_E() As String = New String() {"Auto Action Open", "Auto Action S1 Close", "Auto Action S2 Close", "Reserved", "Manual Key Open", "Manual Key S1 Close", "Manual Key S2 Close", "Reserved", "Remote Key Open", "Remote Key S1 Close", "Remote Key S2 Close", "Reserved"} '英文版字库
    Public Display_Item_C() As String = New String() {"UA1", "UB1", "UC1", "UA2", "UB2", "UC2", "IA", "IB", "IC", "Fre.1", "Fre.2", "PF", "kW"}

    Public Function ReadMoreEventlog_Small(ByVal startAddr As UInt32) As Boolean
        Dim i As Int16, j As Integer
        Dim intCount As Integer = CInt(enum_MoreEventRecord_Small.总数)
        Try

            ' Reads 15 × 60 = 900 registers starting right after the 4-register record header.
            If Not ReadWriteData(ModAddr, 3, CUShort(startAddr + 4), CUShort(intCount * 60), 0, 0, 90) Then
                Return False
            End If

            ReDim MoreEventRecord_Small(59)
            For i = 0 To 59
                ' Snapshot i starts at InData(i × 15), so snapshot 2 starts at index 30.
                j = CInt(i * enum_MoreEventRecord_Small.总数)

                ' A register holding &HFFFF is shown as "0"; IIf evaluates both branches before
                ' choosing.
                MoreEventRecord_Small(i).VA1 = CStr(IIf(InData(j + 0) <> &HFFFFUS, InData(j + 0), 0))
                MoreEventRecord_Small(i).VB1 = CStr(IIf(InData(j + 1) <> &HFFFFUS, InData(j + 1), 0))
                MoreEventRecord_Small(i).VC1 = CStr(IIf(InData(j + 2) <> &HFFFFUS, InData(j + 2), 0))
                MoreEventRecord_Small(i).VA2 = CStr(IIf(InData(j + 3) <> &HFFFFUS, InData(j + 3), 0))
                MoreEventRecord_Small(i).VB2 = CStr(IIf(InData(j + 4) <> &HFFFFUS, InData(j + 4), 0))
                MoreEventRecord_Small(i).VC2 = CStr(IIf(InData(j + 5) <> &HFFFFUS, InData(j + 5), 0))

                ' Currents are in tenths: 123 becomes "12.3".
                MoreEventRecord_Small(i).IA = Format(IIf(InData(j + 6) <> &HFFFFUS, InData(j + 6), 0) / 10, "0.0")
                MoreEventRecord_Small(i).IB = Format(IIf(InData(j + 7) <> &HFFFFUS, InData(j + 7), 0) / 10, "0.0")
                MoreEventRecord_Small(i).IC = Format(IIf(InData(j + 8) <> &HFFFFUS, InData(j + 8), 0) / 10, "0.0")

                ' Frequency and power factor are in hundredths: 5000 becomes "50.00".
                MoreEventRecord_Small(i).频率1 = Format(IIf(InData(j + 9) <> &HFFFFUS, InData(j + 9), 0) / 100, "0.00")
                MoreEventRecord_Small(i).频率2 = Format(IIf(InData(j + 10) <> &HFFFFUS, InData(j + 10), 0) / 100, "0.00")

                MoreEventRecord_Small(i).功率因数 = Format(IIf(InData(j + 11) <> &HFFFFUS, InData(j + 11), 0) / 100, "0.00")
                ' Power spans two registers, high word × 65536 plus low word, passed through
                ' SharedFun.Cint32 and shown in tenths.
                MoreEventRecord_Small(i).功率 = Format((SharedFun.Cint32(CUInt(IIf(InData(j + 13) <> &HFFFFUS, InData(j + 13), 0) * 65536.0 + IIf(InData(j + 12) <> &HFFFFUS, InData(j + 12), 0))) / 10), "0.0")

                ' Because IIf evaluates both branches, GetDisplayStr is called with the byte even
                ' when the register is &HFFFF and "0" is shown.
                MoreEventRecord_Small(i).S1电压情况 = CStr(IIf(InData(j + 14) <> &HFFFFUS, GetDisplayStr(Volt_status1_C, Volt_status1_TW, Volt_status1_E, InData(j + 14) And &HFF), 0))
                MoreEventRecord_Small(i).S2电压情况 = CStr(IIf(InData(j + 14) <> &HFFFFUS, GetDisplayStr(Volt_status2_C, Volt_status2_TW, Volt_status2_E, InData(j + 14) >> 8), 0))

            Next

            SetProgressBarValue(100)

            Return True
        Catch ex As Exception
            Return False
        Finally
        End Try
    End Function


    Public Function ClearMoreEvent() As Boolean
        ' Writes 0 to the count and index registers; Clear_MoreEvent is raised only after both
        ' writes succeed.
        If Not ReadWriteData(0, 6, 30000, 0, 0, -1, 100) Then
            Return False
        End If
        If Not ReadWriteData(0, 6, 30001, 0, 0, -1, 100) Then
            Return False
        End If

        RaiseEvent Clear_MoreEvent()

        Return True
    End Function


End Module
