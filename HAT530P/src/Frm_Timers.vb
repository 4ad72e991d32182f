''' <summary>
''' Edits eight timer settings stored in Define_530P.BigConfig_Timers.ConfigList, using the
''' EditConfig_1 to EditConfig_8 controls. On load it hides rows for one model, sets the units and
''' ranges of EditConfig_5 and EditConfig_7 from a module setting, sets the captions, and then reads
''' the values in. Each later Enabled change, and each time the form is shown, copies values one way
''' chosen by SmartGen.Common.ReadValueFlag: true fills the controls from the list, false writes the
''' controls back to the list. Closing the form always writes.
''' </summary>
Public Class Frm_Timers


#Region "控件事件"

    ''' <summary>
    ''' Fires both when the form is enabled and when it is disabled, so a sync in the flag's
    ''' direction happens on either change.
    ''' </summary>
    Private Sub Frm_Timers520_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        If SmartGen.Common.ReadValueFlag Then
            ReadValue()
        Else
            WriteValue()
        End If
    End Sub
    ''' <summary>
    ''' Only showing the form triggers a sync. Hiding it leaves values untouched.
    ''' </summary>
    Private Sub Frm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            If SmartGen.Common.ReadValueFlag Then
                ReadValue()
            Else
                WriteValue()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes whatever ReadValueFlag holds, so control values on close always overwrite the list.
    ''' </summary>
    Private Sub Frm_Timers520_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WriteValue()
    End Sub

    Private Sub Frm_Timers520_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hides the last two rows and shrinks the group box by two row heights, measured from
        ' EditConfig_7 alone.
        If SmartGen.Common.InitValue(0) = "HAT520N" Then
            EditConfig_7.Visible = False
            EditConfig_8.Visible = False
            GroupBox1.Height -= EditConfig_7.Height * 2
        End If
        ' A value of 2 makes close and open delays whole milliseconds with scale 1. Otherwise they
        ' are tenths of a second with scale 10: the numeric maximum is 100 while the track maximum
        ' stays 1000.
        If Define_530P.BigConfig_Module.ConfigList(3).IndataValue = 2 Then
            EditConfig_5.CNTScale = 1
            EditConfig_5.CNumIncrement = 1
            EditConfig_5.CNumPoint = 0
            EditConfig_5.CRange = "(0-1000)ms"
            EditConfig_5.CNumMax = 1000
            EditConfig_5.CTrackMax = 1000
            EditConfig_5.CUnit = "ms"
            EditConfig_7.CNTScale = 1
            EditConfig_7.CNumIncrement = 1
            EditConfig_7.CNumPoint = 0
            EditConfig_7.CRange = "(1-1000)ms"
            EditConfig_7.CNumMax = 1000
            EditConfig_7.CNumMin = 1
            EditConfig_7.CTrackMax = 1000
            EditConfig_7.CTrackMin = 1
            EditConfig_7.CUnit = "ms"
        Else
            EditConfig_5.CNTScale = 10
            EditConfig_5.CNumIncrement = 0.1
            EditConfig_5.CNumPoint = 1
            EditConfig_5.CRange = "(0-100.0)s"
            EditConfig_5.CNumMax = 100
            EditConfig_5.CTrackMax = 1000
            EditConfig_5.CUnit = "s"
            EditConfig_7.CNTScale = 10
            EditConfig_7.CNumIncrement = 0.1
            EditConfig_7.CNumPoint = 1
            EditConfig_7.CRange = "(0.1-100.0)s"
            EditConfig_7.CNumMax = 100
            EditConfig_7.CNumMin = 0.1
            EditConfig_7.CTrackMax = 1000
            EditConfig_7.CTrackMin = 1
            EditConfig_7.CUnit = "s"
        End If

        '语言转换
        Linguister()
        '赋值
        ReadValue()
    End Sub

#End Region

