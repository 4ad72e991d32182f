''' <summary>
''' 通讯设置：波特率、校验位、停止位写入 SmartGen.Common._BaudRate/_Parity/_StopBits，
''' 主定时器在下一周期把它们加到串口上，退出时由 SaveConfig 保存。
''' </summary>
Public Class Frm_Com

    Private Sub Frm_Com_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim en As Boolean = (SmartGen.Common.Language = SmartGen.Common._Language.English)
        Me.Text = IIf(en, "Communication Option", "通讯设置")
        Label1.Text = IIf(en, "Baud Rate:", "波特率:")
        Label2.Text = IIf(en, "Parity:", "校验位:")
        Label3.Text = IIf(en, "Stop Bits:", "停止位:")
        OK_Button.Text = IIf(en, "OK", "确定")
        Cancel_Button.Text = IIf(en, "Cancel", "取消")
        ' 校验位的顺序与 IO.Ports.Parity 的值相同：0 无，1 奇，2 偶
        CboParity.Items.Clear()
        If en Then
            CboParity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Else
            CboParity.Items.AddRange(New Object() {"无", "奇校验", "偶校验"})
        End If
        ' Sets the baud rate as free text, so a saved rate shows even if it is not one of the list
        ' entries.
        CboBaud.Text = SmartGen.Common._BaudRate
        ' List indices match the Parity values only for None, Odd and Even. A saved Mark or Space
        ' value falls back to None.
        CboParity.SelectedIndex = IIf(SmartGen.Common._Parity <= IO.Ports.Parity.Even, SmartGen.Common._Parity, 0)
        ' Index 0 is one stop bit and index 1 is two. Any other stored value shows as one.
        CboStopBits.SelectedIndex = IIf(SmartGen.Common._StopBits = IO.Ports.StopBits.Two, 1, 0)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Val returns 0 for empty text or text that is not a number, so such input keeps the
        ' dialog open with focus on the baud box.
        If Val(CboBaud.Text) <= 0 Then
            CboBaud.Focus()
            Return
        End If
        SmartGen.Common._BaudRate = CInt(Val(CboBaud.Text))
        ' Casts the list index straight to Parity, which relies on the list order set in Load.
        SmartGen.Common._Parity = CType(CboParity.SelectedIndex, IO.Ports.Parity)
        ' StopBits.One is 1 and StopBits.Two is 2, hence the +1 on the list index.
        SmartGen.Common._StopBits = CType(CboStopBits.SelectedIndex + 1, IO.Ports.StopBits)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
