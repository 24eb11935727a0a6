''' <summary>
''' Carries one record as forty-two private fields, each exposed through its own read/write property
''' that stores and returns the value unchanged with no checks. Next to its own document type and
''' number and Vnd_NroVen, it repeats a three-part reference of a number, a document type and a
''' document number for the Ger, Dis, Lid and Ini groups. Dates are kept as strings and the other
''' values as Integer or Long, so any parsing or formatting happens outside this class. The only
''' logic is the constructor, which gives every field a non-Nothing starting value.
''' </summary>
Public Class Cliente
#Region "Props"
    ''' <summary>
    ''' TipoDoc and NroDoc form a pair: a text document type plus a Long number. The Long holds
    ''' values up to 9,223,372,036,854,775,807, so document numbers of any practical length fit
    ''' without overflow.
    ''' </summary>
    Private _TipoDoc As String
    Private _NroDoc As Long
    ''' <summary>
    ''' Vnd_NroVen sits beside NroVenReal and nrovenprop further down. All three are independent
    ''' Longs and nothing here keeps them in step, so setting one never changes the others.
    ''' </summary>
    Private _Vnd_NroVen As Long
    Private _Vnd_Ape As String
    Private _Vnd_Nom As String
    ''' <summary>
    ''' Kept as String, so no date format is enforced and any text is accepted. That includes the
    ''' empty string the constructor uses as the starting value.
    ''' </summary>
    Private _Vnd_FecIngr As String
    ''' <summary>
    ''' Vnd_Suspendido is an Integer rather than a Boolean, so any whole number can be stored; the
    ''' class does not restrict it to 0 and 1.
    ''' </summary>
    Private _Vnd_Suspendido As Integer
    Private _Est_Id As Integer
    Private _Hijos As Integer
    Private _Vnd_Direcc As String
    Private _Prv_id As Integer
    Private _Loc_id As Integer
    Private _Loc_Desc As String
    Private _Vnd_TE As String
    Private _Vnd_Fax As String
    Private _Vnd_Horario As String
    Private _Vnd_Mail As String
    Private _Vnd_FecNac As String
    ''' <summary>
    ''' The Ger fields start the three-part pattern repeated for Dis, Lid and Ini. Each triple is
    ''' set field by field, so a caller can leave one part at its default 0 or "" while filling the
    ''' others.
    ''' </summary>
    Private _NroVenGer As Long
    Private _TipoDocGer As String
    Private _NroDocGer As Long
    Private _NroVenDis As Long
    Private _TipoDocDis As String
    Private _NroDocDis As Long
    Private _NroVenLid As Long
    Private _TipoDocLid As String
    Private _NroDocLid As Long
    ''' <summary>
    ''' This group names its number Vnd_NroVen_Ini rather than following the
    ''' NroVenGer/NroVenDis/NroVenLid spelling, so code that matches the groups by name needs this
    ''' one spelled out.
    ''' </summary>
    Private _Vnd_NroVen_Ini As Long
    Private _TipoDocIni As String
    Private _NroDocIni As Long
    Private _Nv_id As Integer
    Private _Vnd_CanPres As Integer
    Private _Vnd_FecUltVenta As String
    ''' <summary>
    ''' Div_id is a Long while Est_Id, Prv_id, Loc_id and Nv_id are Integer. Copying Div_id into one
    ''' of those overflows for values above 2,147,483,647.
    ''' </summary>
    Private _Div_id As Long
    Private _Sexo As String
    Private _NumPer As Integer
    ''' <summary>
    ''' pass_base and pass_ingr are plain strings stored and returned as given; no comparison,
    ''' hashing or masking happens in this class.
    ''' </summary>
    Private _pass_base As String
    Private _pass_ingr As String
    Private _Vnd_Demovil As Integer
    Private _NroVenReal As Long
    ''' <summary>
    ''' Lider is text kept apart from the numeric NroVenLid/TipoDocLid/NroDocLid group; nothing
    ''' links the two.
    ''' </summary>
    Private _Lider As String
    Private _nrovenprop As Long

    ''' <summary>
    ''' This property comes first although its field is declared near the end; the order of
    ''' declarations has no effect on behavior.
    ''' </summary>
    Public Property Vnd_Demovil() As Integer
        Get
            Return _Vnd_Demovil
        End Get
        Set(ByVal value As Integer)
            _Vnd_Demovil = value
        End Set
    End Property

    ''' <summary>
    ''' Every setter in this class accepts Nothing. So although the constructor starts string fields
    ''' at "", a caller can still put Nothing back into any of them.
    ''' </summary>
    Public Property TipoDoc() As String
        Get
            Return _TipoDoc
        End Get
        Set(ByVal value As String)
            _TipoDoc = value
        End Set
    End Property

    Public Property NroDoc() As Long
        Get
            Return _NroDoc
        End Get
        Set(ByVal value As Long)
            _NroDoc = value
        End Set
    End Property

    Public Property Vnd_NroVen() As Long
        Get
            Return _Vnd_NroVen
        End Get
        Set(ByVal value As Long)
            _Vnd_NroVen = value
        End Set
    End Property

    Public Property NroVenReal() As Long
        Get
            Return _NroVenReal
        End Get
        Set(ByVal value As Long)
            _NroVenReal = value
        End Set
    End Property

    Public Property Vnd_Ape() As String
        Get
            Return _Vnd_Ape
        End Get
        Set(ByVal value As String)
            _Vnd_Ape = value
        End Set
    End Property

    Public Property Vnd_Nom() As String
        Get
            Return _Vnd_Nom
        End Get
        Set(ByVal value As String)
            _Vnd_Nom = value
        End Set
    End Property

    Public Property Vnd_FecIngr() As String
        Get
            Return _Vnd_FecIngr
        End Get
        Set(ByVal value As String)
            _Vnd_FecIngr = value
        End Set
    End Property

    Public Property Vnd_Suspendido() As Integer
        Get
            Return _Vnd_Suspendido
        End Get
        Set(ByVal value As Integer)
            _Vnd_Suspendido = value
        End Set
    End Property

    Public Property Est_Id() As Integer
        Get
            Return _Est_Id
        End Get
        Set(ByVal value As Integer)
            _Est_Id = value
        End Set
    End Property

    Public Property Hijos() As Integer
        Get
            Return _Hijos
        End Get
        Set(ByVal value As Integer)
            _Hijos = value
        End Set
    End Property

    Public Property Vnd_Direcc() As String
        Get
            Return _Vnd_Direcc
        End Get
        Set(ByVal value As String)
            _Vnd_Direcc = value
        End Set
    End Property

    Public Property Prv_id() As Integer
        Get
            Return _Prv_id
        End Get
        Set(ByVal value As Integer)
            _Prv_id = value
        End Set
    End Property

    Public Property Loc_id() As Integer
        Get
            Return _Loc_id
        End Get
        Set(ByVal value As Integer)
            _Loc_id = value
        End Set
    End Property

    ''' <summary>
    ''' Loc_Desc is a separate text value next to Loc_id. Setting Loc_id does not update it, so the
    ''' two disagree if only one is changed.
    ''' </summary>
    Public Property Loc_Desc() As String
        Get
            Return _Loc_Desc
        End Get
        Set(ByVal value As String)
            _Loc_Desc = value
        End Set
    End Property

    Public Property Vnd_TE() As String
        Get
            Return _Vnd_TE
        End Get
        Set(ByVal value As String)
            _Vnd_TE = value
        End Set
    End Property

    Public Property Vnd_Fax() As String
        Get
            Return _Vnd_Fax
        End Get
        Set(ByVal value As String)
            _Vnd_Fax = value
        End Set
    End Property

    Public Property Vnd_Horario() As String
        Get
            Return _Vnd_Horario
        End Get
        Set(ByVal value As String)
            _Vnd_Horario = value
        End Set
    End Property

    Public Property Vnd_Mail() As String
        Get
            Return _Vnd_Mail
        End Get
        Set(ByVal value As String)
            _Vnd_Mail = value
        End Set
    End Property

    Public Property Vnd_FecNac() As String
        Get
            Return _Vnd_FecNac
        End Get
        Set(ByVal value As String)
            _Vnd_FecNac = value
        End Set
    End Property

    Public Property NroVenGer() As Long
        Get
            Return _NroVenGer
        End Get
        Set(ByVal value As Long)
            _NroVenGer = value
        End Set
    End Property

    Public Property TipoDocGer() As String
        Get
            Return _TipoDocGer
        End Get
        Set(ByVal value As String)
            _TipoDocGer = value
        End Set
    End Property

    Public Property NroDocGer() As Long
        Get
            Return _NroDocGer
        End Get
        Set(ByVal value As Long)
            _NroDocGer = value
        End Set
    End Property

    Public Property NroVenDis() As Long
        Get
            Return _NroVenDis
        End Get
        Set(ByVal value As Long)
            _NroVenDis = value
        End Set
    End Property

    Public Property TipoDocDis() As String
        Get
            Return _TipoDocDis
        End Get
        Set(ByVal value As String)
            _TipoDocDis = value
        End Set
    End Property

    Public Property NroDocDis() As Long
        Get
            Return _NroDocDis
        End Get
        Set(ByVal value As Long)
            _NroDocDis = value
        End Set
    End Property

    Public Property NroVenLid() As Long
        Get
            Return _NroVenLid
        End Get
        Set(ByVal value As Long)
            _NroVenLid = value
        End Set
    End Property

    Public Property TipoDocLid() As String
        Get
            Return _TipoDocLid
        End Get
        Set(ByVal value As String)
            _TipoDocLid = value
        End Set
    End Property

    Public Property NroDocLid() As Long
        Get
            Return _NroDocLid
        End Get
        Set(ByVal value As Long)
            _NroDocLid = value
        End Set
    End Property

    Public Property Vnd_NroVen_Ini() As Long
        Get
            Return _Vnd_NroVen_Ini
        End Get
        Set(ByVal value As Long)
            _Vnd_NroVen_Ini = value
        End Set
    End Property

    Public Property TipoDocIni() As String
        Get
            Return _TipoDocIni
        End Get
        Set(ByVal value As String)
            _TipoDocIni = value
        End Set
    End Property

    Public Property NroDocIni() As Long
        Get
            Return _NroDocIni
        End Get
        Set(ByVal value As Long)
            _NroDocIni = value
        End Set
    End Property

    Public Property Nv_id() As Integer
        Get
            Return _Nv_id
        End Get
        Set(ByVal value As Integer)
            _Nv_id = value
        End Set
    End Property

    Public Property Vnd_CanPres() As Integer
        Get
            Return _Vnd_CanPres
        End Get
        Set(ByVal value As Integer)
            _Vnd_CanPres = value
        End Set
    End Property

    Public Property Vnd_FecUltVenta() As String
        Get
            Return _Vnd_FecUltVenta
        End Get
        Set(ByVal value As String)
            _Vnd_FecUltVenta = value
        End Set
    End Property

    Public Property Div_id() As Long
        Get
            Return _Div_id
        End Get
        Set(ByVal value As Long)
            _Div_id = value
        End Set
    End Property

    Public Property Sexo() As String
        Get
            Return _Sexo
        End Get
        Set(ByVal value As String)
            _Sexo = value
        End Set
    End Property

    ''' <summary>
    ''' NumPer is an Integer here, while dtRangoPeriodo.GetRangoPeriodoPorNumPer takes a Long
    ''' NumPer, so passing this value there widens it without loss.
    ''' </summary>
    Public Property NumPer() As Integer
        Get
            Return _NumPer
        End Get
        Set(ByVal value As Integer)
            _NumPer = value
        End Set
    End Property

    Public Property pass_base() As String
        Get
            Return _pass_base
        End Get
        Set(ByVal value As String)
            _pass_base = value
        End Set
    End Property


    Public Property pass_ingr() As String
        Get
            Return _pass_ingr
        End Get
        Set(ByVal value As String)
            _pass_ingr = value
        End Set
    End Property

    Public Property Lider() As String
        Get
            Return _Lider
        End Get
        Set(ByVal value As String)
            _Lider = value
        End Set
    End Property

    Public Property nrovenprop() As Long
        Get
            Return _nrovenprop
        End Get
        Set(ByVal value As Long)
            _nrovenprop = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Sets all forty-two fields explicitly: strings to "" and numbers to 0. The numeric
    ''' assignments only restate the .NET defaults. The string ones matter, since an unassigned
    ''' String field would be Nothing; with them, a new instance can be concatenated or written out
    ''' before any property is set.
    ''' </summary>
    Public Sub New()
        _TipoDoc = ""
        _NroDoc = 0
        _Vnd_NroVen = 0
        _Vnd_Ape = ""
        _Vnd_Nom = ""
        _Vnd_FecIngr = ""
        _Vnd_Suspendido = 0
        _Est_Id = 0
        _Hijos = 0
        _Vnd_Direcc = ""
        _Prv_id = 0
        _Loc_id = 0
        _Loc_Desc = ""
        _Vnd_TE = ""
        _Vnd_Fax = ""
        _Vnd_Horario = ""
        _Vnd_Mail = ""
        _Vnd_FecNac = ""
        _NroVenGer = 0
        _TipoDocGer = ""
        _NroDocGer = 0
        _NroVenDis = 0
        _TipoDocDis = ""
        _NroDocDis = 0
        _NroVenLid = 0
        _TipoDocLid = ""
        _NroDocLid = 0
        _Vnd_NroVen_Ini = 0
        _TipoDocIni = ""
        _NroDocIni = 0
        _Nv_id = 0
        _Vnd_CanPres = 0
        _Vnd_FecUltVenta = ""
        _Div_id = 0
        _Sexo = ""
        _NumPer = 0
        _pass_base = ""
        _pass_ingr = ""
        _Vnd_Demovil = 0
        _NroVenReal = 0
        _Lider = ""
        _nrovenprop = 0
    End Sub
End Class
