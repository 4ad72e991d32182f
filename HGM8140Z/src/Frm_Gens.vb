' Keeps the generator settings page in step with two shared configuration tables, BigConfig_1000
' and BigConfig_2000, by copying values between fixed list positions and the form's combo boxes
' and EditConfig controls. Load fills the combo boxes, sets captions for the current language,
' then reads the tables into the controls. Closing the form writes the controls back into the
' tables. Re-enabling the form lets ReadValueFlag pick the direction of the copy. Combo choices
' are stored as their zero-based SelectedIndex, so a stored number means the item at that position
' in the lists added during Load.
Imports SmartGen.Common

Public Class Frm_Gens
#Region "Form_Event"
    ''' <summary>
    ''' Acts only when the form becomes enabled; disabling it does nothing. When ReadValueFlag is
    ''' True, the table contents overwrite any unsaved edits in the controls; otherwise the edits
    ''' are pushed into the tables.
    ''' </summary>
    Private Sub Frm_Mains_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closing always writes the control values into the tables, so edits survive even if the form
    ''' is never re-enabled.
    ''' </summary>
    Private Sub Frm_Mains_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub
    ''' <summary>
    ''' Items must be added before ReadValue runs, because assigning a SelectedIndex beyond the item
    ''' count throws, and ReadValue's Catch would then skip every later assignment. Captions do not
    ''' touch values, so Linguister can run first.
    ''' </summary>
    Private Sub Frm_Mains_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddComboItem(Me.ComboBox1, GensOption_C, GensOption_TW, GensOption_E)

        ' All four action combo boxes get the same item list, so BigConfig_2000 entries 82 to 85
        ' share one numbering.
        AddComboItem(Me.ComboBox2, Action1_C, Action1_TW, Action1_E)
        AddComboItem(Me.ComboBox3, Action1_C, Action1_TW, Action1_E)
        AddComboItem(Me.ComboBox4, Action1_C, Action1_TW, Action1_E)
        AddComboItem(Me.ComboBox5, Action1_C, Action1_TW, Action1_E)

        Linguister()
        ReadValue()
    End Sub
#End Region

