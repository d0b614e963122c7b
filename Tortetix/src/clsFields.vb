''' <summary>
''' Holds one set of field layout settings as plain properties, each backed by its own private
''' field, with no validation, conversion or computed values, so whatever a caller stores is
''' returned unchanged. Until they are set, the String settings are Nothing and the numeric ones are
''' zero. Sizes, width, line spacing and the two dimensions are Double, but line weight, alignment
''' and both displacements are Strings, so any code that needs them as numbers must parse them
''' itself. The horizontaldimension property reads and writes the field named _fhorizontaldimension.
''' DateSeparated is declared Int32 and exposed as Integer, which is the same type in VB.
''' </summary>
Public Class clsFields
    Private _Fieldname As String
    Private _fontsize As Double
    Private _Lineweight As String
    Private _fhorizontaldimension As Double
    Private _Verticaldimension As Double
    Private _width As Double
    Private _Linespacing As Double
    Private _Alignment As String
    Private _DateSeparated As Int32
    Private _DisplacementH As String
    Private _DisplacementV As String

    Public Property Fieldname() As String
        Get
            Return _Fieldname
        End Get
        Set(ByVal value As String)
            _Fieldname = value
        End Set
    End Property
    Public Property fontsize() As Double
        Get
            Return _fontsize
        End Get
        Set(ByVal value As Double)
            _fontsize = value
        End Set
    End Property
    Public Property Lineweight() As String
        Get
            Return _Lineweight
        End Get
        Set(ByVal value As String)
            _Lineweight = value
        End Set
    End Property
    Public Property horizontaldimension() As Double
        Get
            Return _fhorizontaldimension
        End Get
        Set(ByVal value As Double)
            _fhorizontaldimension = value
        End Set
    End Property
    Public Property Verticaldimension() As Double
        Get
            Return _Verticaldimension
        End Get
        Set(ByVal value As Double)
            _Verticaldimension = value
        End Set
    End Property
    Public Property width() As Double
        Get
            Return _width
        End Get
        Set(ByVal value As Double)
            _width = value
        End Set
    End Property
    Public Property Linespacing() As Double
        Get
            Return _Linespacing
        End Get
        Set(ByVal value As Double)
            _Linespacing = value
        End Set
    End Property
    Public Property Alignment() As String
        Get
            Return _Alignment
        End Get
        Set(ByVal value As String)
            _Alignment = value
        End Set
    End Property
    Public Property DateSeparated() As Integer
        Get
            Return _DateSeparated
        End Get
        Set(ByVal value As Integer)
            _DateSeparated = value
        End Set
    End Property
    Public Property DisplacementH() As String
        Get
            Return _DisplacementH
        End Get
        Set(ByVal value As String)
            _DisplacementH = value
        End Set
    End Property
    Public Property DisplacementV() As String
        Get
            Return _DisplacementV
        End Get
        Set(ByVal value As String)
            _DisplacementV = value
        End Set
    End Property

End Class
