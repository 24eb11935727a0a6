''' <summary>
''' Holds one item record as plain fields behind read/write properties that store and return values
''' unchanged, with no checks or behavior of their own. The object is filled either all at once
''' through the seven-argument constructor or piece by piece after the parameterless constructor.
''' The two paths differ in how the identifier and the price get their first values.
''' </summary>
Public Class Articulo

    Private _Art_id As String
    Private _Tp_id As Integer
    Private _Art_Desc As String
    Private _Art_Precio As Decimal
    Private _Cat_id As Integer
    Private _Und50 As Boolean
    Private _Art_CatLg As String

    Public Property Art_id() As String
        Get
            Return _Art_id
        End Get
        Set(ByVal value As String)
            _Art_id = value
        End Set
    End Property

    Public Property Tp_id() As Integer
        Get
            Return _Tp_id
        End Get
        Set(ByVal value As Integer)
            _Tp_id = value
        End Set
    End Property

    Public Property Art_Desc() As String
        Get
            Return _Art_Desc
        End Get
        Set(ByVal value As String)
            _Art_Desc = value
        End Set
    End Property

    Public Property Art_Precio() As Decimal
        Get
            Return _Art_Precio
        End Get
        Set(ByVal value As Decimal)
            _Art_Precio = value
        End Set
    End Property

    Public Property Cat_id() As Integer
        Get
            Return _Cat_id
        End Get
        Set(ByVal value As Integer)
            _Cat_id = value
        End Set
    End Property

    Public Property Und50() As Boolean
        Get
            Return _Und50
        End Get
        Set(ByVal value As Boolean)
            _Und50 = value
        End Set
    End Property

    Public Property Art_CatLg() As String
        Get
            Return _Art_CatLg
        End Get
        Set(ByVal value As String)
            _Art_CatLg = value
        End Set
    End Property

    Public Sub New(ByVal Id As String, ByVal Tp_id As Integer, ByVal Art_Desc As String, ByVal Art_Precio As Double, ByVal Cat_id As Integer, ByVal Und50 As Boolean, ByVal Art_CatLg As String)
        _Art_id = Id
        _Tp_id = Tp_id
        _Art_Desc = Art_Desc
        ' The price arrives as Double and is stored as Decimal through CDec. A Double outside
        ' Decimal's range raises an OverflowException here. A value such as 0.1 is stored as the
        ' Decimal 0.1.
        _Art_Precio = CDec(Art_Precio)
        _Art_CatLg = Art_CatLg
        _Und50 = Und50
        _Cat_id = Cat_id
    End Sub

    Public Sub New()
        ' This assigns the integer 0 to a String field, so implicit conversion leaves a new
        ' instance with Art_id equal to the text "0", not an empty string. A check for an empty id
        ' will not treat a fresh object as blank.
        _Art_id = 0
        _Tp_id = 0
        _Art_Desc = ""
        _Art_Precio = 0
        _Art_CatLg = ""
        _Und50 = False
        _Cat_id = 0
    End Sub
End Class
