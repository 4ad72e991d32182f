' Lets the user view and change a controller's serial communication settings, and write the PC
' clock to it. Load raises the shared ComCmd flags, fills the combo boxes and starts Timer1, whose
' ticks rerun DisplayData so the labels and Set buttons follow the current link state and
' configuration values. Each Set handler puts its value in the shared JZDataBuf and then assigns a
' target address to ComCmd.WriteJZData, skipping the click while that property is still nonzero.
Imports HAT553.Common_553
Imports HAT553.ParaSet_553
Imports HAT553.Define_553
Imports HAT553.Mod_Enum_553
Imports SmartGen
Imports SmartGen.Common
Public Class Frm_Communication

    Private Sub Frm_DateTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Ticks call DisplayData, so the buttons become usable as soon as the link and
        ' configuration agree, without reopening the form.
        Timer1.Enabled = True
        ComCmd.RMonitorConfig = True
        ComCmd.OnCommunicationSet = True

        Call DisplayData()
        Me.ComboBox3.Items.AddRange(Bit_C)
        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("1")
        Me.ComboBox1.Items.Add("2")

        SharedFun.AddComboItem(ComboBox5, Partial_C, Partial_TW, Partial_E)
        SharedFun.AddComboItem(ComboBox6, Comm_FUN_C, Comm_FUN_TW, Comm_FUN_E)

        ' Index 0 is selected so each Set button has a value to send before the user picks one;
        ' for ComboBox1 that is "1".
        Me.ComboBox1.SelectedIndex = 0
        Me.ComboBox3.SelectedIndex = 0
        Me.ComboBox5.SelectedIndex = 0
        Me.ComboBox6.SelectedIndex = 0


        ' Language 0 gives Simplified Chinese, 2 Traditional Chinese and 1 English; any other
        ' value keeps the designer text.
        If Language = 0 Then
            Me.GroupBox2.Text = "通讯设置"
            Me.Label24.Text = "波特率"
            Me.Label19.Text = "停止位"
            Me.Label8.Text = "奇偶校验"
            Me.Label10.Text = "通信功能"

            Me.Button15.Text = "设置"
            Me.Button16.Text = "设置"
            Me.Button10.Text = "设置"
            Me.Button11.Text = "设置"
            Me.PCTime_Command.Text = "写入电脑时间"

        ElseIf Language = 2 Then
            Me.GroupBox2.Text = "通訊設置"
            Me.Label24.Text = "波特率"
            Me.Label19.Text = "停止位"
            Me.Label8.Text = "奇偶校驗"
            Me.Label10.Text = "通信功能"

            Me.Button15.Text = "設置"
            Me.Button16.Text = "設置"
            Me.Button10.Text = "設置"
            Me.Button11.Text = "設置"
            Me.PCTime_Command.Text = "寫入電腦時間"

        ElseIf Language = 1 Then
            Me.GroupBox2.Text = "Communications Options"
            Me.Label24.Text = "Baud Rate"
            Me.Label19.Text = "Stop Bit"
            Me.Label8.Text = "USART_Parity"
            Me.Label10.Text = "Communication Set"

            Me.Button15.Text = "Set"
            Me.Button16.Text = "Set"
            Me.Button10.Text = "Set"
            Me.Button11.Text = "Set"
            Me.PCTime_Command.Text = "Set PC Time"
        End If
    End Sub

    Private Sub Frm_Communication_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the flags that Load sets, as frmWatch does.
        ComCmd.RMonitorConfig = False
        ComCmd.OnCommunicationSet = False
    End Sub

    Private Sub DisplayData()

        ' Values are shown only while there is no communication error and the monitored controller
        ' name equals the configured one; otherwise all four Set buttons are disabled and the four
        ' readouts show "---".
        If ComData_Err Or Com_Err Or ContrMonitorName <> ContrConfigName Then

            Me.Button15.Enabled = False
            Me.Button16.Enabled = False
            Me.Button10.Enabled = False
            Me.Button11.Enabled = False
            Me.Label20.Text = "---"
            Me.Label21.Text = "---"
            Me.Label7.Text = "---"
            Me.Label9.Text = "---"

        Else
            Me.Button15.Enabled = True
            Me.Button16.Enabled = True
            Me.Button10.Enabled = True
            Me.Button11.Enabled = True

            ' The ConfigList indexes 3, 4, 7 and 6 read here are the same offsets the Set buttons
            ' add to Addr_Config_3400. Bit_C is passed for all three languages, so this text does
            ' not change with Language.
            Me.Label21.Text = GetDisplayStr(Bit_C, Bit_C, Bit_C, BigConfig_3400.ConfigList(3).ModValue)
            ' ConfigList(4) is shown as its unsigned number rather than through a text list.
            Me.Label20.Text = CUInt(BigConfig_3400.ConfigList(4).ModValue)
            Me.Label7.Text = GetDisplayStr(Partial_C, Partial_TW, Partial_E, BigConfig_3400.ConfigList(7).ModValue)
            Me.Label9.Text = GetDisplayStr(Comm_FUN_C, Comm_FUN_TW, Comm_FUN_E, BigConfig_3400.ConfigList(6).ModValue)
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Call DisplayData()
    End Sub


    Private Sub PCTime_Command_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCTime_Command.Click
        Cmd.JZFFFFEnable = True

        ' A nonzero WriteJZData means an address from an earlier request is still set, so the
        ' click is ignored and JZDataBuf keeps its contents.
        If ComCmd.WriteJZData <> 0 Then
            Exit Sub
        End If

        ' Seven values are sent in order: two-digit year, month, day, the fixed &HFFFF, hour,
        ' minute and second.
        ReDim JZDataBuf(6)
        ' Substring(2) drops the first two characters of the four-digit year string, and Val turns
        ' the remaining two digits into a number from 0 to 99.
        JZDataBuf(0) = Microsoft.VisualBasic.Val((Now.Year.ToString).Substring(2))
        JZDataBuf(1) = Now.Month
        JZDataBuf(2) = Now.Day
        JZDataBuf(3) = &HFFFF
        JZDataBuf(4) = Now.Hour
        JZDataBuf(5) = Now.Minute
        JZDataBuf(6) = Now.Second

        ' The address is assigned only after the buffer is filled; the target is Addr_Monitor plus
        ' &H2B.
        ComCmd.WriteJZData = Addr_Monitor + &H2B
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Cmd.JZFFFFEnable = True

        ' With no selection the index is -1, so nothing is written.
        If Me.ComboBox3.SelectedIndex < 0 Then
            Exit Sub
        End If

        If ComCmd.WriteJZData <> 0 Then
            Exit Sub
        End If

        ReDim JZDataBuf(0)
        ' The item index, not its text, is sent, so the order of Bit_C fixes the value written to
        ' offset 3.
        JZDataBuf(0) = Me.ComboBox3.SelectedIndex

        ComCmd.WriteJZData = Addr_Config_3400 + 3

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Try
            ' The text "1" or "2" converts implicitly to UInt16; text that does not convert
            ' throws, the Catch takes it and no address is set.
            Dim PC_value As UInt16 = Me.ComboBox1.Text
            Cmd.JZFFFFEnable = True

            If ComCmd.WriteJZData <> 0 Then
                Exit Sub
            End If

            ReDim JZDataBuf(0)
            JZDataBuf(0) = PC_value

            ComCmd.WriteJZData = Addr_Config_3400 + 4
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Cmd.JZFFFFEnable = True

        If ComCmd.WriteJZData <> 0 Then
            Exit Sub
        End If

        ReDim JZDataBuf(0)
        JZDataBuf(0) = Me.ComboBox5.SelectedIndex

        ' With no selection the index is -1 and the method leaves before an address is set.
        If JZDataBuf(0) < 0 Then
            Exit Sub
        End If

        ' Offset 7 matches ConfigList(7), which DisplayData shows in Label7.
        ComCmd.WriteJZData = Addr_Config_3400 + 7

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Cmd.JZFFFFEnable = True

        If ComCmd.WriteJZData <> 0 Then
            Exit Sub
        End If

        ReDim JZDataBuf(0)
        ' As with ComboBox5, the list index is the value sent; offset 6 matches ConfigList(6),
        ' shown in Label9.
        JZDataBuf(0) = Me.ComboBox6.SelectedIndex

        If JZDataBuf(0) < 0 Then
            Exit Sub
        End If

        ComCmd.WriteJZData = Addr_Config_3400 + 6

    End Sub
End Class
