' Reads and writes groups of 16-bit device settings, each group covering consecutive register
' addresses, and numbers the user-defined pages shown in a panel. BigConfig holds one Config per
' register. ReadConfig fills both IndataValue and ModValue from the device, so nothing differs.
' ReadModValue refreshes only ModValue, and InitValue resets IndataValue to the defaults.
' WriteConfig then sends IndataValue for every item where IndataValue and ModValue differ. Some
' named groups limit their read count or skip writes depending on RealTimeData(50).
Imports SmartGen.Common
Module ModSub
    ''' <summary>
    ''' Every control in the panel is cast to DefinePage_HGM6100N, so any other control type makes
    ''' the loop throw. Pages that are not NewPage are numbered 1, 2, 3 in panel order. NewPage
    ''' entries get a blank label and do not use up a number.
    ''' </summary>
    Public Sub SetPageID(ByRef tempFLP As FlowLayoutPanel)
        Dim m_ID As Integer

        For Each m As DefinePage_HGM6100N In tempFLP.Controls
            If m.PageType <> Enum_PageType.NewPage Then
                m_ID = m_ID + 1
                m.LblID.Text = m_ID
            Else
                m.LblID.Text = ""
            End If
        Next
    End Sub

End Module

Module UserPageDefine_HGM6100N
    Public Const PageCount As Integer = 12
    ''' <summary>
    ''' The upper bound is PageCount * 5 - 1, so the array holds 60 elements, five per page.
    ''' </summary>
    Public UserPageData() As UShort = New UShort(PageCount * 5 - 1) {}
    Public CurrentPage As DefinePage_HGM6100N
    Public CurrentRow As DefineRow_HGM6100N
End Module

