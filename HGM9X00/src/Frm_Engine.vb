''' <summary>
''' Edits a block of engine settings that lives in the shared IndataConfig array. ReadValue copies
''' slots 39–42, 72 and 74–76 into the controls and turns slot 73 into three check boxes. WriteValue
''' copies the controls back and stores sucessIndex, which startIndex rebuilds from the check boxes,
''' into slot 73. Each track bar is mirrored by a NumericUpDown, and labels show values derived from
''' the track bars. The load handler fills the engine list by language, and EnabledChanged uses
''' ReadWriteFlag to choose the copy direction.
''' </summary>
Public Class Frm_Engine
   Private Sub Frm_Engine_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
       ' The handler runs on both enabling and disabling, so ReadWriteFlag alone decides whether
       ' controls are refreshed from IndataConfig or saved into it.
       If ReadWriteFlag Then
           ReadValue()
       Else
           WriteValue()
       End If

   End Sub
   Private Sub Frm_Engine_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
       ' Forcing CheckBox6 raises its CheckedChanged handler, which sets sucessIndex to 0 before
       ' WriteValue stores it in slot 73, so closing with nothing ticked saves the first choice.
       If CheckBox6.Checked = False And CheckBox10.Checked = False And CheckBox9.Checked = False Then CheckBox6.Checked = True

       WriteValue()
   End Sub
   Private Sub Frm_Engine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       ComboBox1.Left = NumericUpDown1.Left
       'ComboBox1
       If InitValue(1) = 0 Then 'Chinese
           If InitValue(0) = "HGM9510" Or InitValue(0) = "HGM9520" Or InitValue(0) = "HGM9560" Or InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)" Or InitValue(0) = "HGM9530" Or InitValue(0) = "HGM9540" Then
               EngineType_C(9) = "09 Cummins-QSZ13"
               EngineType_C(36) = "36 玉柴"
           Else
               EngineType_C(9) = "09 保留"
               EngineType_C(36) = "36 保留"
           End If
           ComboBox1.Items.AddRange(EngineType_C)
       ElseIf InitValue(1) = 2 Then
           If InitValue(0) = "HGM9510" Or InitValue(0) = "HGM9520" Or InitValue(0) = "HGM9560" Or InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)" Or InitValue(0) = "HGM9530" Or InitValue(0) = "HGM9540" Then
               EngineType_TW(9) = "09 Cummins-QSZ13"
               EngineType_TW(36) = "36 玉柴"
           Else
               EngineType_TW(9) = "09 保留"
               EngineType_TW(36) = "36 保留"
           End If
           ComboBox1.Items.AddRange(EngineType_TW)
       Else
           If InitValue(0) = "HGM9510" Or InitValue(0) = "HGM9520" Or InitValue(0) = "HGM9560" Or InitValue(0) = "HGM9310MPU(CAN)" Or InitValue(0) = "HGM9320MPU(CAN)" Or InitValue(0) = "HGM9530" Or InitValue(0) = "HGM9540" Then
               EngineType_E(9) = "09 Cummins-QSZ13"
               EngineType_E(36) = "36 YUCHAI"
           Else
               EngineType_E(9) = "09 Reserved"
               EngineType_E(36) = "36 Reserved"
           End If
           ComboBox1.Items.AddRange(EngineType_E)

       End If
       SetCombobox_DroplistWidth(ComboBox1)

       ' ReadValue must run before the enable lines below, because they read the check boxes that
       ' selectCheck sets from slot 73.
       ReadValue()
   
       CheckBox1.Checked = SpeedFlag
       NumericUpDown1.Enabled = CheckBox1.Checked
       NumericUpDown6.Enabled = CheckBox1.Checked
       Label7.Enabled = CheckBox6.Checked
       Label74.Enabled = CheckBox6.Checked
       TrackBar24.Enabled = CheckBox6.Checked
       Label9.Enabled = CheckBox6.Checked
       NumericUpDown5.Enabled = CheckBox6.Checked
       Label8.Enabled = CheckBox9.Checked
       Label75.Enabled = CheckBox9.Checked
       TrackBar25.Enabled = CheckBox9.Checked
       Label10.Enabled = CheckBox9.Checked
       ' This assignment comes after the CheckBox1-based one, so CheckBox9 decides the final
       ' enabled state of NumericUpDown6.
       NumericUpDown6.Enabled = CheckBox9.Checked
       Label13.Enabled = CheckBox10.Checked
       Label76.Enabled = CheckBox10.Checked
       TrackBar26.Enabled = CheckBox10.Checked
       Label12.Enabled = CheckBox10.Checked
       NumericUpDown7.Enabled = CheckBox10.Checked

       ' For this one model the loaded engine index is replaced with 0 after ReadValue, and the
       ' list is locked.
       If InitValue(0) = "HGM9120" Then
           ComboBox1.Enabled = False
           ComboBox1.SelectedIndex = 0
       Else
           ComboBox1.Enabled = True
       End If
   End Sub
