''' <summary>
''' Holds one configuration item as a name, a 16-bit address and three 16-bit values; each property
''' only stores and returns its field, with no checks. HAT530P.SaveFile writes each item's
''' IndataValue as a Value attribute. LoadBigConfig puts parsed file values back into IndataValue,
''' matched by position in the list.
''' </summary>
Public Class Config

    Private _Name As String
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Private _Address As UShort
    Public Property Address() As UShort
        Get
            Return _Address
        End Get
        Set(ByVal value As UShort)
            _Address = value
        End Set
    End Property

    Private _InitValue As UShort
    Public Property InitValue() As UShort
        Get
            Return _InitValue
        End Get
        Set(ByVal value As UShort)
            _InitValue = value
        End Set
    End Property

    Private _ModValue As UShort
    Public Property ModValue() As UShort
        Get
            Return _ModValue
        End Get
        Set(ByVal value As UShort)
            _ModValue = value
        End Set
    End Property

    Private _IndataValue As UShort
    Public Property IndataValue() As UShort
        Get
            Return _IndataValue
        End Get
        Set(ByVal value As UShort)
            _IndataValue = value
        End Set
    End Property

End Class
