''' <summary>
''' 字符串配置 4000～4069：7 个字符串（输入口 1-6、可编程传感器）各占 10 个字，每字一个字符（UTF-16），0 结束。
''' </summary>
Module Mod_String_6100N
    ''' <summary>
    ''' Words per string: string n uses ConfigList indices n*10 to n*10+9, so the
    ''' programmable-sensor string (n = 6) uses indices 60 to 69.
    ''' </summary>
    Private Const StrLength As Integer = 10

    ''' <summary>
    ''' The selector decides which value of each Config is read, so one decoder serves both the
    ''' configured values and the module's values. Each string ends at its first zero word or after
    ''' 10 words.
    ''' </summary>
    Private Function ToStrings(ByVal WordOf As Func(Of Config, UShort)) As _Config_string
        Dim s(6) As String
        For n As Integer = 0 To 6
            s(n) = ""
            For k As Integer = 0 To StrLength - 1
                Dim w As UShort = WordOf(BigConfig_Strings_4000.ConfigList(n * StrLength + k))
                If w = 0 Then Exit For
                s(n) &= ChrW(w)
            Next
        Next
        Dim result As _Config_string
        result.开关量输入口1显示字符串 = s(0)
        result.开关量输入口2显示字符串 = s(1)
        result.开关量输入口3显示字符串 = s(2)
        result.开关量输入口4显示字符串 = s(3)
        result.开关量输入口5显示字符串 = s(4)
        result.开关量输入口6显示字符串 = s(5)
        result.可编程传感器字符串 = s(6)
        Return result
    End Function

    ''' <summary>
    ''' The order must match the slots s(0) to s(6) in ToStrings, or strings are written to the
    ''' wrong words.
    ''' </summary>
    Private Function StringsOf(ByVal str As _Config_string) As String()
        Return New String() {str.开关量输入口1显示字符串, str.开关量输入口2显示字符串, str.开关量输入口3显示字符串, str.开关量输入口4显示字符串,
                             str.开关量输入口5显示字符串, str.开关量输入口6显示字符串, str.可编程传感器字符串}
    End Function

    ''' <summary>配置值（IndataValue）转为 Config_String</summary>
    Public Sub Config_To_Strings()
        Config_String = ToStrings(Function(c) c.IndataValue)
    End Sub

    ''' <summary>模块中的值（ModValue）转为 Monitor_String</summary>
    Public Sub Config_To_Strings_Monitor()
        Monitor_String = ToStrings(Function(c) c.ModValue)
    End Sub

    ''' <summary>Config_String 转为配置值；字符串超过 10 个字符时返回 False</summary>
    Public Function Strings_To_Config() As Boolean
        Dim s() As String = StringsOf(Config_String)
        For n As Integer = 0 To 6
            ' A field that is Nothing is written as ten zero words.
            Dim t As String = If(s(n), "")
            ' When False is returned, the strings before the too-long one have already been
            ' written.
            If t.Length > StrLength Then Return False
            For k As Integer = 0 To StrLength - 1
                ' Unused words are set to zero so no old characters remain; "AB" writes 65, 66 and
                ' then eight zeros.
                BigConfig_Strings_4000.ConfigList(n * StrLength + k).IndataValue = If(k < t.Length, AscW(t(k)), 0)
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' 字库：模块字库（StrWord、OtherWord）之外的字符需写入点阵，点阵格式不在代码中，
    ''' 所以只有全部字符都是 ASCII 或在字库中时才成功，否则提示这些字符并返回 False。
    ''' </summary>
    Public Function WriteZiKu() As Boolean
        Dim Missing As String = ""
        For Each ch As Char In String.Join("", StringsOf(Config_String))
            ' Each missing character is listed only once, and characters up to &H7F need no
            ' lookup.
            If AscW(ch) > &H7F AndAlso InStr(StrWord & OtherWord, ch) = 0 AndAlso InStr(Missing, ch) = 0 Then
                Missing &= ch
            End If
        Next
        If Missing = "" Then Return True
        MsgBox(Info(ParaSet_6100N.info_Text.字符不存在_请选用其它字符) & " " & Missing, MsgBoxStyle.Exclamation, Info(ParaSet_6100N.info_Text.提示))
        Return False
    End Function
End Module
