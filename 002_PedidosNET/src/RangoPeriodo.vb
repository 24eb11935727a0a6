''' <summary>
''' Describes one period: NumPer plus Desde, Hasta and MesPN text. These are set together by the
''' four-argument constructor or left at 0 and "" by the empty one. Values are stored as given;
''' nothing here parses the dates or checks that Desde precedes Hasta.
''' </summary>
Public Class RangoPeriodo
    ''' <summary>
    ''' NumPer is a Long here but an Integer in Pedido, MovCliente and SolicitudPremio, so a value
    ''' above Integer.MaxValue cannot be copied into them without overflow.
    ''' </summary>
    Public Sub New(NumPer As Long, Desde As String, Hasta As String, MesPN As String)

        _NumPer = NumPer
        _Desde = Desde
        _Hasta = Hasta
        _MesPN = MesPN
    End Sub

    Public Sub New()

        _NumPer = 0
        _Desde = ""
        _Hasta = ""
        _MesPN = ""
    End Sub

    Private _NumPer As Long = 0

    Public Property NumPer() As Long
        Get
            Return _NumPer
        End Get
        Set(ByVal value As Long)
            _NumPer = value
        End Set
    End Property

    Private _Desde As String = ""

    Public Property Desde() As String
        Get
            Return _Desde
        End Get
        Set(ByVal value As String)
            _Desde = value
        End Set
    End Property

    Private _Hasta As String = ""

    Public Property Hasta() As String
        Get
            Return _Hasta
        End Get
        Set(ByVal value As String)
            _Hasta = value
        End Set
    End Property

    Private _MesPN As String = ""

    Public Property MesPN() As String
        Get
            Return _MesPN
        End Get
        Set(ByVal value As String)
            _MesPN = value
        End Set
    End Property
End Class
