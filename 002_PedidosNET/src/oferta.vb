''' <summary>
''' Holds one item of Pedido.Ofertas: Pd_id, article id and text, EsRegalo, a Double price, Cant and
''' Pendiente, all reset by the constructor.
''' </summary>
Public Class oferta
    Public Property Pd_id As Long = 0
    ''' <summary>
    ''' The 0 becomes the string "0", and the constructor assigns 0 again, so Art_id starts as "0",
    ''' not "" as in ItemPedido.
    ''' </summary>
    Public Property Art_id As String = 0
    Public Property Art_Desc As String = ""
    Public Property EsRegalo As Integer = 0
    Public Property Art_Precio As Double = 0.0
    Public Property Cant As Long = 0
    Public Property Pendiente As Integer = 0

    Public Sub New()

        _Pd_id = 0
        _Art_id = 0
        _EsRegalo = 0
        _Art_Precio = 0
        _Cant = 0
        _Pendiente = 0
        _Art_Desc = ""
    End Sub
End Class
