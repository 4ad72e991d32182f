''' <summary>
''' Exercises two user controls directly, without a page. EditConfig_ rows must keep their number
''' box, slider and CValue in step under scaling, clamping and page handlers that rewrite the value.
''' IpAddr must keep its dotted string and four octet properties in agreement and raise
''' IpAddr_ValueChange only for a user edit.
''' </summary>
Public Class UserControlTests

    Private Shared Function Box(ByVal row As UserControl.EditConfig_) As NumericUpDown
        ' Finds the inner number box by name, recursively; throws if the row has none.
        Return row.Controls.Find("NumericUpDown1", True)(0)
    End Function

    <Fact>
    Public Sub RowKeepsSliderNumberBoxAndValueInStepAndClamps()
        ' HAT530P Frm_Timers 分闸延时 (0.1-100.0)s：滑块以 0.1s 为单位
        Dim row As New UserControl.EditConfig_
        row.CNTScale = 10 : row.CNumPoint = 1 : row.CNumIncrement = 0.1
        row.CTrackMax = 1000 : row.CTrackMin = 1 : row.CUnit = "s"
        Dim bar As TrackBar = row.Controls.Find("TrackBar1", True)(0)
        ' With CNTScale 10 and one decimal, a box value of 12.3 becomes raw 123 in both CValue and
        ' the slider; slider 35 maps back to 3.5.
        Box(row).Value = 12.3D
        Assert.Equal(123L, row.CValue)
        Assert.Equal(123, bar.Value)
        bar.Value = 35
        Assert.Equal(3.5D, Box(row).Value)
        Assert.Equal(35L, row.CValue)
        ' 99999 exceeds CTrackMax 1000, so CValue clamps to 1000, shown as 100.0; the box minimum
        ' is CTrackMin 1 / 10 = 0.1.
        row.CValue = 99999
        Assert.Equal(1000L, row.CValue)
        Assert.Equal(100D, Box(row).Value)
        Assert.Equal(0.1D, Box(row).Minimum)
    End Sub

    <Fact>
    Public Sub PageHandlerThatChangesValueLeavesBoxInStep()
        ' HGM8140Z Frm_Gens 极数：页面在 CValueChange 中把奇数改为偶数
        Dim row As New UserControl.EditConfig_
        row.CTrackMax = 64 : row.CTrackMin = 2
        AddHandler row.CValueChange, Sub(s, e) If row.CValue Mod 2 <> 0 Then row.CValue += 1
        ' Entering 5 raises CValueChange; the handler bumps it to 6 and the box must follow the
        ' rewritten value.
        Box(row).Value = 5
        Assert.Equal(6L, row.CValue)
        Assert.Equal(6D, Box(row).Value)
    End Sub

    <Fact>
    Public Sub IpAddressAndOctetsAgreeAndOnlyAUserChangeRaises()
        Dim ip As New UserControl.IpAddr
        Dim raised As Integer = 0
        AddHandler ip.IpAddr_ValueChange, Sub(s, e) raised += 1
        ip.IpAddress = "192.168.0.1"
        Assert.Equal(168L, ip.Addr2)
        Assert.Equal(1L, ip.Addr4)
        ' 300 is clamped to 255; programmatic sets like these must not raise the event.
        ip.Addr3 = 300
        Assert.Equal("192.168.255.1", ip.IpAddress)
        Assert.Equal(0, raised)

        Using f As New Form
            f.Controls.Add(ip)
            f.Show()
            Dim b4 As TextBox = ip.Controls.Find("TextBox4", True)(0)
            Dim b3 As TextBox = ip.Controls.Find("TextBox3", True)(0)
            ' Moving focus alone, with no typing, must not count as a change.
            b4.Focus() : b3.Focus()
            Assert.Equal(0, raised)
            b4.Focus() : b4.Text = "7"                                      '最后一个框键入即发生，离开不再发生
            Assert.Equal(1, raised)
            b3.Focus()
            Assert.Equal(1, raised)
            Assert.Equal("192.168.255.7", ip.IpAddress)
        End Using
    End Sub

End Class
