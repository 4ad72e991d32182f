''' <summary>
''' Shares the selected row and page and a 60-value page buffer.
''' </summary>
Module UserPageDefine_HGM6100N
    Public CurrentRow As DefineRow_HGM6100N
    Public CurrentPage As DefinePage_HGM6100N
    Public UserPageData(59) As UShort           '2页数据   (1页数量30)
    Public Const PageCount As Integer = 12      '总共12页
End Module
