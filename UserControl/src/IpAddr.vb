''' <summary>
''' IP地址输入框：四个字节各一个文本框
''' </summary>
Public Class IpAddr

    '用户改动地址后离开文本框、或在最后一个框中键入时发生
    Public Event IpAddr_ValueChange As EventHandler

    '进入文本框时的地址，离开时比较
    Private oldAddress As String = ""

    Private Function GetAddr(ByVal box As TextBox) As Long
        ' Val reads the leading number, then the value is clamped: "300" gives 255, "-5" gives 0,
        ' "12a" gives 12, "abc" gives 0.
        Return Math.Max(0, Math.Min(255, CLng(Val(box.Text))))
    End Function

    Private Sub SetAddr(ByVal box As TextBox, ByVal value As Long)
        box.Text = CStr(Math.Max(0, Math.Min(255, value)))
    End Sub

    Public Property Addr1() As Long
        Get
            Return GetAddr(TextBox1)
        End Get
        Set(ByVal value As Long)
            SetAddr(TextBox1, value)
        End Set
    End Property
    Public Property Addr2() As Long
        Get
            Return GetAddr(TextBox2)
        End Get
        Set(ByVal value As Long)
            SetAddr(TextBox2, value)
        End Set
    End Property
    Public Property Addr3() As Long
        Get
            Return GetAddr(TextBox3)
        End Get
        Set(ByVal value As Long)
            SetAddr(TextBox3, value)
        End Set
    End Property
    Public Property Addr4() As Long
        Get
            Return GetAddr(TextBox4)
        End Get
        Set(ByVal value As Long)
            SetAddr(TextBox4, value)
        End Set
    End Property

    <ComponentModel.Description("IP地址 a.b.c.d")> _
    Public Property IpAddress() As String
        Get
            Return Addr1 & "." & Addr2 & "." & Addr3 & "." & Addr4
        End Get
        Set(ByVal value As String)
            ' The appended dots always give at least four parts, so "192.168" becomes 192.168.0.0.
            Dim s() As String = (value & "...").Split(".")
            Addr1 = Val(s(0))
            Addr2 = Val(s(1))
            Addr3 = Val(s(2))
            Addr4 = Val(s(3))
        End Set
    End Property

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter, TextBox2.Enter, TextBox3.Enter, TextBox4.Enter
        ' The address on entering any box is what Leave and TextBox4's typing compare against.
        oldAddress = IpAddress
    End Sub

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave, TextBox2.Leave, TextBox3.Leave, TextBox4.Leave
        '显示规整后的值(如 300 显示为 255)
        SetAddr(sender, GetAddr(sender))
        ' Normalising comes first, so typing 300 over 255 raises no event.
        If IpAddress <> oldAddress Then RaiseEvent IpAddr_ValueChange(Me, e)
    End Sub

    '最后一个框键入时就发生：离开它多半是点工具栏，不一定有 Leave
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Only typing while TextBox4 has focus counts, so setting Addr4 or IpAddress from code
        ' raises nothing; oldAddress is updated so the later Leave does not raise the same change
        ' again.
        If Not TextBox4.Focused OrElse IpAddress = oldAddress Then Return
        oldAddress = IpAddress
        RaiseEvent IpAddr_ValueChange(Me, e)
    End Sub

End Class
