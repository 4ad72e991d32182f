''' <summary>
''' 工具栏上的 IP 地址框（TCP/IP 通讯时显示），即 UserControl.IpAddr
''' </summary>
Public Class IpAddr
    Inherits Global.UserControl.IpAddr
End Class
