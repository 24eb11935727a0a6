''' <summary>
''' Holds one Pedido's values: ids, TipoDoc and NroDoc, date text, counts, Pd_PorcDes, Pd_Obs, the
''' NroVen numbers, company ids, article ids and NumPer, plus NroGrp, Cliente, TipoPedido,
''' Pre_Codigo and a list of oferta objects. Every property is a plain get/set with no checks, so
''' readers get exactly what a caller stored. The two constructors cover different fields: only the
''' parameterless one fills NroGrp, Cliente, TipoPedido, Pre_Codigo, Ofertas, nropaq and pd_volcado.
''' </summary>
Public Class Pedido
    ''' <summary>
    ''' Parameters share the property names and shadow them, so the values go into the underscore
    ''' fields; writing Pd_id = Pd_id would only reassign the parameter. NroGrp, nropaq and
    ''' pd_volcado stay 0, while Cliente, TipoPedido, Pre_Codigo and Ofertas have no initializer and
    ''' stay Nothing, so code reading them after this constructor must allow for Nothing.
    ''' </summary>
    Public Sub New(Pd_id As Long, Tp_id As Integer, Vnd_NroVen As Long, TipoDoc As String, NroDoc As Long, Pd_Fecha As String, Pd_CanArt As Integer, Pd_PorcDes As Integer, Pd_Obs As String, NroVenGer As Long, NroVenDis As Long, NroVenLid As Long, Nv_id As Integer, Emp_id As Integer, NroVenProp As Long, Emp_id_Prop As Integer, Art_id50 As String, Art_id50Op As String, NumPer As Integer)
        _Pd_id = Pd_id
        _Tp_id = Tp_id
        _Vnd_NroVen = Vnd_NroVen
        _TipoDoc = TipoDoc
        _NroDoc = NroDoc
        _Pd_Fecha = Pd_Fecha
        _Pd_CanArt = Pd_CanArt
        _Pd_PorcDes = Pd_PorcDes
        _Pd_Obs = Pd_Obs
        _NroVenGer = NroVenGer
        _NroVenDis = NroVenDis
        _NroVenLid = NroVenLid
        _Nv_id = Nv_id
        _Emp_id = Emp_id
        _NroVenProp = NroVenProp
        _Emp_id_Prop = Emp_id_Prop
        _Art_id50 = Art_id50
        _Art_id50Op = Art_id50Op
        _NumPer = NumPer
    End Sub

    ''' <summary>
    ''' Sets every field, so string properties read as "" instead of Nothing, and Ofertas is ready
    ''' for items.
    ''' </summary>
    Public Sub New()

        _Pd_id = 0
        _Tp_id = 0
        _Vnd_NroVen = 0
        _TipoDoc = ""
        _NroDoc = 0
        _Pd_Fecha = ""
        _Pd_CanArt = 0
        _Pd_PorcDes = 0
        _Pd_Obs = ""
        _NroVenGer = 0
        _NroVenDis = 0
        _NroVenLid = 0
        _Nv_id = 0
        _Emp_id = 0
        _NroVenProp = 0
        _Emp_id_Prop = 0
        _Art_id50 = ""
        _Art_id50Op = ""
        _NumPer = 0
        _nrogrp = 0
        _Cliente = ""
        _TipoPedido = ""
        _Pre_Codigo = ""
        ' Without this list, Ofertas is Nothing and a call such as Ofertas.Add throws
        ' NullReferenceException.
        _Ofertas = New List(Of oferta)
        ' nropaq and pd_volcado are auto-properties; VB gives each a hidden field named with a
        ' leading underscore, and these lines write those fields.
        _nropaq = 0
        _pd_volcado = 0
    End Sub

    ''' <summary>
    ''' Each explicit property below keeps its value in the private field declared just above it;
    ''' the getter returns it unchanged and the setter overwrites it.
    ''' </summary>
    Private _Pd_id As Long = 0

    Public Property nropaq As Integer
    Public Property Pd_id() As Long
        Get
            Return _Pd_id
        End Get
        Set(ByVal value As Long)
            _Pd_id = value
        End Set
    End Property

    Private _Tp_id As Integer = 0

    Public Property Tp_id() As Integer
        Get
            Return _Tp_id
        End Get
        Set(ByVal value As Integer)
            _Tp_id = value
        End Set
    End Property

    Private _Vnd_NroVen As Long = 0

    Public Property Vnd_NroVen() As Long
        Get
            Return _Vnd_NroVen
        End Get
        Set(ByVal value As Long)
            _Vnd_NroVen = value
        End Set
    End Property

    Private _TipoDoc As String = ""

    Public Property TipoDoc() As String
        Get
            Return _TipoDoc
        End Get
        Set(ByVal value As String)
            _TipoDoc = value
        End Set
    End Property

    Private _NroDoc As Long = 0

    Public Property NroDoc() As Long
        Get
            Return _NroDoc
        End Get
        Set(ByVal value As Long)
            _NroDoc = value
        End Set
    End Property

    ''' <summary>
    ''' Pd_Fecha stays text and is never parsed here, so its format is whatever the caller supplies.
    ''' </summary>
    Private _Pd_Fecha As String = ""

    Public Property Pd_Fecha() As String
        Get
            Return _Pd_Fecha
        End Get
        Set(ByVal value As String)
            _Pd_Fecha = value
        End Set
    End Property

    Private _Pd_CanArt As Integer = 0

    Public Property Pd_CanArt() As Integer
        Get
            Return _Pd_CanArt
        End Get
        Set(ByVal value As Integer)
            _Pd_CanArt = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer holds only whole percentages, and with no range check, values below 0 or above
    ''' 100 are stored as given.
    ''' </summary>
    Private _Pd_PorcDes As Integer = 0

    Public Property Pd_PorcDes() As Integer
        Get
            Return _Pd_PorcDes
        End Get
        Set(ByVal value As Integer)
            _Pd_PorcDes = value
        End Set
    End Property

    Private _Pd_Obs As String = ""

    Public Property Pd_Obs() As String
        Get
            Return _Pd_Obs
        End Get
        Set(ByVal value As String)
            _Pd_Obs = value
        End Set
    End Property

    Private _NroVenGer As Long = 0

    Public Property NroVenGer() As Long
        Get
            Return _NroVenGer
        End Get
        Set(ByVal value As Long)
            _NroVenGer = value
        End Set
    End Property

    Private _NroVenLid As Long = 0

    Public Property NroVenLid() As Long
        Get
            Return _NroVenLid
        End Get
        Set(ByVal value As Long)
            _NroVenLid = value
        End Set
    End Property

    Private _NroVenDis As Long = 0

    Public Property NroVenDis() As Long
        Get
            Return _NroVenDis
        End Get
        Set(ByVal value As Long)
            _NroVenDis = value
        End Set
    End Property

    Private _Nv_id As Integer = 0

    Public Property Nv_id() As Integer
        Get
            Return _Nv_id
        End Get
        Set(ByVal value As Integer)
            _Nv_id = value
        End Set
    End Property

    Private _Emp_id As Integer = 0

    Public Property Emp_id() As Integer
        Get
            Return _Emp_id
        End Get
        Set(ByVal value As Integer)
            _Emp_id = value
        End Set
    End Property

    Private _NroVenProp As Long = 0

    Public Property NroVenProp() As Long
        Get
            Return _NroVenProp
        End Get
        Set(ByVal value As Long)
            _NroVenProp = value
        End Set
    End Property

    Private _Emp_id_Prop As Integer = 0

    Public Property Emp_id_Prop() As Integer
        Get
            Return _Emp_id_Prop
        End Get
        Set(ByVal value As Integer)
            _Emp_id_Prop = value
        End Set
    End Property

    Private _Art_id50 As String = ""

    Public Property Art_id50() As String
        Get
            Return _Art_id50
        End Get
        Set(ByVal value As String)
            _Art_id50 = value
        End Set
    End Property

    Private _Art_id50Op As String = ""

    Public Property Art_id50Op() As String
        Get
            Return _Art_id50Op
        End Get
        Set(ByVal value As String)
            _Art_id50Op = value
        End Set
    End Property

    ''' <summary>
    ''' NumPer is an Integer here but a Long in RangoPeriodo, so a period number above
    ''' Integer.MaxValue cannot be copied in without overflow.
    ''' </summary>
    Private _NumPer As Integer = 0

    Public Property NumPer() As Integer
        Get
            Return _NumPer
        End Get
        Set(ByVal value As Integer)
            _NumPer = value
        End Set
    End Property


    ''' <summary>
    ''' _nrogrp has no initializer; it is still 0 because a Long defaults to 0.
    ''' </summary>
    Private _nrogrp As Long
    Public Property pd_volcado As Integer
    Public Property NroGrp() As Long
        Get
            Return _nrogrp
        End Get
        Set(ByVal value As Long)
            _nrogrp = value
        End Set
    End Property

    ''' <summary>
    ''' _Cliente, _TipoPedido and _Pre_Codigo have no initializer, so they hold Nothing until the
    ''' parameterless constructor or a setter fills them.
    ''' </summary>
    Private _Cliente As String
    Public Property Cliente As String
        Get
            Return _Cliente
        End Get
        Set(ByVal value As String)
            _Cliente = value
        End Set
    End Property

    Private _TipoPedido As String
    ''' <summary>
    ''' This TipoPedido is a String, separate from the TipoPedido class.
    ''' </summary>
    Public Property TipoPedido As String
        Get
            Return _TipoPedido
        End Get
        Set(ByVal value As String)
            _TipoPedido = value
        End Set
    End Property

    Private _Pre_Codigo As String
    Public Property Pre_Codigo As String
        Get
            Return _Pre_Codigo
        End Get
        Set(ByVal value As String)
            _Pre_Codigo = value
        End Set
    End Property


    Private _Ofertas As List(Of oferta)
    ''' <summary>
    ''' The getter returns the stored list itself, not a copy, so adding or removing oferta items
    ''' through it changes this Pedido; the setter accepts any list, including Nothing.
    ''' </summary>
    Public Property Ofertas As List(Of oferta)
        Get
            Return _Ofertas
        End Get
        Set(ByVal value As List(Of oferta))
            _Ofertas = value
        End Set
    End Property

End Class