Public Class BigConfig
    Private _Addr As UInteger
    Public Property Addr As UInteger
        Get
            Return _Addr
        End Get
        Set(ByVal value As UInteger)
            _Addr = value
        End Set
    End Property
    Private _Name As String
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _ReadValue As Boolean

    Public Property IfRWValue() As Boolean
        Get
            Return _ReadValue
        End Get
        Set(ByVal value As Boolean)
            _ReadValue = value
        End Set
    End Property
    Private _ConfigList As New List(Of Config)

    Public Property ConfigList() As List(Of Config)
        Get
            Return _ConfigList
        End Get
        Set(ByVal value As List(Of Config))
            _ConfigList = value
        End Set
    End Property
    ''' <summary>
    ''' InitValue must hold at least ConfigNum entries. Item i gets address BigConfigAddr + i, and
    ''' that sum must fit in UInt16. All three values start equal, so a fresh group has nothing
    ''' pending to write.
    ''' </summary>
    Public Sub New(ByVal InitValue() As UInt16, ByVal BigConfigAddr As UInteger, ByVal ConfigNum As Short, ByVal _Name As String)
        MyBase.New()
        Addr = BigConfigAddr
        Name = _Name
        For i As Integer = 0 To ConfigNum - 1
            Dim m_Config As New Config
            m_Config.InitValue = InitValue(i)
            m_Config.IndataValue = InitValue(i)
            m_Config.ModValue = InitValue(i)
            m_Config.Address = Addr + i
            ConfigList.Add(m_Config)
        Next

    End Sub
    ''' <summary>
    ''' 读取大项中的所有配置子项的目前值，也设置原始值
    ''' </summary>
    Public Function ReadConfig() As Boolean
        If Me.ConfigList Is Nothing Then
            Return False
        End If
        Dim Count As Integer = ConfigList.Count
        ' For this group the read count drops to 13 when RealTimeData(50) is below 15, and to 14
        ' when it is exactly 15.
        If Me Is BigConfig_Display_2200 Then
            If Define_6100N.RealTimeData(50) < 15 Then
                Count = 13
            ElseIf Define_6100N.RealTimeData(50) < 16 Then
                Count = 14
            End If
        End If
        ' For this group, when RealTimeData(50) is below 24, no read happens and True is returned.
        If Me Is BigConfig_6000 Then
            If Define_6100N.RealTimeData(50) < 24 Then
                Return True
            End If
        End If
        ' Function code 3 reads Count registers starting at Addr. The results are taken from
        ' InData by index, so entry i matches ConfigList item i.
        If ReadWriteData(ModAddr, 3, Me.Addr, Count, 0, -1) Then
            For i As Integer = 0 To Count - 1
                Me.ConfigList.Item(i).IndataValue = InData(i)
                Me.ConfigList.Item(i).ModValue = InData(i)
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Uses the same count rules as ReadConfig but refreshes only ModValue. Any item whose
    ''' IndataValue was edited therefore stays different and will be written by WriteConfig.
    ''' </summary>
    Public Function ReadModValue() As Boolean
        If Me.ConfigList Is Nothing Then
            Return False
        End If
        Dim Count As Integer = ConfigList.Count
        If Me Is BigConfig_Display_2200 Then
            If Define_6100N.RealTimeData(50) < 15 Then
                Count = 13
            ElseIf Define_6100N.RealTimeData(50) < 16 Then
                Count = 14
            End If
        End If
        If Me Is BigConfig_6000 Then
            If Define_6100N.RealTimeData(50) < 24 Then
                Return True
            End If
        End If
        If ReadWriteData(ModAddr, 3, Me.Addr, Count, 0, -1) Then
            For i As Integer = 0 To Count - 1
                Me.ConfigList.Item(i).ModValue = InData(i)
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 保存数值信息
    ''' </summary>
    Public Function WriteConfig(ByVal BarValue As Byte, ByVal AvgBar As Byte) As Boolean
        ' Progress advances by AvgBar / Count per item. For example, with AvgBar 20 and 10 items,
        ' item 5 shows BarValue + 10.
        Dim BarVal As Double = CType(AvgBar / ConfigList.Count, Double)
        For i As Short = 0 To ConfigList.Count - 1
            If ConfigList(i).IndataValue <> ConfigList(i).ModValue Then
                If Me Is BigConfig_1000 Then
                    ' Item 73 of this group is skipped unless IFWriteContrPassword is set.
                    If i = 73 And (Not IFWriteContrPassword) Then
                        Continue For
                    End If
                End If
                If Me Is BigConfig_IP_2500 Then
                    ' Items 6 to 11 of this group are skipped unless ComCmd.WriteMAC is set.
                    If i >= 6 And i <= 11 And (Not ComCmd.WriteMAC) Then
                        Continue For
                    End If
                End If
                If Me Is BigConfig_Display_2200 Then
                    ' Exit For ends the loop and the function returns True, so items past the
                    ' readable count are never written.
                    If i >= 13 And Define_6100N.RealTimeData(50) < 15 Then
                        Exit For
                    End If
                    If i >= 14 And Define_6100N.RealTimeData(50) < 16 Then
                        Exit For
                    End If
                End If
                If Me Is BigConfig_6000 Then
                    If Define_6100N.RealTimeData(50) < 24 Then
                        Continue For
                    End If
                End If
                ' When CancelFlag is False, the write stops at once and returns False.
                If CancelFlag Then
                    ' Function code 6 writes the single register at this item's address with its
                    ' IndataValue.
                    If Not ReadWriteData(0, 6, ConfigList(i).Address, ConfigList(i).IndataValue, 0, -1) Then
                        If MsgBox(Info(ParaSet_6100N.info_Text.写入数据失败), MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation, Nothing) = MsgBoxResult.Retry Then
                            ' On Retry, i is decremented so that Next brings it back to the same
                            ' index and the failed item is written again.
                            i -= 1
                        Else
                            Return False
                        End If
                    End If
                Else
                    Return False
                End If
            End If
            ' A skipped item reaches Continue For before this line, so it does not advance the
            ' bar.
            ProgressBar.Value = BarValue + CType(i * BarVal, Integer)
        Next
        Return True
    End Function
    ''' <summary>
    ''' 设置初始值
    ''' </summary>
    Public Sub InitValue()
        ' Only IndataValue is reset. Items whose ModValue differs from their InitValue become
        ' pending writes for WriteConfig.
        For Each m As Config In ConfigList
            m.IndataValue = m.InitValue
        Next
    End Sub
End Class
Public Class Config
    Private _Name As String

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the register address, stored as UInt16. BigConfig sets it to the group's base address
    ''' plus the item index.
    ''' </summary>
    Private _Address As UInt16

    Public Property Address() As UInt16
        Get
            Return _Address
        End Get
        Set(ByVal value As UInt16)
            _Address = value
        End Set
    End Property
    Private _InitValue As UInt16

    Public Property InitValue() As UInt16
        Get
            Return _InitValue
        End Get
        Set(ByVal value As UInt16)
            _InitValue = value
        End Set
    End Property
    Private _ModValue As UInt16

    Public Property ModValue() As UInt16
        Get
            Return _ModValue
        End Get
        Set(ByVal value As UInt16)
            _ModValue = value
        End Set
    End Property
    Private _IndataValue As UInt16

    Public Property IndataValue() As UInt16
        Get
            Return _IndataValue
        End Get
        Set(ByVal value As UInt16)
            _IndataValue = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
    End Sub

End Class
