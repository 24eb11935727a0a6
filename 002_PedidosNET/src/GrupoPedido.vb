''' <summary>
''' Links a NroGrp to a Pd_id, the same keys Pedido carries; both start at 0.
''' </summary>
Public Class GrupoPedido
    Public Property NroGrp As Long = 0
    Public Property Pd_id As Long = 0


    Public Sub New()

        NroGrp = 0
        Pd_id = 0
    End Sub

    Public Sub New(NroGrp As Long, Pd_id As Long)

        _NroGrp = NroGrp
        _Pd_id = Pd_id
    End Sub

End Class
