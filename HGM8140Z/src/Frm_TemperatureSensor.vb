' Lets the user view and edit temperature sensor settings by mapping combo boxes, check boxes and
' edit controls onto entries in the shared configuration lists BigConfig_1000, BigConfig_2000,
' BigConfig_SensorAlarm_2800 and BigConfig_1106. On load it fills the combo boxes, applies the
' language labels, then calls ReadValue to copy the stored values into the controls. WriteValue
' copies them back when the form closes, or when the form is re-enabled and ReadValueFlag is
' False. The two curve buttons open dialogs whose results come back through the shared CurveDefine
' and selectCurve objects, and sensor curve points end up in BigConfig_1106.
Imports SmartGen.Common

Public Class Frm_TemperatureSensor
    ''' <summary>
    ''' When the form becomes enabled again, the shared ReadValueFlag picks the direction. True
    ''' reloads the controls from the configuration lists, and False pushes the controls' current
    ''' values into them.
    ''' </summary>
    Private Sub Frm_Mains_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        If Me.Enabled = True Then
            If ReadValueFlag = True Then
                Call ReadValue()
            Else
                Call WriteValue()
            End If
        End If
    End Sub
    Private Sub Frm_Mains_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Writing on close keeps the user's edits in the shared lists after the form is gone.
        Call WriteValue()
    End Sub
    Private Sub Frm_Mains_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo items must exist before ReadValue sets SelectedIndex, or the assignment
        ' throws. Linguister also runs before ReadValue so that GroupBox1.Text holds the localized
        ' caption that Button1 passes on.
        Call AddComboItem(ComboBox1, Temperature_C, Temperature_TW, Temperature_E)
        Call AddComboItem(ComboBox2, Sensor_Action_C, Sensor_Action_TW, Sensor_Action_E)
        Call AddComboItem(ComboBox3, HighTempSD_Action_C, HighTempSD_Action_TW, HighTempSD_Action_E)
        Call Linguister()
        Call ReadValue()
    End Sub
    Private Sub ReadValue()
        Try
            ' An index outside a combo box's item range throws here. The catch then shows a
            ' message, and the controls after the failing line keep their previous values.
            Me.ComboBox1.SelectedIndex = CInt(BigConfig_1000.ConfigList(81).IndataValue)
            Me.ComboBox2.SelectedIndex = CInt(BigConfig_1000.ConfigList(43).IndataValue)
            Me.ComboBox3.SelectedIndex = CInt(BigConfig_2000.ConfigList(34).IndataValue)
            ' Only a stored 1 checks the box; any other value leaves it unchecked. Setting Checked
            ' also raises the CheckedChanged handlers below, so the panels follow the loaded
            ' state.
            Me.CheckBox4.Checked = IIf(BigConfig_SensorAlarm_2800.ConfigList(0).IndataValue = 1, True, False)
            Me.EditConfig_5.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(1).IndataValue)
            Me.EditConfig_6.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(2).IndataValue)
            Me.CheckBox3.Checked = IIf(BigConfig_SensorAlarm_2800.ConfigList(3).IndataValue = 1, True, False)
            Me.EditConfig_7.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(4).IndataValue)
            Me.EditConfig_8.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(5).IndataValue)
            Me.EditConfig_1.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(6).IndataValue)
            Me.EditConfig_2.CValue = CLng(BigConfig_2000.ConfigList(3).IndataValue)
            Me.EditConfig_3.CValue = CLng(BigConfig_2000.ConfigList(4).IndataValue)
            Me.EditConfig_4.CValue = CLng(BigConfig_2000.ConfigList(5).IndataValue)
            Me.CheckBox5.Checked = IIf(BigConfig_SensorAlarm_2800.ConfigList(7).IndataValue = 1, True, False)
            Me.EditConfig_11.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(8).IndataValue)
            Me.EditConfig_10.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(9).IndataValue)
            Me.EditConfig_9.CValue = CLng(BigConfig_SensorAlarm_2800.ConfigList(10).IndataValue)
            Me.CheckBox1.Checked = IIf(BigConfig_1000.ConfigList(68).IndataValue = 1, True, False)
        Catch ex As Exception
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub
    Private Sub WriteValue()
        Try
            ' Controls go back to the same list entries ReadValue reads, in the same order. If a
            ' conversion overflows (for example a SelectedIndex of -1), the entries before that
            ' line are already written when the catch runs.
            BigConfig_1000.ConfigList(81).IndataValue = CUShort(Me.ComboBox1.SelectedIndex)
            BigConfig_1000.ConfigList(43).IndataValue = CUShort(Me.ComboBox2.SelectedIndex)
            BigConfig_2000.ConfigList(34).IndataValue = CUShort(Me.ComboBox3.SelectedIndex)
            BigConfig_SensorAlarm_2800.ConfigList(0).IndataValue = IIf(Me.CheckBox4.Checked = True, 1, 0)
            BigConfig_SensorAlarm_2800.ConfigList(1).IndataValue = CUShort(Me.EditConfig_5.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(2).IndataValue = CUShort(Me.EditConfig_6.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(3).IndataValue = IIf(Me.CheckBox3.Checked = True, 1, 0)
            BigConfig_SensorAlarm_2800.ConfigList(4).IndataValue = CUShort(Me.EditConfig_7.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(5).IndataValue = CUShort(Me.EditConfig_8.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(6).IndataValue = CUShort(Me.EditConfig_1.CValue)
            BigConfig_2000.ConfigList(3).IndataValue = CUShort(Me.EditConfig_2.CValue)
            BigConfig_2000.ConfigList(4).IndataValue = CUShort(Me.EditConfig_3.CValue)
            BigConfig_2000.ConfigList(5).IndataValue = CUShort(Me.EditConfig_4.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(7).IndataValue = IIf(Me.CheckBox5.Checked = True, 1, 0)
            BigConfig_SensorAlarm_2800.ConfigList(8).IndataValue = CUShort(Me.EditConfig_11.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(9).IndataValue = CUShort(Me.EditConfig_10.CValue)
            BigConfig_SensorAlarm_2800.ConfigList(10).IndataValue = CUShort(Me.EditConfig_9.CValue)
            BigConfig_1000.ConfigList(68).IndataValue = IIf(Me.CheckBox1.Checked = True, 1, 0)
            ' Only the built-in curve types 2 to 8 overwrite the sixteen BigConfig_1106 entries.
            ' Other types leave whatever Button2 or the curve dialog stored there.
            Select Case Me.ComboBox1.SelectedIndex
                Case 2, 3, 4, 5, 6, 7, 8
                    For i As Integer = 0 To 7
                        ' Each row of Edit_TemIn_Curve for the selected type holds eight
                        ' 5-character fields. Mid takes field i at position 1 + i * 5, so i = 2
                        ' reads characters 11 to 15. Entries 0 to 7 get the row-0 value times 10,
                        ' and entries 8 to 15 get the row-1 value unscaled. Text that Val cannot
                        ' parse becomes 0.
                        BigConfig_1106.ConfigList(0 + i).IndataValue = CUShort(Val(Mid(Edit_TemIn_Curve(0, Me.ComboBox1.SelectedIndex), 1 + i * 5, 5)) * 10)
                        BigConfig_1106.ConfigList(8 + i).IndataValue = CUShort(Val(Mid(Edit_TemIn_Curve(1, Me.ComboBox1.SelectedIndex), 1 + i * 5, 5)))
                    Next
            End Select
        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub
    ''' <summary>
    ''' Relabels the controls for the current global Language. Simplified and Traditional Chinese
    ''' have their own texts, and every other value falls back to English. It is public so the
    ''' labels can be refreshed from outside the form.
    ''' </summary>
    Public Sub Linguister()
        Dim langtemp As Integer
        langtemp = Language
        If langtemp = _Language.lg_zh_cn Then
            GroupBox1.Text = "温度传感器"
            Label1.Text = "曲线类型"
            Label2.Text = "开路动作"
            CheckBox1.Text = "温度高禁止停机使能"
            CheckBox4.Text = "过高停机"
            EditConfig_5.CName = "阈值"
            EditConfig_6.CName = "延时值"
            CheckBox3.Text = "过高警告"
            EditConfig_7.CName = "阈值"
            EditConfig_8.CName = "返回值"
            EditConfig_1.CName = "延时值"
            GroupBox9.Text = "加热控制"
            EditConfig_2.CName = "打开阈值"
            EditConfig_3.CName = "关闭阈值"
            EditConfig_4.CName = "最长加热时间"
            CheckBox5.Text = "冷却控制"
            EditConfig_11.CName = "打开阈值"
            EditConfig_10.CName = "关闭阈值"
            EditConfig_9.CName = "最长冷却时间"
            Label3.Text = "温度高停机动作"
        ElseIf langtemp = _Language.lg_zh_tw Then
            GroupBox1.Text = "溫度傳感器"
            Label1.Text = "曲線類型"
            Label2.Text = "開路動作"
            CheckBox1.Text = "溫度高禁止停機使能"
            CheckBox4.Text = "過高停機"
            EditConfig_5.CName = "閾值"
            EditConfig_6.CName = "延時值"
            CheckBox3.Text = "過高警告"
            EditConfig_7.CName = "閾值"
            EditConfig_8.CName = "返回值"
            EditConfig_1.CName = "延時值"
            GroupBox9.Text = "加熱控制"
            EditConfig_2.CName = "打開閾值"
            EditConfig_3.CName = "關閉閾值"
            EditConfig_4.CName = "最長加熱時間"
            CheckBox5.Text = "冷卻控制"
            EditConfig_11.CName = "打開閾值"
            EditConfig_10.CName = "關閉閾值"
            EditConfig_9.CName = "最長冷卻時間"
            Label3.Text = "溫度高停機動作"
        Else
            GroupBox1.Text = "Temperature Sensor"
            Label1.Text = "Curve Type"
            Label2.Text = "Open Circuit Action"
            CheckBox1.Text = "High Temperature Stop Inhibit"
            CheckBox4.Text = "High Shutdown"
            EditConfig_5.CName = "Set Value"
            EditConfig_6.CName = "Delay"
            CheckBox3.Text = "High Warning"
            EditConfig_7.CName = "Set Value"
            EditConfig_8.CName = "Return"
            EditConfig_1.CName = "Delay"
            GroupBox9.Text = "Heater Contorl"
            EditConfig_2.CName = "On"
            EditConfig_3.CName = "Off"
            EditConfig_4.CName = "Max Time"
            CheckBox5.Text = "Cooler Contorl"
            EditConfig_11.CName = "On"
            EditConfig_10.CName = "Off"
            EditConfig_9.CName = "Max Time"
            Label3.Text = "High Temp. Shutdown"
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The curve dialog is configured through the shared CurveDefine fields rather than
        ' parameters, so they must be set before ShowDialog. Types 1, 9 and 10 are user-defined
        ' curves and also set Curve_DefineName. Every other type only clears Curve_User, which
        ' leaves Curve_DefineName as it was.
        CurveDefine.Curve_Caption = Me.GroupBox1.Text
        CurveDefine.Curve_Index = CByte(Me.ComboBox1.SelectedIndex)
        CurveDefine.Curve_Name = Me.ComboBox1.Text
        CurveDefine.Sensor_Type = _Sensor_Type.温度
        Select Case Me.ComboBox1.SelectedIndex
            Case 1
                CurveDefine.Curve_User = True
                CurveDefine.Curve_DefineName = _Curve_DefineName.自定义电阻曲线
            Case 9
                CurveDefine.Curve_User = True
                CurveDefine.Curve_DefineName = _Curve_DefineName.自定义4_20mA
            Case 10
                CurveDefine.Curve_User = True
                CurveDefine.Curve_DefineName = _Curve_DefineName.自定义0_5V
            Case 2, 4, 5, 6, 7, 8
                CurveDefine.Curve_User = False
            Case Else
                CurveDefine.Curve_User = False
        End Select
        Dim curveForm As New Frm_curve
        curveForm.ShowDialog()
        ' The dialog may change Curve_Index, so the combo box is reset from it. That raises
        ' SelectedIndexChanged and updates the button states.
        Me.ComboBox1.SelectedIndex = CurveDefine.Curve_Index
        curveForm.Close()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Curve types 0, 11 and 12 have no editable curve, so both curve buttons are disabled for
        ' them.
        If Me.ComboBox1.SelectedIndex = 0 Or Me.ComboBox1.SelectedIndex = 11 Or Me.ComboBox1.SelectedIndex = 12 Then
            Me.Button1.Enabled = False
            Me.Button2.Enabled = False
        Else
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loading a curve moves a built-in selection (index 2 to 8) to index 1 first. WriteValue
    ''' copies the built-in curve table into BigConfig_1106 for indexes 2 to 8, so without this the
    ''' loaded points would be overwritten on the next write.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The selected points are read from the shared selectCurve object after the dialog returns
        ' OK. On cancel nothing is changed.
        If FrmSelectCurve.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Me.ComboBox1.SelectedIndex > 1 And Me.ComboBox1.SelectedIndex < 9 Then
                Me.ComboBox1.SelectedIndex = 1
            End If
            For i As Byte = 0 To 7
                ' Uses the same layout as WriteValue: entries 0 to 7 hold X times 10, and entries
                ' 8 to 15 hold Y.
                BigConfig_1106.ConfigList(0 + i).IndataValue = CUShort(selectCurve.PointXY(i).X * 10)
                BigConfig_1106.ConfigList(8 + i).IndataValue = CUShort(selectCurve.PointXY(i).Y)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shared by the heater and cooler on/off threshold controls, and shows each value in both
    ''' scales. For example, CValue 25 gives 32 + 25 * 1.8 = 77, displayed as "25°C(77°F)".
    ''' </summary>
    Private Sub EditConfig_1_CValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditConfig_2.CValueChange, EditConfig_3.CValueChange, EditConfig_11.CValueChange, EditConfig_10.CValueChange
        With CType(sender, UserControl.EditConfig_)
            .CView = .CValue & "°C(" & Format(32 + (.CValue * 1.8), "###") & "°F)"
        End With
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' The shutdown threshold and delay panel is editable only while high shutdown is enabled.
        Me.Panel5.Enabled = Me.CheckBox4.Checked
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' The warning panel is editable only while high warning is enabled.
        Me.Panel3.Enabled = Me.CheckBox3.Checked
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' The cooler threshold panel is editable only while cooler control is enabled.
        Me.Panel8.Enabled = Me.CheckBox5.Checked
    End Sub

End Class
