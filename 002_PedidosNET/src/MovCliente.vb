''' <summary>
''' Nv_id, NroVenGer, NroVenDis and NroVenLid each have a counterpart ending in New; all start at 0,
''' so 0 cannot be told apart from unset.
''' </summary>
Public Class MovCliente
    Public Property Mov_id As Long = 0
    Public Property Vnd_NroVen As Long = 0
    Public Property Fecha As String = ""
    ''' <summary>
    ''' Int32 is the same type as the Integer used elsewhere.
    ''' </summary>
    Public Property Nv_id As Int32 = 0
    Public Property Tip_Mov As String = ""
    Public Property NroVenGer As Long = 0
    Public Property NroVenDis As Long = 0
    Public Property NroVenLid As Long = 0
    Public Property Nv_id_New As Int32 = 0
    Public Property NroVenGerNew As Long = 0
    Public Property NroVenDisNew As Long = 0
    Public Property NroVenLidNew As Long = 0
    Public Property NumPer As Int32 = 0

    Public Sub New()

        _Mov_id = 0
        _Vnd_NroVen = 0
        _Fecha = ""
        _Nv_id = 0
        _Tip_Mov = ""
        _NroVenGer = 0
        _NroVenDis = 0
        _NroVenLid = 0
        _Nv_id_New = 0
        _NroVenGerNew = 0
        _NroVenDisNew = 0
        _NroVenLidNew = 0
        _NumPer = 0
    End Sub
End Class
