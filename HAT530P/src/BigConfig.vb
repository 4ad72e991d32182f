''' <summary>
''' 一个参数块：Addr 起连续 ConfigList.Count 个寄存器。HAT553V、HAT530P、HAT553 共用这一份。
''' IndataValue 为界面/文件中的值，ModValue 为控制器中的值，InitValue 为默认值。
''' </summary>
Public Class BigConfig
    Public Property Addr As UInteger
    ''' <summary>文件中的元素名，每块唯一</summary>
    Public Property Name As String
    Public Property ConfigList As New List(Of Config)

    ''' <summary>
    ''' 每个字一个 Config，三个值都取默认值，地址为 BigConfigAddr + i。
    ''' </summary>
    Public Sub New(ByVal InitValue() As UShort, ByVal BigConfigAddr As UInteger, ByVal ConfigNum As Short, ByVal _Name As String)
        ' InitValue must hold at least ConfigNum entries. Word i is mapped to register Addr + i,
        ' so in the system block at 1100, word 19 sits at 1119.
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
        ' Function 3 reads the whole block in one call. On success InData holds exactly Count
        ' words. Both values are set from that read, so WriteConfig finds no pending change until
        ' the user edits one.
        If Common_530P.ReadWriteData(ModAddr, 3, Me.Addr, ConfigList.Count, 0, -1) Then
            For i As Integer = 0 To ConfigList.Count - 1
                ConfigList(i).IndataValue = Define_530P.InData(i)
                ConfigList(i).ModValue = Define_530P.InData(i)
            Next
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 只刷新控制器中的值，界面上改过的 IndataValue 保留，WriteConfig 仍会写入
    ''' </summary>
    Public Function ReadModValue() As Boolean
        ' IndataValue is left untouched here, so any word still differing from the fresh ModValue
        ' is sent by the next WriteConfig.
        If Common_530P.ReadWriteData(ModAddr, 3, Me.Addr, ConfigList.Count, 0, -1) Then
            For i As Integer = 0 To ConfigList.Count - 1
                ConfigList(i).ModValue = Define_530P.InData(i)
            Next
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 只写改过的字（功能码 6）；进度条从 BarValue 走 AvgBar。CancelFlag 被清除（取消）时停止。
    ''' </summary>
    Public Function WriteConfig(ByVal BarValue As Byte, ByVal AvgBar As Byte) As Boolean
        ' This is the progress share for each word. For example, AvgBar 30 over 12 words gives
        ' 2.5.
        Dim BarVal As Double = AvgBar / ConfigList.Count
        For i As Short = 0 To ConfigList.Count - 1
            ' Only words whose edited value differs from the controller value are sent. ModValue
            ' is not updated here; ReadModValue brings it back in line with the controller.
            If ConfigList(i).IndataValue <> ConfigList(i).ModValue Then
                ' CancelFlag must stay True for writing to continue. Once it is cleared, the
                ' method stops before the next changed word.
                If Not CancelFlag Then
                    Return False
                End If
                If Not Common_530P.ReadWriteData(0, 6, ConfigList(i).Address, ConfigList(i).IndataValue, 0, -1) Then
                    If MsgBox(Common_530P.Info(ParaSet_530P.info_Text.写入数据失败), MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation, Nothing) = MsgBoxResult.Retry Then
                        ' Stepping i back before Continue For makes the loop retry the same word.
                        i -= 1
                        Continue For
                    End If
                    Return False
                End If
            End If
            ' For example, with BarValue 10, AvgBar 30, 12 words and i = 5, the bar shows 10 +
            ' CInt(12.5) = 22, because CInt rounds half to even.
            ProgressBarShow(BarValue + CInt(i * BarVal))
        Next
        Return True
    End Function

End Class
