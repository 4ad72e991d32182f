''' <summary>
''' 自定义主题中的一页：页类型和页号标签（页号由 SetPageID 编排）。
''' </summary>
Public Class DefinePage_HGM6100N
    Public PageType As Enum_PageType
End Class

''' <summary>
''' 自定义主题页中的一行。
''' </summary>
Public Class DefineRow_HGM6100N
    Inherits System.Windows.Forms.UserControl
End Class
