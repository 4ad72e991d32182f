''' <summary>
'''     隶属于BigConfig类，表示一个子项  如 采集同步器、遥控、2100-选项1，2500 的控制设置
''' </summary>
''' <remarks></remarks>
Public Class Config
    Public Property Name As String

    Public Property Address As UShort

    Public Property InitValue As UShort

    Public Property ModValue As UShort

    ''' <summary>
    ''' WriteConfig sends this value when it differs from ModValue.
    ''' </summary>
    Public Property IndataValue As UShort

End Class
