' Edits two consecutive user-defined combined-output entries, each with three content/type pairs
' of combo boxes, against the shared BigConfig_UserOutput_2700.ConfigList. Load takes the entry
' number from the form's Tag and resolves every setting's ConfigList position through
' Config_UserOutput_2700 member names. It then fills the combo boxes, sets the caption language
' and calls ReadValue to copy stored values into the boxes. Later, WriteValue copies the
' selections back on close, or when the form is re-enabled with ReadValueFlag false. The index
' fields must be resolved in Load before either ReadValue or WriteValue can address the right
' slots.
Imports HGM8140Z.Common_6100N
Imports HGM8140Z.Define_6100N
Imports HGM8140Z.Mod_Enum_6100N
Imports HGM8140Z.ParaSet_6100N
Imports SmartGen.Common
Public Class Frm_Out_Relay_Com
    ''' <summary>
    ''' Entry number for the left-hand group of controls. The six indices after it are ConfigList
    ''' positions for its S1, S2 and S3 settings, each split into a content value and a type value.
    ''' </summary>
    Dim ID_1 As Byte
    Dim S1_Content_Index_1 As Integer
    Dim S1_Type_Index_1 As Integer
    Dim S2_Content_Index_1 As Integer
    Dim S2_Type_Index_1 As Integer
    Dim S3_Content_Index_1 As Integer
    Dim S3_Type_Index_1 As Integer

    ''' <summary>
    ''' Same layout as the first entry, for the entry numbered one higher.
    ''' </summary>
    Dim ID_2 As Byte
    Dim S1_Content_Index_2 As Integer
    Dim S1_Type_Index_2 As Integer
    Dim S2_Content_Index_2 As Integer
    Dim S2_Type_Index_2 As Integer
    Dim S3_Content_Index_2 As Integer
    Dim S3_Type_Index_2 As Integer
    ''' <summary>
    ''' Re-enabling the form resyncs in the direction set by the shared ReadValueFlag: it either
    ''' reloads the boxes from ConfigList or pushes the boxes into ConfigList.
    ''' </summary>
    Private Sub Frm_Out_Relay_Com_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            If ReadValueFlag Then
                Call ReadValue()
            Else
                Call WriteValue()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writing on close keeps the selections in ConfigList after the form is gone.
    ''' </summary>
    Private Sub Frm_Out_Relay_Com_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call WriteValue()
    End Sub

    Private Sub Frm_Out_Relay_Com_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the first character of Tag is used, so a Tag starting with "3" gives entry 3 here
        ' and entry 4 for ID_2.
        ID_1 = Val(Strings.Left(Me.Tag, 1))
        Label70.Text = ID_1
        ' The member name is assembled from the entry number, and Enum.Parse returns that member's
        ' integer value, which serves as the ConfigList index. Enum.Parse throws if no member has
        ' the assembled name.
        S1_Type_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "或输出1有效类型")
        S1_Content_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "或输出1内容")
        S2_Type_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "或输出2有效类型")
        S2_Content_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "或输出2内容")
        S3_Type_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "与输出有效类型")
        S3_Content_Index_1 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_1 & "与输出内容")
        ' Byte arithmetic, so the second entry is always the next number after the first.
        ID_2 = ID_1 + 1
        Label69.Text = ID_2
        S1_Type_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "或输出1有效类型")
        S1_Content_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "或输出1内容")
        S2_Type_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "或输出2有效类型")
        S2_Content_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "或输出2内容")
        S3_Type_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "与输出有效类型")
        S3_Content_Index_2 = [Enum].Parse(GetType(Config_UserOutput_2700), "自定义组合输出" & ID_2 & "与输出内容")
        ' Boxes come in pairs: a content box filled from the Output_10 lists and a type box filled
        ' from the Av lists. Item order matters because ReadValue and WriteValue map SelectedIndex
        ' straight to the stored number.
        AddComboItem(ComboBox57, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox33, Av_C, Av_TW, Av_E)
        AddComboItem(ComboBox58, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox34, Av_C, Av_TW, Av_E)
        AddComboItem(ComboBox59, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox35, Av_C, Av_TW, Av_E)

        AddComboItem(ComboBox60, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox36, Av_C, Av_TW, Av_E)
        AddComboItem(ComboBox61, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox37, Av_C, Av_TW, Av_E)
        AddComboItem(ComboBox62, Output_10_C, Output_10_TW, Output_10_E)
        AddComboItem(ComboBox38, Av_C, Av_TW, Av_E)
        ' Captions are set before values are loaded, and ReadValue needs the items added above to
        ' exist.
        Call Linguister()
        Call ReadValue()
    End Sub
    Private Sub ReadValue()
        Try
            ' Stored values become list positions directly, so a stored 2 selects the third item.
            ' A value outside the item range throws, which skips every later assignment in this
            ' block.
            ComboBox57.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S1_Content_Index_1).IndataValue
            ComboBox33.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S1_Type_Index_1).IndataValue
            ComboBox58.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S2_Content_Index_1).IndataValue
            ComboBox34.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S2_Type_Index_1).IndataValue
            ComboBox59.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S3_Content_Index_1).IndataValue
            ComboBox35.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S3_Type_Index_1).IndataValue
            ComboBox60.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S1_Content_Index_2).IndataValue
            ComboBox36.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S1_Type_Index_2).IndataValue
            ComboBox61.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S2_Content_Index_2).IndataValue
            ComboBox37.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S2_Type_Index_2).IndataValue
            ComboBox62.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S3_Content_Index_2).IndataValue
            ComboBox38.SelectedIndex = BigConfig_UserOutput_2700.ConfigList(S3_Type_Index_2).IndataValue

        Catch ex As Exception
            ' Boxes assigned before the failing line keep their new selections.
            MsgBox(Me.Text & " - ReadValue() Error!", MsgBoxStyle.Information, "提示")
        End Try
    End Sub
    Private Sub WriteValue()
        Try
            ' Mirror of ReadValue, with the same index pairing, so each box writes its
            ' SelectedIndex back to the slot it was loaded from.
            BigConfig_UserOutput_2700.ConfigList(S1_Content_Index_1).IndataValue = ComboBox57.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S1_Type_Index_1).IndataValue = ComboBox33.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S2_Content_Index_1).IndataValue = ComboBox58.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S2_Type_Index_1).IndataValue = ComboBox34.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S3_Content_Index_1).IndataValue = ComboBox59.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S3_Type_Index_1).IndataValue = ComboBox35.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S1_Content_Index_2).IndataValue = ComboBox60.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S1_Type_Index_2).IndataValue = ComboBox36.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S2_Content_Index_2).IndataValue = ComboBox61.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S2_Type_Index_2).IndataValue = ComboBox37.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S3_Content_Index_2).IndataValue = ComboBox62.SelectedIndex
            BigConfig_UserOutput_2700.ConfigList(S3_Type_Index_2).IndataValue = ComboBox38.SelectedIndex

        Catch ex As Exception
            MsgBox(Me.Text & " - WriteValue() Error!", MsgBoxStyle.Information, "提示")
        End Try

    End Sub

    Sub Linguister()
        ' Uses the shared Language setting. Any value other than the two Chinese variants falls
        ' through to the English caption.
        If Language = _Language.Chinese Then
            GroupBox3.Text = "自定义组合输出配置内容"
        ElseIf Language = _Language.Chinese_TW Then
            GroupBox3.Text = "自定義組合輸出配置內容"
        Else
            GroupBox3.Text = "User Defined Combined"
        End If
    End Sub
End Class
