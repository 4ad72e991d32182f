' Provides a calibration screen for two three-phase voltage groups and two delay values. A timer
' copies live readings from RealTimeData and the current coefficients from JZSJData into the two
' structures and onto the labels. Each Set button turns the operator's target value into a new
' coefficient. Results pass to the rest of the program through shared globals: a button fills
' JZDataBuf completely and only then sets ComCmd.WriteJZData to a nonzero code, and no button here
' starts another write while that code is still nonzero. Computed coefficients are written only
' when they lie between 700 and 1300, and the Default buttons send 1000 for their group.
Imports SmartGen

Public Class frmAdjust530P

    Private MainACSystem As UInt16
    ''' <summary>
    ''' Latest live readings, refreshed on every timer tick. The button handlers divide by these, so
    ''' a target is always compared with the most recent displayed reading.
    ''' </summary>
    Private RValue As ReadValue
    ''' <summary>
    ''' Current coefficients as last read into JZSJData. Each new coefficient is computed by scaling
    ''' the existing one, so it is a correction on top of it rather than an absolute value.
    ''' </summary>
    Private RXishu As ReadXishu
    ''' <summary>
    ''' Slots 0 to 2 come from RealTimeData 8 to 10, and slots 3 to 5 from RealTimeData 5 to 7, in
    ''' the order the tick handler assigns them. Volt2 follows the same layout with indices 19 to 21
    ''' and 16 to 18.
    ''' </summary>
    Public Structure ReadValue
        Public Volt1() As UInt16
        Public Volt2() As UInt16
    End Structure
    ''' <summary>
    ''' Volt1 holds JZSJData 0 to 2 then 6 to 8, and Volt2 holds JZSJData 3 to 5 then 9 to 11. The
    ''' slot numbers therefore line up with RValue, so the same index pairs a reading with its
    ''' coefficient.
    ''' </summary>
    Public Structure ReadXishu
        Public Volt1() As UInt16
        Public Volt2() As UInt16
    End Structure

    ''' <summary>
    ''' Undoes what Load switched on, stopping the UI refresh and the request to keep reading
    ''' calibration data once the form is gone.
    ''' </summary>
    Private Sub Frm_Calibrate_MultiSet_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        ComCmd.ReadJZData = False
    End Sub

    ''' <summary>
    ''' The timer is enabled before the arrays are sized, but the arrays must exist before the first
    ''' Tick, which indexes all six slots of every array.
    ''' </summary>
    Private Sub Frm_Calibrate_VoltCurrent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Timer1.Enabled = True
        ComCmd.ReadJZData = True            '读校准数据

        Linguister()

        ' Upper bound 5 gives six elements per array, indices 0 to 5, matching the six assignments
        ' per array in Timer1_Tick.
        ReDim RValue.Volt1(5)
        ReDim RValue.Volt2(5)
        ReDim RXishu.Volt1(5)
        ReDim RXishu.Volt2(5)

    End Sub


    ''' <summary>
    ''' Runs periodically while the form is open. It copies readings and coefficients into RValue
    ''' and RXishu, shows the readings, and enables or disables every send button according to the
    ''' communication error flags.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RValue.Volt1(0) = RealTimeData(8)
        RValue.Volt1(1) = RealTimeData(9)
        RValue.Volt1(2) = RealTimeData(10)
        RValue.Volt1(3) = RealTimeData(5)
        RValue.Volt1(4) = RealTimeData(6)
        RValue.Volt1(5) = RealTimeData(7)

        RValue.Volt2(0) = RealTimeData(19)
        RValue.Volt2(1) = RealTimeData(20)
        RValue.Volt2(2) = RealTimeData(21)
        RValue.Volt2(3) = RealTimeData(16)
        RValue.Volt2(4) = RealTimeData(17)
        RValue.Volt2(5) = RealTimeData(18)

        ' Coefficient indices are not in the same order as the readings: JZSJData 0 to 2 pair with
        ' RealTimeData 8 to 10, and JZSJData 6 to 8 pair with RealTimeData 5 to 7.
        RXishu.Volt1(0) = JZSJData(0)
        RXishu.Volt1(1) = JZSJData(1)
        RXishu.Volt1(2) = JZSJData(2)
        RXishu.Volt1(3) = JZSJData(6)
        RXishu.Volt1(4) = JZSJData(7)
        RXishu.Volt1(5) = JZSJData(8)

        RXishu.Volt2(0) = JZSJData(3)
        RXishu.Volt2(1) = JZSJData(4)
        RXishu.Volt2(2) = JZSJData(5)
        RXishu.Volt2(3) = JZSJData(9)
        RXishu.Volt2(4) = JZSJData(10)
        RXishu.Volt2(5) = JZSJData(11)


       
        ' Labels 7 to 9 show slots 3 to 5 and Labels 10 to 12 show slots 0 to 2. Group 2 uses
        ' Labels 18 down to 13 in the same pattern.
        Label7.Text = RValue.Volt1(3)
        Label8.Text = RValue.Volt1(4)
        Label9.Text = RValue.Volt1(5)
        Label10.Text = RValue.Volt1(0)
        Label11.Text = RValue.Volt1(1)
        Label12.Text = RValue.Volt1(2)

        Label18.Text = RValue.Volt2(3)
        Label17.Text = RValue.Volt2(4)
        Label16.Text = RValue.Volt2(5)
        Label15.Text = RValue.Volt2(0)
        Label14.Text = RValue.Volt2(1)
        Label13.Text = RValue.Volt2(2)
        ' The two delay readings are shown straight from RealTimeData without being stored in
        ' RValue. Button17, Button23 and Button24 read them from RealTimeData directly.
        Label30.Text = RealTimeData(27)
        Label29.Text = RealTimeData(28)

        ' If either error flag is set, every button that writes to the device is disabled for this
        ' tick. Button50 only changes the input boxes, so it stays enabled.
        If ComData_Err Or Com_Err Then
            Button1.Enabled = False
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button8.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
            Button13.Enabled = False
            Button14.Enabled = False
            Button15.Enabled = False
            Button16.Enabled = False
            Button17.Enabled = False
            Button18.Enabled = False
            Button23.Enabled = False
            Button24.Enabled = False

        Else
            Button1.Enabled = True
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
            Button8.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            Button11.Enabled = True
            Button12.Enabled = True
            Button13.Enabled = True
            Button14.Enabled = True
            Button15.Enabled = True
            Button16.Enabled = True
            Button17.Enabled = True
            Button18.Enabled = True
            Button23.Enabled = True
            Button24.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Writes a single coefficient for group 1 slot 3. The other single-value Set buttons follow
    ''' the same steps with their own input box, slot and code.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A nonzero WriteJZData means an earlier write is still pending, so the click is ignored.
        ' This keeps JZDataBuf from being overwritten before it has been used.
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            ' Computes new = target × current coefficient ÷ (|reading − 1| + 1). For any reading
            ' of 1 or more the divisor is just the reading, and a reading of 0 gives 2, so it
            ' never divides by zero. Example: target 220, coefficient 1000, reading 200 gives
            ' 1100.
            JZDataBuf(0) = NumericUpDown1.Value * RXishu.Volt1(3) / (Math.Abs(RValue.Volt1(3) - 1) + 1)
            ' The result is accepted only when target ÷ reading × coefficient stays within 700 to
            ' 1300. With coefficient 1000, target 220 and reading 150, the result is about 1467,
            ' so the write is refused with a message.
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ' Across this form the code equals &H7D0 plus the JZSJData index of the first value in
            ' JZDataBuf. Here it is index 6, which is the source of RXishu.Volt1(3).
            ComCmd.WriteJZData = &H7D6
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            ' Same formula for group 1 slot 4, which pairs with JZSJData 7 and code &H7D7.
            JZDataBuf(0) = NumericUpDown2.Value * RXishu.Volt1(4) / (Math.Abs(RValue.Volt1(4) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D7
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown3.Value * RXishu.Volt1(5) / (Math.Abs(RValue.Volt1(5) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D8
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            ' Group 1 slot 0 pairs with JZSJData index 0, hence code &H7D0 with a one-element
            ' buffer.
            JZDataBuf(0) = NumericUpDown4.Value * RXishu.Volt1(0) / (Math.Abs(RValue.Volt1(0) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D0
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown5.Value * RXishu.Volt1(1) / (Math.Abs(RValue.Volt1(1) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D1
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown6.Value * RXishu.Volt1(2) / (Math.Abs(RValue.Volt1(2) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D2
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try


    End Sub

    ''' <summary>
    ''' Resets all twelve voltage coefficients at once. Group 1 slots receive 1000, and group 2
    ''' slots are filled with 65535 instead of a coefficient.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ' Twelve elements cover JZSJData indices 0 to 11, laid out in the same order as
            ' JZSJData, and all of them are sent with the starting code &H7D0.
            ReDim JZDataBuf(11)
            JZDataBuf(0) = 1000
            JZDataBuf(1) = 1000
            JZDataBuf(2) = 1000
            JZDataBuf(3) = 65535
            JZDataBuf(4) = 65535
            JZDataBuf(5) = 65535
            JZDataBuf(6) = 1000
            JZDataBuf(7) = 1000
            JZDataBuf(8) = 1000
            JZDataBuf(9) = 65535
            JZDataBuf(10) = 65535
            JZDataBuf(11) = 65535
            ComCmd.WriteJZData = &H7D0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Computes all six group 1 coefficients into one twelve-element buffer. Group 2 positions hold
    ''' 65535, and nothing is sent unless all six computed values pass the range check.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(11)
            ' Buffer positions follow JZSJData order, not RXishu slot order: positions 0 to 2 take
            ' slots 0 to 2, and positions 6 to 8 take slots 3 to 5.
            JZDataBuf(0) = NumericUpDown4.Value * RXishu.Volt1(0) / (Math.Abs(RValue.Volt1(0) - 1) + 1)
            JZDataBuf(1) = NumericUpDown5.Value * RXishu.Volt1(1) / (Math.Abs(RValue.Volt1(1) - 1) + 1)
            JZDataBuf(2) = NumericUpDown6.Value * RXishu.Volt1(2) / (Math.Abs(RValue.Volt1(2) - 1) + 1)
            JZDataBuf(3) = 65535
            JZDataBuf(4) = 65535
            JZDataBuf(5) = 65535
            JZDataBuf(6) = NumericUpDown1.Value * RXishu.Volt1(3) / (Math.Abs(RValue.Volt1(3) - 1) + 1)
            JZDataBuf(7) = NumericUpDown2.Value * RXishu.Volt1(4) / (Math.Abs(RValue.Volt1(4) - 1) + 1)
            JZDataBuf(8) = NumericUpDown3.Value * RXishu.Volt1(5) / (Math.Abs(RValue.Volt1(5) - 1) + 1)
            JZDataBuf(9) = 65535
            JZDataBuf(10) = 65535
            JZDataBuf(11) = 65535
            ' A single out-of-range value among the six rejects the whole batch, so the device
            ' never receives a partial update from this button.
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Or JZDataBuf(1) < 700 Or JZDataBuf(1) > 1300 _
            Or JZDataBuf(2) < 700 Or JZDataBuf(2) > 1300 Or JZDataBuf(6) < 700 Or JZDataBuf(6) > 1300 _
            Or JZDataBuf(7) < 700 Or JZDataBuf(7) > 1300 Or JZDataBuf(8) < 700 Or JZDataBuf(8) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D0
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try


    End Sub

    ''' <summary>
    ''' Group 2 slot 3 pairs with JZSJData 9, hence code &amp;H7D9. Buttons 16 down to 11 cover
    ''' group 2 slots 3, 4, 5, 0, 1 and 2 in turn.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown12.Value * RXishu.Volt2(3) / (Math.Abs(RValue.Volt2(3) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D9
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown11.Value * RXishu.Volt2(4) / (Math.Abs(RValue.Volt2(4) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7DA
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown10.Value * RXishu.Volt2(5) / (Math.Abs(RValue.Volt2(5) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7DB
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown9.Value * RXishu.Volt2(0) / (Math.Abs(RValue.Volt2(0) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D3
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown8.Value * RXishu.Volt2(1) / (Math.Abs(RValue.Volt2(1) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D4
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            ' Group 2 slot 2 pairs with JZSJData 5 and code &H7D5.
            JZDataBuf(0) = NumericUpDown7.Value * RXishu.Volt2(2) / (Math.Abs(RValue.Volt2(2) - 1) + 1)

            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D5
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of Button8 for group 2. Here group 2 positions 3 to 5 and 9 to 11 get 1000, and group
    ''' 1 positions are filled with 65535.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        ReDim JZDataBuf(11)
        JZDataBuf(0) = 65535
        JZDataBuf(1) = 65535
        JZDataBuf(2) = 65535
        JZDataBuf(3) = 1000
        JZDataBuf(4) = 1000
        JZDataBuf(5) = 1000
        JZDataBuf(6) = 65535
        JZDataBuf(7) = 65535
        JZDataBuf(8) = 65535
        JZDataBuf(9) = 1000
        JZDataBuf(10) = 1000
        JZDataBuf(11) = 1000
        ComCmd.WriteJZData = &H7D0
    End Sub

    ''' <summary>
    ''' Mirror of Button7 for group 2: six computed coefficients at positions 3 to 5 and 9 to 11,
    ''' 65535 elsewhere, and the whole batch is rejected if any one value is outside 700 to 1300.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(11)
            JZDataBuf(0) = 65535
            JZDataBuf(1) = 65535
            JZDataBuf(2) = 65535
            JZDataBuf(3) = NumericUpDown9.Value * RXishu.Volt2(0) / (Math.Abs(RValue.Volt2(0) - 1) + 1)
            JZDataBuf(4) = NumericUpDown8.Value * RXishu.Volt2(1) / (Math.Abs(RValue.Volt2(1) - 1) + 1)
            JZDataBuf(5) = NumericUpDown7.Value * RXishu.Volt2(2) / (Math.Abs(RValue.Volt2(2) - 1) + 1)
            JZDataBuf(6) = 65535
            JZDataBuf(7) = 65535
            JZDataBuf(8) = 65535
            JZDataBuf(9) = NumericUpDown12.Value * RXishu.Volt2(3) / (Math.Abs(RValue.Volt2(3) - 1) + 1)
            JZDataBuf(10) = NumericUpDown11.Value * RXishu.Volt2(4) / (Math.Abs(RValue.Volt2(4) - 1) + 1)
            JZDataBuf(11) = NumericUpDown10.Value * RXishu.Volt2(5) / (Math.Abs(RValue.Volt2(5) - 1) + 1)

            If JZDataBuf(3) < 700 Or JZDataBuf(3) > 1300 Or JZDataBuf(4) < 700 Or JZDataBuf(4) > 1300 _
            Or JZDataBuf(5) < 700 Or JZDataBuf(5) > 1300 Or JZDataBuf(9) < 700 Or JZDataBuf(9) > 1300 _
            Or JZDataBuf(10) < 700 Or JZDataBuf(10) > 1300 Or JZDataBuf(11) < 700 Or JZDataBuf(11) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7D0
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Calibrates the first delay value. It reads the coefficient from JZSJData 12 and the reading
    ''' from RealTimeData 27 directly, then sends code &amp;H7DC, which is &amp;H7D0 plus 12.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            ' Example with the same formula: target 10, coefficient 1000 and reading 9 give about
            ' 1111, which is accepted.
            JZDataBuf(0) = NumericUpDown18.Value * JZSJData(12) / (Math.Abs(RealTimeData(27) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7DC
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Second delay value, using JZSJData 13 and RealTimeData 28, so the code is &amp;H7DD.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(0)
            JZDataBuf(0) = NumericUpDown17.Value * JZSJData(13) / (Math.Abs(RealTimeData(28) - 1) + 1)
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ComCmd.WriteJZData = &H7DD
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Resets both delay coefficients to 1000. The two-element buffer starts at JZSJData 12, so it
    ''' uses code &amp;H7DC.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(1)
            JZDataBuf(0) = 1000
            JZDataBuf(1) = 1000
            ComCmd.WriteJZData = &H7DC
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes both delay coefficients in one two-element buffer starting at code &amp;H7DC.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        If (ComCmd.WriteJZData <> 0) Then Exit Sub
        Try
            ReDim JZDataBuf(1)
            JZDataBuf(0) = NumericUpDown18.Value * JZSJData(12) / (Math.Abs(RealTimeData(27) - 1) + 1)
            ' The first value is checked before the second is computed, so an out-of-range first
            ' value returns without evaluating the second.
            If JZDataBuf(0) < 700 Or JZDataBuf(0) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            JZDataBuf(1) = NumericUpDown17.Value * JZSJData(13) / (Math.Abs(RealTimeData(28) - 1) + 1)
            If JZDataBuf(1) < 700 Or JZDataBuf(1) > 1300 Then
                MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
                Exit Sub
            End If
            ' The code is set only after both elements have passed their checks.
            ComCmd.WriteJZData = &H7DC
        Catch ex As Exception
            MsgBox(Info(ParaSet_530P.info_Text.误差太大_不能写入), MsgBoxStyle.Information, Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

    ''' <summary>
    ''' Sets button and group captions for the current Language. Phase labels such as UAB and UA are
    ''' assigned only in the non-English branch, so under English they keep whatever text the form
    ''' already has.
    ''' </summary>
    Public Sub Linguister()
        If Language = _Language.EN_US Then
            Button1.Text = "Set"
            Button10.Text = "Set All"
            Button11.Text = "Set"
            Button12.Text = "Set"
            Button13.Text = "Set"
            Button14.Text = "Set"
            Button15.Text = "Set"
            Button16.Text = "Set"
            Button2.Text = "Set"
            Button23.Text = "Set"
            Button24.Text = "Set"
            Button3.Text = "Set"
            Button4.Text = "Set"
            Button5.Text = "Set"
            Button6.Text = "Set"
            Button7.Text = "Set All"
            Button8.Text = "Default"
            Button9.Text = "Default"
            Button18.Text = "Default"
            Button17.Text = "Set All"
            GroupBox1.Text = "1# Volt"
            GroupBox2.Text = "2# Volt"
            GroupBox3.Text = "Delay"


            Label25.Text = "2# Normal Delay"

            Label36.Text = "1# Normal Delay"
            Button50.Text = "Restore default calibration"
        Else
            Button1.Text = "设置"
            Button10.Text = "设置全部"
            Button11.Text = "设置"
            Button12.Text = "设置"
            Button13.Text = "设置"
            Button14.Text = "设置"
            Button15.Text = "设置"
            Button16.Text = "设置"
            Button2.Text = "设置"
            Button23.Text = "设置"
            Button24.Text = "设置"
            Button3.Text = "设置"
            Button4.Text = "设置"
            Button5.Text = "设置"
            Button6.Text = "设置"
            Button7.Text = "设置全部"
            Button8.Text = "默认值"
            Button9.Text = "默认值"
            Button18.Text = "默认值"
            Button17.Text = "设置全部"
            GroupBox1.Text = "一路电压"
            GroupBox2.Text = "二路电压"
            GroupBox3.Text = "延时"
            Label1.Text = "UAB"
            Label19.Text = "UC"
            Label2.Text = "UBC"
            Label20.Text = "UB"
            Label21.Text = "UA"
            Label22.Text = "UCA"
            Label23.Text = "UBC"
            Label24.Text = "UAB"

            Label25.Text = "二路正常延时"
            Label3.Text = "UCA"
            Label36.Text = "一路正常延时"

            Label4.Text = "UA"
            Label5.Text = "UB"
            Label6.Text = "UC"
            Button50.Text = "恢复默认校准值"

        End If
    End Sub

    ''' <summary>
    ''' Refills the target boxes with preset values: 380 for the group 1 slots 3 to 5 and group 2
    ''' slots 3 to 5 inputs, 220 for the slot 0 to 2 inputs, and 10 for both delays. It sends
    ''' nothing to the device; a Set button still has to be pressed.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        NumericUpDown1.Value = 380
        NumericUpDown2.Value = 380
        NumericUpDown3.Value = 380
        NumericUpDown4.Value = 220
        NumericUpDown5.Value = 220
        NumericUpDown6.Value = 220
        NumericUpDown7.Value = 220
        NumericUpDown8.Value = 220
        NumericUpDown9.Value = 220
        NumericUpDown10.Value = 380
        NumericUpDown11.Value = 380
        NumericUpDown12.Value = 380

        NumericUpDown17.Value = 10
        NumericUpDown18.Value = 10
    End Sub
End Class