#Region "VTwenty"
   Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

       NumericUpDown5.Enabled = CheckBox6.Checked
       Label7.Enabled = CheckBox6.Checked
       Label74.Enabled = CheckBox6.Checked
       TrackBar24.Enabled = CheckBox6.Checked
       Label9.Enabled = CheckBox6.Checked
       startIndex()
   End Sub

   Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
       NumericUpDown6.Enabled = CheckBox9.Checked
       Label8.Enabled = CheckBox9.Checked
       Label75.Enabled = CheckBox9.Checked
       TrackBar25.Enabled = CheckBox9.Checked
       Label10.Enabled = CheckBox9.Checked
       startIndex()
   End Sub

   Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
       NumericUpDown7.Enabled = CheckBox10.Checked
       Label13.Enabled = CheckBox10.Checked
       Label76.Enabled = CheckBox10.Checked
       TrackBar26.Enabled = CheckBox10.Checked
       Label12.Enabled = CheckBox10.Checked
       startIndex()
   End Sub
#End Region
   ''' <summary>
   ''' Any out-of-range value (a negative SelectedIndex other than -1, or a value outside a track
   ''' bar's or NumericUpDown's Minimum/Maximum) throws. The remaining assignments are then skipped,
   ''' and only the message box reports it.
   ''' </summary>
   Private Sub ReadValue()
       Try
           NumericUpDown1.Value = IndataConfig(40)
           ComboBox1.SelectedIndex = IndataConfig(39)
           TrackBar1.Value = IndataConfig(41)
           TrackBar2.Value = IndataConfig(42)
           NumericUpDown2.Value = IndataConfig(72)
           TrackBar24.Value = IndataConfig(74)
           TrackBar25.Value = IndataConfig(75)
           TrackBar26.Value = IndataConfig(76)
           ' Setting the track bars above raises their ValueChanged handlers, which already update
           ' the mirrored NumericUpDowns and labels; the label lines below recompute the same
           ' texts.
           selectCheck()
           ' The frequency is slot 81 scaled by the percentage over 1000, e.g. 500 and 90 give
           ' 45.0 Hz.
           Label9.Text = TrackBar24.Value & "%(" & Format(IndataConfig(81) * TrackBar24.Value / 1000, "0.0") & "Hz" & ")"
           ' CLng rounds halves to even, e.g. TrackBar1 = 1501 and 50 % give 750.5, which is shown
           ' as 750 r/min.
           Label10.Text = TrackBar25.Value & "%(" & CLng(TrackBar1.Value * TrackBar25.Value / 100) & "r/min" & ")"
           Label12.Text = TrackBar26.Value & "kPa"
           Label42.Text = TrackBar1.Value & "r/min"
           Label44.Text = TrackBar2.Value & "%(" & CLng(TrackBar1.Value * TrackBar2.Value / 100) & "r/min" & ")"

           TrackBar24.Enabled = CheckBox6.Checked
           Label9.Enabled = CheckBox6.Checked
           TrackBar25.Enabled = CheckBox9.Checked
           Label10.Enabled = CheckBox9.Checked
           TrackBar26.Enabled = CheckBox10.Checked
           Label12.Enabled = CheckBox10.Checked

       Catch ex As Exception
           MsgBox(Text & "   " & Info(info_Text.读取配置数据错误))
       End Try
   End Sub
   Sub WriteValue()
       ' NumericUpDown.Value is Decimal, so CType to UInt16 rounds it and throws OverflowException
       ' outside 0–65535.
       IndataConfig(40) = (CType(NumericUpDown1.Value, UInt16))
       IndataConfig(39) = (ComboBox1.SelectedIndex)
       IndataConfig(41) = (TrackBar1.Value)
       IndataConfig(42) = (TrackBar2.Value)
       IndataConfig(72) = (CType(NumericUpDown2.Value, UInt16))
       IndataConfig(74) = (TrackBar24.Value)
       IndataConfig(75) = (TrackBar25.Value)
       IndataConfig(76) = (TrackBar26.Value)

       ' Slot 73 gets whatever startIndex last computed, not a fresh reading of the check boxes.
       IndataConfig(73) = sucessIndex

   End Sub

   ''' <summary>
   ''' Scroll and ValueChanged share this handler. Setting NumericUpDown3 here raises its
   ''' ValueChanged, which writes the same value back; the loop stops because an unchanged Value
   ''' raises no further event.
   ''' </summary>
   Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll, TrackBar1.ValueChanged
       NumericUpDown3.Value = TrackBar1.Value
       Label42.Text = TrackBar1.Value & "r/min"
       Label44.Text = TrackBar2.Value & "%(" & CLng(TrackBar1.Value * TrackBar2.Value / 100) & "r/min" & ")"
       Label10.Text = TrackBar25.Value & "%(" & CLng(TrackBar1.Value * TrackBar25.Value / 100) & "r/min" & ")"
   End Sub

   Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll, TrackBar2.ValueChanged
       NumericUpDown4.Value = TrackBar2.Value
       Label44.Text = TrackBar2.Value & "%(" & CLng(TrackBar1.Value * TrackBar2.Value / 100) & "r/min" & ")"
   End Sub

   Private Sub TrackBar24_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar24.Scroll, TrackBar24.ValueChanged
       NumericUpDown5.Value = TrackBar24.Value
       ' The same product as in ReadValue, but "#####.0" prints values below 1 without a leading
       ' zero (0.5 becomes ".5").
       Label9.Text = TrackBar24.Value & "%(" & Format(IndataConfig(81) * TrackBar24.Value / 1000, "#####.0") & "Hz" & ")"
   End Sub

   Private Sub TrackBar25_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar25.Scroll, TrackBar25.ValueChanged
       NumericUpDown6.Value = TrackBar25.Value
       Label10.Text = TrackBar25.Value & "%(" & CLng(TrackBar1.Value * TrackBar25.Value / 100) & "r/min" & ")"
   End Sub

   Private Sub TrackBar26_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar26.Scroll, TrackBar26.ValueChanged
       NumericUpDown7.Value = TrackBar26.Value
       Label12.Text = TrackBar26.Value & "kPa"
   End Sub

   ''' <summary>
   ''' Integer field that starts at 0 and is only updated by startIndex, so it holds the last
   ''' check-box combination that had at least one box ticked.
   ''' </summary>
   Dim sucessIndex As Integer

   ''' <summary>
   ''' Clearing all three boxes first makes each later assignment a real change, so the
   ''' CheckedChanged handlers fire and startIndex follows step by step. For example, 2 gives {9} →
   ''' 1 and then {9,6} → 2. Values outside 0–6 leave all boxes unticked.
   ''' </summary>
   Private Sub selectCheck()
       CheckBox9.Checked = False
       CheckBox10.Checked = False
       CheckBox6.Checked = False
       ' The codes are not bit flags: 0 = 6, 1 = 9, 2 = 9+6, 3 = 10, 4 = 10+6, 5 = 10+9, 6 = all
       ' three.
       Select Case Val(IndataConfig(73))
           Case 0
               CheckBox6.Checked = True
           Case 1
               CheckBox9.Checked = True
           Case 2
               CheckBox9.Checked = True
               CheckBox6.Checked = True
           Case 3
               CheckBox10.Checked = True
           Case 4
               CheckBox10.Checked = True
               CheckBox6.Checked = True
           Case 5
               CheckBox10.Checked = True
               CheckBox9.Checked = True
           Case 6
               CheckBox10.Checked = True
               CheckBox9.Checked = True
               CheckBox6.Checked = True
       End Select
   End Sub


   ''' <summary>
   ''' This is the inverse of the selectCheck table. At most one condition can hold, and with no box
   ''' ticked none matches, so sucessIndex keeps its previous value.
   ''' </summary>
   Private Sub startIndex()
       If CheckBox6.Checked = True And CheckBox10.Checked = False And CheckBox9.Checked = False Then sucessIndex = 0
       If CheckBox9.Checked = True And CheckBox10.Checked = False And CheckBox6.Checked = False Then sucessIndex = 1
       If CheckBox10.Checked = True And CheckBox6.Checked = False And CheckBox9.Checked = False Then sucessIndex = 3
       If CheckBox10.Checked = False And CheckBox6.Checked = True And CheckBox9.Checked = True Then sucessIndex = 2
       If CheckBox10.Checked = True And CheckBox6.Checked = True And CheckBox9.Checked = False Then sucessIndex = 4
       If CheckBox10.Checked = True And CheckBox6.Checked = False And CheckBox9.Checked = True Then sucessIndex = 5
       If CheckBox9.Checked = True And CheckBox10.Checked = True And CheckBox6.Checked = True Then sucessIndex = 6
   End Sub

   ''' <summary>
   ''' Leaving the group with nothing ticked forces CheckBox6, whose handler resets sucessIndex to
   ''' 0.
   ''' </summary>
   Private Sub GroupBox11_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox11.MouseLeave
       If CheckBox6.Checked = False And CheckBox10.Checked = False And CheckBox9.Checked = False Then CheckBox6.Checked = True
   End Sub

   ''' <summary>
   ''' Click fires only on user action, so programmatic changes to CheckBox1 do not update
   ''' SpeedFlag.
   ''' </summary>
   Private Sub CheckBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.Click
       SpeedFlag = CheckBox1.Checked
       NumericUpDown1.Enabled = CheckBox1.Checked
       ' When the first engine entry is selected, CheckBox9 follows CheckBox1. This changes slot
       ' 73 through startIndex and also locks or unlocks the box.
       If ComboBox1.SelectedIndex = 0 Then
           CheckBox9.Checked = CheckBox1.Checked
           CheckBox9.Enabled = CheckBox1.Checked
           NumericUpDown6.Enabled = CheckBox1.Checked
       End If


   End Sub

   Private Sub MultiNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged, NumericUpDown4.ValueChanged, _
   NumericUpDown5.ValueChanged, NumericUpDown6.ValueChanged, NumericUpDown7.ValueChanged
       ' Dispatches by control Name, so renaming one of these NumericUpDowns silently breaks its
       ' track bar link. NumericUpDown1 and NumericUpDown2 are not handled here.
       Dim aNum As NumericUpDown = CType(sender, NumericUpDown)
       Select Case aNum.Name
           Case "NumericUpDown3"
               TrackBar1.Value = NumericUpDown3.Value
           Case "NumericUpDown4"
               TrackBar2.Value = NumericUpDown4.Value
           Case "NumericUpDown5"
               TrackBar24.Value = NumericUpDown5.Value
           Case "NumericUpDown6"
               TrackBar25.Value = NumericUpDown6.Value
           Case "NumericUpDown7"
               TrackBar26.Value = NumericUpDown7.Value
       End Select
   End Sub


End Class
