''' <summary>
''' 传感器内置曲线的点：行 0 为 X（电阻，Ω），行 1 为 Y（温度，°C），每行 8 个点，每点 5 个字符；第二下标为曲线类型。
''' </summary>
Module Mod_SersorPoint
    Public Edit_TemIn_Curve(1, 12) As String

    ''' <summary>
    ''' 内置温度曲线（类型 2-8）的点表不在代码中，这里按 NTC 热敏电阻 R = R25·exp(B·(1/T - 1/298.15)) 计算，
    ''' 各曲线的 25°C 电阻不同；X 随温度下降而递增。
    ''' </summary>
    Public Sub Initial_CurvePoint()
        Dim R25() As Integer = {200, 300, 500, 800, 1000, 1500, 2000}
        For n As Integer = 2 To 8
            Edit_TemIn_Curve(0, n) = ""
            Edit_TemIn_Curve(1, n) = ""
            For p As Integer = 0 To 7
                Dim t As Integer = 140 - p * 20
                Dim r As Double = R25(n - 2) * Math.Exp(3450 * (1 / (t + 273.15) - 1 / 298.15))
                Edit_TemIn_Curve(0, n) &= String.Format("{0,5}", CInt(r))
                Edit_TemIn_Curve(1, n) &= String.Format("{0,5}", t)
            Next
        Next
    End Sub
End Module
