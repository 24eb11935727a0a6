''' <summary>
''' Holds a TipoPedido record: Tp_id, Tp_Desc, Tp_Extra and an Integer Tp_Promo, each stored
''' unchanged by its property. The empty constructor sets 0 and "", the same as the initializers,
''' while the four-argument one takes all the values at once.
''' </summary>
Public Class TipoPedido
    Private _Tp_id As Integer = 0

    Public Property Tp_id() As Integer
        Get
            Return _Tp_id
        End Get
        Set(ByVal value As Integer)
            _Tp_id = value
        End Set
    End Property

    Private _Tp_Desc As String = ""

    ''' <summary>
    ''' Tp_Promo is an Integer with no check, so any value is stored, not just 0 or 1.
    ''' </summary>
    Public Property Tp_Promo() As Integer
        Get
            Return _Tp_Promo
        End Get
        Set(ByVal value As Integer)
            _Tp_Promo = value
        End Set
    End Property
    ''' <summary>
    ''' Declaring a field after the property that uses it is valid, because a member can be used
    ''' anywhere in its class.
    ''' </summary>
    Private _Tp_Promo As Integer = 0

    Public Property Tp_Desc() As String
        Get
            Return _Tp_Desc
        End Get
        Set(ByVal value As String)
            _Tp_Desc = value
        End Set
    End Property

    Private _Tp_Extra As String = ""

    Public Property Tp_Extra() As String
        Get
            Return _Tp_Extra
        End Get
        Set(ByVal value As String)
            _Tp_Extra = value
        End Set
    End Property

    Public Sub New()

        _Tp_id = 0
        _Tp_Desc = ""
        _Tp_Extra = ""
        _Tp_Promo = 0
    End Sub

    ''' <summary>
    ''' Parameters share the property names, so the underscore fields are written; Tp_id = Tp_id
    ''' would only reassign the parameter.
    ''' </summary>
    Public Sub New(Tp_id As Integer, Tp_Desc As String, Tp_Extra As String, Tp_Promo As Integer)

        _Tp_id = Tp_id
        _Tp_Desc = Tp_Desc
        _Tp_Extra = Tp_Extra
        _Tp_Promo = Tp_Promo

    End Sub
End Class