#Region "读取下位机"
    ''' <summary>
    ''' Copies each table entry into its control, in the same pairing that WriteValue uses in
    ''' reverse. The first exception stops the copy at that line, leaves the remaining controls
    ''' unchanged, and shows a message naming the form.
    ''' </summary>
    Private Sub ReadValue()
        Try
            ' A stored value outside the item range of ComboBox1 throws here, before any
            ' EditConfig control is filled.
            Me.ComboBox1.SelectedIndex = BigConfig_2000.ConfigList(2).IndataValue
            Me.EditConfig_1.CValue = BigConfig_1000.ConfigList(21).IndataValue
            Me.EditConfig_2.CValue = BigConfig_1000.ConfigList(22).IndataValue
            Me.EditConfig_3.CValue = BigConfig_1000.ConfigList(23).IndataValue
            Me.EditConfig_4.CValue = BigConfig_1000.ConfigList(24).IndataValue
            ' The pairing is crossed here: EditConfig_6 maps to entry 28 and EditConfig_5 to entry
            ' 27. WriteValue mirrors this, so a read followed by a write returns each value to its
            ' own entry.
            Me.EditConfig_6.CValue = BigConfig_1000.ConfigList(28).IndataValue
            Me.EditConfig_5.CValue = BigConfig_1000.ConfigList(27).IndataValue

            Me.EditConfig_7.CValue = BigConfig_2000.ConfigList(64).IndataValue
            Me.EditConfig_8.CValue = BigConfig_2000.ConfigList(65).IndataValue
            Me.EditConfig_9.CValue = BigConfig_2000.ConfigList(66).IndataValue
            Me.EditConfig_10.CValue = BigConfig_2000.ConfigList(67).IndataValue
            Me.EditConfig_12.CValue = BigConfig_2000.ConfigList(68).IndataValue
            Me.EditConfig_11.CValue = BigConfig_2000.ConfigList(69).IndataValue
            Me.EditConfig_13.CValue = BigConfig_2000.ConfigList(38).IndataValue
            Me.EditConfig_14.CValue = BigConfig_2000.ConfigList(39).IndataValue

            Me.ComboBox2.SelectedIndex = BigConfig_2000.ConfigList(82).IndataValue
            Me.ComboBox3.SelectedIndex = BigConfig_2000.ConfigList(83).IndataValue
            Me.ComboBox4.SelectedIndex = BigConfig_2000.ConfigList(84).IndataValue
            Me.ComboBox5.SelectedIndex = BigConfig_2000.ConfigList(85).IndataValue

        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, Title:="提示")
        End Try
    End Sub
#End Region

#Region "写下位机"
    ''' <summary>
    ''' Mirrors ReadValue, moving each control value into its table entry. It also recomputes
    ''' BigConfig_1000 entry 74 from the generator option. An exception stops the writes partway, so
    ''' entries before the failing line are already updated.
    ''' </summary>
    Private Sub WriteValue()
        Try
            ' With no item selected, SelectedIndex is -1, and that value is stored as is.
            BigConfig_2000.ConfigList(2).IndataValue = Me.ComboBox1.SelectedIndex
            BigConfig_1000.ConfigList(21).IndataValue = Me.EditConfig_1.CValue
            BigConfig_1000.ConfigList(22).IndataValue = Me.EditConfig_2.CValue
            BigConfig_1000.ConfigList(23).IndataValue = Me.EditConfig_3.CValue
            BigConfig_1000.ConfigList(24).IndataValue = Me.EditConfig_4.CValue
            BigConfig_1000.ConfigList(28).IndataValue = Me.EditConfig_6.CValue
            BigConfig_1000.ConfigList(27).IndataValue = Me.EditConfig_5.CValue

            If BigConfig_2000.ConfigList(2).IndataValue = 0 Then
                BigConfig_1000.ConfigList(74).IndataValue = SetStartValue(BigConfig_1000.ConfigList(74).IndataValue, True)
            Else
                BigConfig_1000.ConfigList(74).IndataValue = SetStartValue(BigConfig_1000.ConfigList(74).IndataValue, False)
            End If

            BigConfig_2000.ConfigList(64).IndataValue = Me.EditConfig_7.CValue
            BigConfig_2000.ConfigList(65).IndataValue = Me.EditConfig_8.CValue
            BigConfig_2000.ConfigList(66).IndataValue = Me.EditConfig_9.CValue
            BigConfig_2000.ConfigList(67).IndataValue = Me.EditConfig_10.CValue
            BigConfig_2000.ConfigList(68).IndataValue = Me.EditConfig_12.CValue
            BigConfig_2000.ConfigList(69).IndataValue = Me.EditConfig_11.CValue
            BigConfig_2000.ConfigList(38).IndataValue = Me.EditConfig_13.CValue
            BigConfig_2000.ConfigList(39).IndataValue = Me.EditConfig_14.CValue

            BigConfig_2000.ConfigList(82).IndataValue = Me.ComboBox2.SelectedIndex
            BigConfig_2000.ConfigList(83).IndataValue = Me.ComboBox3.SelectedIndex
            BigConfig_2000.ConfigList(84).IndataValue = Me.ComboBox4.SelectedIndex
            BigConfig_2000.ConfigList(85).IndataValue = Me.ComboBox5.SelectedIndex

        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, Title:="提示")
        End Try
    End Sub
#End Region


