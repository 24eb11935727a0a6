''' <summary>
''' Holds one Propietario's TipoDoc and NroDoc pair, Cliente text, Nv_id, and Usr_Mail and Usr_Pasw
''' strings, each behind a plain get/set property with no checks. The fields start at "" or 0, and
''' the constructor sets them to those same values, so no property returns Nothing unless a setter
''' stores it.
''' </summary>
Public Class Propietario
    Private _TipoDoc As String = ""
    Private _NroDoc As Long = 0
    Private _Cliente As String = ""
    Private _Nv_id As Integer = 0
    Private _Usr_Mail As String = ""
    Private _Usr_Pasw As String = ""

    Public Property TipoDoc() As String
        Get
            Return _TipoDoc
        End Get
        Set(ByVal value As String)
            _TipoDoc = value
        End Set
    End Property

    ''' <summary>
    ''' NroDoc is a Long, so a document number is held without leading zeros or letters, while
    ''' TipoDoc stays free text.
    ''' </summary>
    Public Property NroDoc() As Long
        Get
            Return _NroDoc
        End Get
        Set(ByVal value As Long)
            _NroDoc = value
        End Set
    End Property

    Public Property Cliente() As String
        Get
            Return _Cliente
        End Get
        Set(ByVal value As String)
            _Cliente = value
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

    Public Property Usr_Mail() As String
        Get
            Return _Usr_Mail
        End Get
        Set(ByVal value As String)
            _Usr_Mail = value
        End Set
    End Property

    Public Property Usr_Pasw() As String
        Get
            Return _Usr_Pasw
        End Get
        Set(ByVal value As String)
            _Usr_Pasw = value
        End Set
    End Property

    Public Sub New()

        _TipoDoc = ""
        _NroDoc = 0
        _Cliente = ""
        _Nv_id = 0
        _Usr_Mail = ""
        _Usr_Pasw = ""
    End Sub
End Class