#Region "赋值"

    ''' <summary>
    ''' Load calls this only after the scales and ranges above are set, so values are applied under
    ''' the final limits.
    ''' </summary>
    Private Sub ReadValue()
        Try
            EditConfig_1.CValue = Define_530P.BigConfig_Timers.ConfigList(0).IndataValue

            EditConfig_2.CValue = Define_530P.BigConfig_Timers.ConfigList(1).IndataValue

            EditConfig_3.CValue = Define_530P.BigConfig_Timers.ConfigList(2).IndataValue

            EditConfig_4.CValue = Define_530P.BigConfig_Timers.ConfigList(3).IndataValue

            EditConfig_5.CValue = Define_530P.BigConfig_Timers.ConfigList(4).IndataValue

            ' Control 6 maps to entry 6 and control 7 to entry 5. WriteValue mirrors this crossed
            ' mapping, so both methods must change together.
            EditConfig_6.CValue = Define_530P.BigConfig_Timers.ConfigList(6).IndataValue

            EditConfig_7.CValue = Define_530P.BigConfig_Timers.ConfigList(5).IndataValue

            EditConfig_8.CValue = Define_530P.BigConfig_Timers.ConfigList(7).IndataValue
            ' Shows the raw value as tenths of a second, e.g. 35 becomes "3.5s". The change
            ' handler below uses the same format.
            EditConfig_6.CView = Format(EditConfig_6.CValue / 10, "0.0") + "s"
        Catch ex As Exception
            ' An exception stops the remaining assignments. Controls already filled keep their new
            ' values.
            MsgBox(Text + " - ReadValue() Error!", MsgBoxStyle.Information, Common_530P.Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub


    Private Sub WriteValue()
        Try
            ' CUShort throws OverflowException outside 0 to 65535 and rounds fractions to the
            ' nearest even. The Catch then leaves earlier entries written and later ones
            ' unchanged.
            Define_530P.BigConfig_Timers.ConfigList(0).IndataValue = CUShort(EditConfig_1.CValue)

            Define_530P.BigConfig_Timers.ConfigList(1).IndataValue = CUShort(EditConfig_2.CValue)

            Define_530P.BigConfig_Timers.ConfigList(2).IndataValue = CUShort(EditConfig_3.CValue)

            Define_530P.BigConfig_Timers.ConfigList(3).IndataValue = CUShort(EditConfig_4.CValue)

            Define_530P.BigConfig_Timers.ConfigList(4).IndataValue = CUShort(EditConfig_5.CValue)

            Define_530P.BigConfig_Timers.ConfigList(6).IndataValue = CUShort(EditConfig_6.CValue)

            Define_530P.BigConfig_Timers.ConfigList(5).IndataValue = CUShort(EditConfig_7.CValue)

            Define_530P.BigConfig_Timers.ConfigList(7).IndataValue = CUShort(EditConfig_8.CValue)
        Catch ex As Exception
            MsgBox(Text + " - WriteValue() Error!", MsgBoxStyle.Information, Common_530P.Info(ParaSet_530P.info_Text.提示))
        End Try
    End Sub

#End Region

#Region "语言转换"

    Private Sub Linguister()
        ' 0 selects Chinese captions. Any other value selects English.
        If SmartGen.Common.InitValue(1) = 0 Then
            Me.GroupBox1.Text = "定时器"
            EditConfig_1.CName = "一路电压异常延时"
            EditConfig_2.CName = "二路电压异常延时"
            EditConfig_3.CName = "发电机组开机延时"
            EditConfig_4.CName = "发电机组停机延时"
            EditConfig_5.CName = "合闸延时"
            EditConfig_6.CName = "过转换延时"
            EditConfig_7.CName = "分闸延时"
            EditConfig_8.CName = "开关转换间隔"
        Else
            Me.GroupBox1.Text = "Timer"
            EditConfig_1.CName = "1# Volts Abnormal Delay"
            EditConfig_2.CName = "2# Volts Abnormal Delay"
            EditConfig_3.CName = "Gen Start Delay"
            EditConfig_4.CName = "Gen stop Delay"
            EditConfig_5.CName = "Close Delay"
            EditConfig_6.CName = "Transfer Delay Expired"
            EditConfig_7.CName = "Open Delay"
            EditConfig_8.CName = "Transfer Interval"
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Keeps the tenths-of-a-second text in step whenever the value changes.
    ''' </summary>
    Private Sub EditConfig_6_CValueChange(sender As Object, e As EventArgs) Handles EditConfig_6.CValueChange
        EditConfig_6.CView = Format(EditConfig_6.CValue / 10, "0.0") + "s"
    End Sub
End Class