#Region "LinguisterInit"
    ''' <summary>
    ''' Sets captions for Chinese or Taiwan, and English for any other language setting. Only labels
    ''' and CName captions change, never CValue, so calling it again does not alter the settings.
    ''' </summary>
    Sub Linguister()

        If Language = _Language.Chinese Then

            Me.GroupBox6.Text = "发电"
            Me.Label1.Text = "发电选项"
            Me.EditConfig_1.CName = "发电机极数"
            Me.EditConfig_2.CName = "发电异常延时"
            Me.EditConfig_3.CName = "过压停机阈值"
            Me.EditConfig_4.CName = "欠压停机阈值"
            Me.EditConfig_6.CName = "过频停机阈值"
            Me.EditConfig_5.CName = "欠频停机阈值"


            Me.GroupBox1.Text = "过压警告"
            Me.EditConfig_7.CName = "阈值"
            Me.EditConfig_8.CName = "返回值"

            Me.GroupBox2.Text = "欠压警告"
            Me.EditConfig_9.CName = "阈值"
            Me.EditConfig_10.CName = "返回值"

            Me.GroupBox3.Text = "过频警告"
            Me.EditConfig_12.CName = "阈值"
            Me.EditConfig_11.CName = "返回值"

            Me.GroupBox4.Text = "欠频警告"
            Me.EditConfig_13.CName = "阈值"
            Me.EditConfig_14.CName = "返回值"

            Me.Label2.Text = "动作"
            Me.Label3.Text = "动作"
            Me.Label4.Text = "动作"
            Me.Label5.Text = "动作"

            Me.GroupBox5.Text = "过压停机"
            Me.GroupBox7.Text = "欠压停机"
            Me.GroupBox8.Text = "过频停机"
            Me.GroupBox9.Text = "欠频停机"

        ElseIf Language = _Language.Taiwan Then

            Me.GroupBox6.Text = "發電"
            Me.Label1.Text = "發電選項"
            Me.EditConfig_1.CName = "發電機極數"
            Me.EditConfig_2.CName = "發電异常延時"
            Me.EditConfig_3.CName = "過壓停機閾值"
            Me.EditConfig_4.CName = "欠壓停機閾值"
            Me.EditConfig_6.CName = "超頻停機閾值"
            Me.EditConfig_5.CName = "欠頻停機閾值"


            Me.GroupBox1.Text = "過壓警告"
            Me.EditConfig_7.CName = "閾值"
            Me.EditConfig_8.CName = "返回值"

            Me.GroupBox2.Text = "欠壓警告"
            Me.EditConfig_9.CName = "閾值"
            Me.EditConfig_10.CName = "返回值"

            Me.GroupBox3.Text = "過頻警告"
            Me.EditConfig_12.CName = "閾值"
            Me.EditConfig_11.CName = "返回值"

            Me.GroupBox4.Text = "欠頻警告"
            Me.EditConfig_13.CName = "閾值"
            Me.EditConfig_14.CName = "返回值"

            Me.Label2.Text = "動作"
            Me.Label3.Text = "動作"
            Me.Label4.Text = "動作"
            Me.Label5.Text = "動作"

            Me.GroupBox5.Text = "過壓停機"
            Me.GroupBox7.Text = "欠壓停機"
            Me.GroupBox8.Text = "過頻停機"
            Me.GroupBox9.Text = "欠頻停機"

        Else

            Me.GroupBox6.Text = "Generator"
            Me.Label1.Text = "Generator Options"
            Me.EditConfig_1.CName = "Generator Poles"
            Me.EditConfig_2.CName = "Abnormal Delay"
            Me.EditConfig_3.CName = "Over Volt Shutdown"
            Me.EditConfig_4.CName = "Under Volt Shutdown"
            Me.EditConfig_6.CName = "Over Freq Shutdown"
            Me.EditConfig_5.CName = "Under Freq Shutdown"


            Me.GroupBox1.Text = "Over Voltage Warn"
            Me.EditConfig_7.CName = "Set Value"
            Me.EditConfig_8.CName = "Return"

            Me.GroupBox2.Text = "Under Voltage Warn"
            Me.EditConfig_9.CName = "Set Value"
            Me.EditConfig_10.CName = "Return"

            Me.GroupBox3.Text = "Over Freq Warn"
            Me.EditConfig_12.CName = "Set Value"
            Me.EditConfig_11.CName = "Return"

            Me.GroupBox4.Text = "Under Freq Warn"
            Me.EditConfig_13.CName = "Set Value"
            Me.EditConfig_14.CName = "Return"

            Me.Label2.Text = "Action"
            Me.Label3.Text = "Action"
            Me.Label4.Text = "Action"
            Me.Label5.Text = "Action"

            Me.GroupBox5.Text = "Over Volt Shutdown"
            Me.GroupBox7.Text = "Under Volt Shutdown"
            Me.GroupBox8.Text = "Over Freq Shutdown"
            Me.GroupBox9.Text = "Under Freq Shutdown"

        End If
    End Sub
#End Region


    ''' <summary>
    ''' Forces the pole count to be even by raising odd values by one: 3 becomes 4, and -3 becomes
    ''' -2, because -3 Mod 2 is -1. If setting CValue raises CValueChange again, the new even value
    ''' fails the test, so the handler does not loop.
    ''' </summary>
    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_1.CValueChange
        If Me.EditConfig_1.CValue Mod 2 <> 0 Then
            Me.EditConfig_1.CValue = Me.EditConfig_1.CValue + 1
        End If

    End Sub

End Class
