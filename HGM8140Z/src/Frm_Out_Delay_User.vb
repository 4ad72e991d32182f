' Edits the timing settings of one numbered user output held in the shared
' BigConfig_UserOutput_2700 list: a delay, a duration, two combo choices and a 16-bit word of
' active periods. On load, the form's Tag gives the number, which is joined to fixed enum member
' names to find five positions in ConfigList. ReadValue copies those list entries into the
' controls, and WriteValue copies the controls back. Writing happens on close, and also on
' re-enable when ReadValueFlag is false. Both methods rely on the indexes that Load resolves
' first.
Imports SmartGen.Common
Imports SmartGen.SharedFun
Public Class Frm_Out_Delay_User
    ''' <summary>
    ''' Comes from the form's Tag and is shown in Label16. It also ends every enum member name
    ''' looked up in Load, so Tag 3 selects the members whose names end in 3.
    ''' </summary>
    Private ID As Byte
    ''' <summary>
    ''' These five fields are positions in BigConfig_UserOutput_2700.ConfigList, each resolved once
    ''' in Load from an enum member's underlying value.
    ''' </summary>
    Private Validtime_Index As Integer
    Private Delayoutput_Index As Integer
    Private Outputtime_Index As Integer
    Private Andoutputtype_Index As Integer
    Private Andoutputcontent_Index As Integer
    ''' <summary>
    ''' Only the change to enabled acts, and ReadValueFlag picks the direction. When true, the
    ''' controls are reloaded from the list. When false, the control values are pushed into the
    ''' list. Disabling the form does nothing.
    ''' </summary>
    Private Sub Frm_Out_Delay_User_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Enabled = True Then
            If ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes back on close so that edits made since the last write reach the shared list.
    ''' </summary>
    Private Sub Frm_Out_Delay_User_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub
    Private Sub Frm_Out_Delay_User_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Val reads leading numeric text, so a non-numeric Tag gives 0. A result above 255 cannot
        ' fit in a Byte, and the conversion throws.
        ID = Val(Me.Tag)
        Label16.Text = ID
        ' Enum.Parse finds the member named by the fixed text plus ID. If no such member exists it
        ' throws ArgumentException, and Load has no Try to catch it.
        Validtime_Index = System.Enum.Parse(GetType(Mod_Enum_6100N.Config_UserOutput_2700), "有效时间段" & ID)
        Delayoutput_Index = System.Enum.Parse(GetType(Mod_Enum_6100N.Config_UserOutput_2700), "延时输出时间" & ID)
        Outputtime_Index = System.Enum.Parse(GetType(Mod_Enum_6100N.Config_UserOutput_2700), "输出时间" & ID)
        Andoutputtype_Index = System.Enum.Parse(GetType(Mod_Enum_6100N.Config_UserOutput_2700), "与输出有效类型" & ID)
        Andoutputcontent_Index = System.Enum.Parse(GetType(Mod_Enum_6100N.Config_UserOutput_2700), "与输出内容" & ID)
        ' The combo items must exist before ReadValue sets SelectedIndex. Otherwise the index is
        ' out of range and ReadValue's catch shows its error box.
        AddComboItem(ComboBox1, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox2, Av_C, Av_TW, Av_E)
        Linguister()
        ReadValue()
    End Sub
    ''' <summary>
    ''' All reads share one Try, so a failure stops at that step: the controls after it keep their
    ''' old state and one message is shown.
    ''' </summary>
    Private Sub ReadValue()
        Try
            ' The stored number is used directly as the combo position, for example 0 selects the
            ' first item. WriteValue stores SelectedIndex back, so the two calls round-trip.
            ComboBox1.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(Andoutputcontent_Index).IndataValue
            ComboBox2.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(Andoutputtype_Index).IndataValue
            EditConfig_1.CValue = BigConfig_UserOutput_2700.ConfigList(Delayoutput_Index).IndataValue
            EditConfig_2.CValue = BigConfig_UserOutput_2700.ConfigList(Outputtime_Index).IndataValue

            ' CheckBoxN is paired with the bit number N-1 passed to BitByteN, so the 16 boxes
            ' cover bits 0 through 15 of the same stored word.
            CheckBox1.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 0)
            CheckBox2.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 1)
            CheckBox3.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 2)
            CheckBox4.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 3)
            CheckBox5.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 4)
            CheckBox6.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 5)
            CheckBox7.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 6)
            CheckBox8.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 7)
            CheckBox9.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 8)
            CheckBox10.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 9)
            CheckBox11.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 10)
            CheckBox12.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 11)
            CheckBox13.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 12)
            CheckBox14.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 13)
            CheckBox15.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 14)
            CheckBox16.Checked = BitByteN(BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue, 15)
        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub
    ''' <summary>
    ''' Values are written in order inside one Try. If a later step throws, the earlier writes have
    ''' already reached the list.
    ''' </summary>
    Private Sub WriteValue()
        Try

            ' SelectedIndex is -1 when no item is selected, and that value would be stored as it
            ' is.
            BigConfig_UserOutput_2700.ConfigList(Andoutputcontent_Index).IndataValue = ComboBox1.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(Andoutputtype_Index).IndataValue = ComboBox2.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(Delayoutput_Index).IndataValue = EditConfig_1.CValue
            BigConfig_UserOutput_2700.ConfigList(Outputtime_Index).IndataValue = EditConfig_2.CValue

            ' The stored word is the starting point, and BitSet then replaces bits 0 through 15
            ' one at a time. Because val is a UShort, a stored value outside 0 to 65535 throws on
            ' assignment, which the catch reports.
            Dim val As UShort
            val = BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue
            val = BitSet(CheckBox1.Checked, val, 0)
            val = BitSet(CheckBox2.Checked, val, 1)
            val = BitSet(CheckBox3.Checked, val, 2)
            val = BitSet(CheckBox4.Checked, val, 3)
            val = BitSet(CheckBox5.Checked, val, 4)
            val = BitSet(CheckBox6.Checked, val, 5)
            val = BitSet(CheckBox7.Checked, val, 6)
            val = BitSet(CheckBox8.Checked, val, 7)
            val = BitSet(CheckBox9.Checked, val, 8)
            val = BitSet(CheckBox10.Checked, val, 9)
            val = BitSet(CheckBox11.Checked, val, 10)
            val = BitSet(CheckBox12.Checked, val, 11)
            val = BitSet(CheckBox13.Checked, val, 12)
            val = BitSet(CheckBox14.Checked, val, 13)
            val = BitSet(CheckBox15.Checked, val, 14)
            val = BitSet(CheckBox16.Checked, val, 15)
            BigConfig_UserOutput_2700.ConfigList(Validtime_Index).IndataValue = val
        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the captions by the current Language. Any language other than the two Chinese ones
    ''' falls through to English. It is Public, so callers can relabel the open form.
    ''' </summary>
    Public Sub Linguister()
        If Language = SmartGen.Common._Language.简体中文 Then
            Me.GroupBox2.Text = "自定义时间段配置内容"
            Me.EditConfig_1.CName = "延时输出时间"
            Me.EditConfig_2.CName = "输出时间"
            Me.GroupBox4.Text = "有效时间段"
            Me.CheckBox1.Text = "1 待机"
            Me.CheckBox2.Text = "2 预热"
            Me.CheckBox3.Text = "3 燃油输出"
            Me.CheckBox4.Text = "4 起动"
            Me.CheckBox5.Text = "5 起动间隔"
            Me.CheckBox6.Text = "6 安全延时"
            Me.CheckBox7.Text = "7 开机怠速"
            Me.CheckBox8.Text = "8 高速暖机"
            Me.CheckBox9.Text = "9 准备带载"
            Me.CheckBox10.Text = "10 正常运行"
            Me.CheckBox11.Text = "11 高速散热"
            Me.CheckBox12.Text = "12 停机怠速"
            Me.CheckBox13.Text = "13 得电停机"
            Me.CheckBox14.Text = "14 等待停稳"
            Me.CheckBox15.Text = "15 停机失败"
            Me.CheckBox16.Text = "16 停稳后"
        ElseIf Language = SmartGen.Common._Language.繁体中文 Then
            Me.GroupBox2.Text = "自定義時間段配置內容"
            Me.EditConfig_1.CName = "延時輸出時間"
            Me.EditConfig_2.CName = "輸出時間"
            Me.GroupBox4.Text = "有效時間段"
            Me.CheckBox1.Text = "1 待機"
            Me.CheckBox2.Text = "2 預熱"
            Me.CheckBox3.Text = "3 燃油輸出"
            Me.CheckBox4.Text = "4 起動"
            Me.CheckBox5.Text = "5 起動間隔"
            Me.CheckBox6.Text = "6 安全延時"
            Me.CheckBox7.Text = "7 開機怠速"
            Me.CheckBox8.Text = "8 高速暖機"
            Me.CheckBox9.Text = "9 准備帶載"
            Me.CheckBox10.Text = "10 正常運行"
            Me.CheckBox11.Text = "11 高速散熱"
            Me.CheckBox12.Text = "12 停機怠速"
            Me.CheckBox13.Text = "13 得電停機"
            Me.CheckBox14.Text = "14 等待停穩"
            Me.CheckBox15.Text = "15 停機失敗"
            Me.CheckBox16.Text = "16 停穩後"
        Else
            Me.GroupBox2.Text = "User Defined Period"
            Me.EditConfig_1.CName = "Delay"
            Me.EditConfig_2.CName = "Duration"
            Me.GroupBox4.Text = "Active Period"
            Me.CheckBox1.Text = "1 Standby"
            Me.CheckBox2.Text = "2 Pre-heat"
            Me.CheckBox3.Text = "3 Fuel Relay Output"
            Me.CheckBox4.Text = "4 Crank"
            Me.CheckBox5.Text = "5 Crank Interval"
            Me.CheckBox6.Text = "6 Safety On"
            Me.CheckBox7.Text = "7 Start Idle"
            Me.CheckBox8.Text = "8 Warming Up"
            Me.CheckBox9.Text = "9 Waiting For Load"
            Me.CheckBox10.Text = "10 Normal Run"
            Me.CheckBox11.Text = "11 Cooling Down"
            Me.CheckBox12.Text = "12 Stop Idle"
            Me.CheckBox13.Text = "13 Energize to Stop"
            Me.CheckBox14.Text = "14 Stop Duration"
            Me.CheckBox15.Text = "15 Fail to Stop"
            Me.CheckBox16.Text = "16 After Stop"
        End If
    End Sub

    ''' <summary>
    ''' Handles EditConfig_2's Load without doing anything; that field's value is set by ReadValue.
    ''' </summary>
    Private Sub EditConfig_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditConfig_2.Load

    End Sub
End Class
