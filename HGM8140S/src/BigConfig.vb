' Holds a block of consecutive controller registers as a list of Config entries, each keeping an
' initial, read-in and modified value. The constructor seeds all three values from an array and
' gives entries consecutive addresses from Addr. ReadConfig and ReadModValue read the block with
' ReadWriteData code 3 and copy Define_6100N.InData into the entries, shortening or skipping the
' block depending on which shared block this is and on Define_6100N.RealTimeData(50). WriteConfig
' writes changed entries one at a time with code 6 while moving ProgressBar, and InitValue
' restores the read-in values to their initial values.
Imports System.Math
Imports NorleNix.My.Resources
Imports NorleNix.Secret
Imports NorleNix.Common


''' <summary>
'''     隶属于Define_6100N类，表示一个大配置  如 采集同步器、遥控、2100-选项1，2500 的控制设置
''' </summary>
''' <remarks></remarks>
Public Class BigConfig

    Public Property Addr As UInteger

    Public Property Name As String

    Public Property IfRWValue As Boolean

    Public Property ConfigList As New List(Of Config)

    ''' <summary>
    ''' InitValue must hold at least ConfigNum elements, and ConfigNum of zero or less leaves the
    ''' list empty. With Addr 100 and ConfigNum 3, the addresses are 100, 101 and 102.
    ''' </summary>
    Public Sub New(ByVal InitValue() As UShort, ByVal BigConfigAddr As UInt32, ByVal ConfigNum As Int16, ByVal _Name As String)
        Addr = BigConfigAddr
        Name = _Name

        '给ConfigList 各个子项赋初值
        Dim tConfig As Config

        For i As Integer = 0 To ConfigNum - 1
            tConfig = New Config
            tConfig.InitValue = InitValue(i)
            tConfig.IndataValue = InitValue(i)
            tConfig.ModValue = InitValue(i)
            tConfig.Address = Addr + i
            ConfigList.Add(tConfig)
        Next
    End Sub

    '读写控制器数据  包括读 修改值 和录入值  调用时直接赋值(更新)到结构中的修改值和录入值
    Public Function ReadConfig() As Boolean
        If ConfigList Is Nothing Then
            Return False
        End If

        Dim ConfigNum As Integer = ConfigList.Count    '子项个数

        ' Equals compares this instance with the shared block objects in Define_6100N. For the
        ' display block, when RealTimeData(50) is below 46, only the first 13 registers are read.
        If Equals(Define_6100N.BigConfig_Display_2200) AndAlso Define_6100N.RealTimeData(50) < 46 Then
            ConfigNum = 13
        End If

        ' For the 6000 block below 48, nothing is read, yet True is returned, so the entries keep
        ' their current values.
        If Equals(Define_6100N.BigConfig_6000) AndAlso Define_6100N.RealTimeData(50) < 48 Then
            Return True

        End If
        If Common_6100N.ReadWriteData(ModAddr, 3, Addr, ConfigNum, 0, -1) Then
            For j As Integer = 0 To ConfigNum - 1

                ' These checks stack, so the lowest cutoff that applies wins. At 34, entries from
                ' 80 on are skipped. At 38, only the last check applies and entries from 87 on are
                ' skipped. All ConfigNum registers are still read.
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 32 Then
                    If j >= 80 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 35 Then
                    If j >= 82 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 36 Then
                    If j >= 86 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 40 Then
                    If j >= 87 Then
                        Continue For
                    End If
                End If

                ' Both values are overwritten, so any pending edits in ModValue are lost.
                ConfigList(j).IndataValue = Define_6100N.InData(j)
                ConfigList(j).ModValue = Define_6100N.InData(j)
            Next
            Return True
        End If

        Return False
    End Function

    Public Function ReadModValue() As Boolean
        If ConfigList Is Nothing Then
            Return False
        End If

        Dim ConfigNum As Integer = ConfigList.Count    '子项个数

        If Equals(Define_6100N.BigConfig_Display_2200) AndAlso Define_6100N.RealTimeData(50) < 46 Then
            ConfigNum = 13
        End If
        If Equals(Define_6100N.BigConfig_6000) AndAlso Define_6100N.RealTimeData(50) < 48 Then
            Return True

        End If
        If Common_6100N.ReadWriteData(ModAddr, 3, Addr, ConfigNum, 0, -1) Then  '从ModAddr设备中读取 Addr地址开始的 ConfigNum 个数据
            For j As Integer = 0 To ConfigNum - 1
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 32 Then
                    If j >= 80 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 35 Then
                    If j >= 82 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 36 Then
                    If j >= 86 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 40 Then
                    If j >= 87 Then
                        Continue For
                    End If
                End If
                ' Only ModValue is refreshed, so entries that differ from IndataValue afterwards
                ' are the ones WriteConfig will send.
                ConfigList(j).ModValue = Define_6100N.InData(j)
            Next
            Return True
        End If
        Return False

    End Function

    '修改值更新到控制器 写参数使用
    Public Function WriteConfig(ByVal BarValue As Byte, ByVal AvgBar As Byte) As Boolean
        ' Factor spreads AvgBar progress units over the entries. With AvgBar 20 and 80 entries,
        ' each entry adds 0.25, so entry 40 sets BarValue + 10.
        Dim Factor As Double = AvgBar / ConfigList.Count
        '写值
        For j As Int16 = 0 To ConfigList.Count - 1

            ' Only entries whose two values differ are written. The value sent is IndataValue.
            If ConfigList(j).IndataValue <> ConfigList(j).ModValue Then

                ' Entry 73 of the 1000 block is written only when IFWriteContrPassword is set.
                If Equals(Define_6100N.BigConfig_1000) AndAlso (j = 73 And Not Define_6100N.IFWriteContrPassword) Then
                    Continue For
                End If

                '2.0及以上才能写分页
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 32 Then
                    If j >= 80 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 35 Then
                    If j >= 82 Then
                        Continue For
                    End If
                End If

                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 36 Then
                    If j >= 86 Then
                        Continue For
                    End If
                End If

                If Equals(Define_6100N.BigConfig_2000) And Define_6100N.RealTimeData(50) < 40 Then
                    If j >= 87 Then
                        Continue For
                    End If
                End If

                If Equals(Define_6100N.BigConfig_Display_2200) AndAlso Define_6100N.RealTimeData(50) < 46 Then
                    If j >= 13 Then
                        Continue For
                    End If
                End If
                If Equals(Define_6100N.BigConfig_6000) AndAlso Define_6100N.RealTimeData(50) < 48 Then
                    Continue For

                End If

                ' Entries 6 to 11 of the 2500 IP block are written only when ComCmd.WriteMAC is
                ' set.
                If Equals(Define_6100N.BigConfig_IP_2500) AndAlso (j >= 6 And j <= 11 And Not ComCmd.WriteMAC) Then
                    Continue For
                End If
                ' Setting CancelFlag stops the loop and returns False, leaving later entries
                ' unwritten.
                If Not CancelFlag Then

                    If Not Common_6100N.ReadWriteData(0, 6, ConfigList(j).Address, ConfigList(j).IndataValue, 0, -1) Then
                        If MsgBox(Common_6100N.Info(ParaSet_6100N.info_Text.写入数据失败), vbRetryCancel Or vbExclamation) = vbRetry Then
                            ' Decrementing j makes Next revisit the same entry, so a retry writes
                            ' it again.
                            j = j - 1
                        Else
                            Return False
                        End If
                    End If
                Else
                    Return False
                End If
            End If
            ' The bar advances for every index, including unchanged and skipped entries.
            ProgressBar.Value = BarValue + CInt(j * Factor)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Only IndataValue is reset. ModValue is kept, so entries that now differ will be written by
    ''' the next WriteConfig.
    ''' </summary>
    Public Sub InitValue()
        For Each tConfig As Config In ConfigList
            tConfig.IndataValue = tConfig.InitValue
        Next
    End Sub
End Class
