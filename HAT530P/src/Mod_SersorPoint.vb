''' <summary>
''' 传感器曲线点。HAT530P 没有传感器曲线，无需初始化。
''' </summary>
Public Module Mod_SersorPoint
    Public Sub Initial_CurvePoint()
    End Sub
End Module
