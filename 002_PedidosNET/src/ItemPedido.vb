''' <summary>
''' Holds one item keyed by Pd_id: an Art_id string, Integer Pd_Cant and Pd_Ent, a Decimal Pd_Monto
''' and Pd_PrecUnit, Pd_Extra text and Tp_id. Nothing here computes Pd_Monto from Pd_Cant and
''' Pd_PrecUnit, so each value is kept exactly as given.
''' </summary>
Public Class ItemPedido
    Public Property Pd_id As Long = 0
    Public Property Art_id As String = ""
    Public Property Pd_Cant As Integer = 0
    Public Property Pd_Ent As Integer = 0
    Public Property Pd_Monto As Decimal = 0
    Public Property Pd_PrecUnit As Decimal = 0
    Public Property Pd_Extra As String = ""
    Public Property Tp_id As Integer = 0

    ''' <summary>
    ''' Tp_id is not a parameter, so this constructor leaves it at its initializer value 0.
    ''' </summary>
    Public Sub New(Pd_id As Long, Art_id As String, Pd_Cant As Integer, Pd_Ent As Integer, Pd_Monto As Decimal, Pd_PrecUnit As Decimal, Pd_Extra As String)

        _Art_id = Art_id
        _Pd_id = Pd_id
        _Pd_Cant = Pd_Cant
        _Pd_Ent = Pd_Ent
        _Pd_Extra = Pd_Extra
        _Pd_Monto = Pd_Monto
        _Pd_PrecUnit = Pd_PrecUnit
    End Sub

    Public Sub New()

        _Art_id = ""
        _Pd_id = 0
        _Pd_Cant = 0
        _Pd_Ent = 0
        _Pd_Extra = ""
        _Pd_Monto = 0
        _Pd_PrecUnit = 0
        Tp_id = 0
    End Sub
End Class
