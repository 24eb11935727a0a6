''' <summary>
''' Applies the order rules and coordinates the data layer for groups of orders that share one item
''' list. GrabarGrupoPedidos first validates through DatosValidadosGrupoPedido. Then, inside one
''' BeginTrans/CommitTrans on Cn, it deletes stored orders no longer in the group, clears the group
''' links, and saves each order with the items whose article type matches its Tp_id, linking it back
''' to the group. BorrarGrupoPedido checks every order with ValidarEliminarPedido before deleting
''' the orders and the group in one transaction. The other public methods pass Cn and their
''' arguments to a new dtPedido.
''' </summary>
Public Class lgPedido

    ''' <summary>
    ''' Stops at the first failing rule and leaves the reason in MsgRet. For each order the vendor
    ''' must be set and its client must load. Under the current user's level (gerencia, distribuidor
    ''' or líder) the client's NroVenGer, NroVenDis or NroVenLid must equal CliActual.Vnd_NroVen;
    ''' other levels skip that check. The order's period must not be earlier than the current one.
    ''' </summary>
    Private Function DatosValidadosGrupoPedido(ByRef _Pedidos As List(Of Pedido), ByRef _ItemPedidos As List(Of ItemPedido), ByRef MsgRet As String) As Boolean
        Dim LG2 As New lgArticulo
        Dim LG As New lgPedido
        Dim LGC As New lgCliente
        Dim kArt As New Articulo
        Dim kCli As New Cliente
        Dim UnidadesSmj As Integer = 0
        Dim NomGCD As String = ""
        Dim MinUnidadesSmj As Integer = 0

        If _ItemPedidos.Count = 0 Or _Pedidos.Count = 0 Then
            MsgRet = "Debe haber al menos un item en el pedido"
            Return False
        Else
            ' The minimum is read once, before the loop, and reused for every order.
            MinUnidadesSmj = GetMinUnidadesSmj()
            For Each kPed In _Pedidos
                If kPed.Vnd_NroVen = 0 Then
                    MsgRet = "Debe seleccionar un vendedor"
                    Return False
                End If
                ' The order's Vnd_NroVen is looked up as a client; when the lookup fails, MsgRet
                ' keeps that lookup's message.
                If LGC.GetClientePorID(kPed.Vnd_NroVen, kCli, MsgRet) = False Then Return False
                Select Case CliActual.Nv_id
                    Case Niveles.NvGerencia
                        If kCli.NroVenGer <> CliActual.Vnd_NroVen Then
                            NomGCD = GetNombreCliente(kCli.NroVenGer)
                            MsgRet = "El cliente " & kCli.Vnd_Ape & " " & kCli.Vnd_Nom & " es de otra gerencia : " & NomGCD
                            Return False
                        End If
                    Case Niveles.NvDistribuidor
                        If kCli.NroVenDis <> CliActual.Vnd_NroVen Then
                            NomGCD = GetNombreCliente(kCli.NroVenDis)
                            MsgRet = "El cliente " & kCli.Vnd_Ape & " " & kCli.Vnd_Nom & " es de otra distribución : " & NomGCD
                            Return False
                        End If
                    Case Niveles.NvLiderasGrupo
                        If kCli.NroVenLid <> CliActual.Vnd_NroVen Then
                            NomGCD = GetNombreCliente(kCli.NroVenLid)
                            MsgRet = "El cliente " & kCli.Vnd_Ape & " " & kCli.Vnd_Nom & " es de otro liderazgo : " & NomGCD
                            Return False
                        End If
                End Select
                If kPed.NumPer < GetNumPerActual() Then
                    MsgRet = "Los pedidos de periodos de venta anteriores al actual no se pueden modificar."
                    Return False
                End If
                ' Orders with type 4 count the units of items whose article is also type 4. For
                ' example, with a minimum of 10, items of 6 and 3 type-4 units plus 5 of another
                ' type give 9, and the order is rejected.
                If kPed.Tp_id = 4 Then
                    UnidadesSmj = 0
                    For Each kit In _ItemPedidos
                        If LG2.GetArticuloPorID(kit.Art_id, kArt, MsgRet) And kArt.Tp_id = kPed.Tp_id Then UnidadesSmj += kit.Pd_Cant
                    Next

                    If UnidadesSmj < MinUnidadesSmj Then
                        MsgRet = "Los pedidos de semijoyas deben tener al menos " & MinUnidadesSmj & " unidades." & vbCrLf &
                        "El pedido actual tiene solamente " & UnidadesSmj & " unidades."
                        Return False
                    End If

                    ' When the period has a promotion and the units reach its threshold, a
                    ' Pre_Codigo must be chosen. For example, with a threshold of 20, an order
                    ' with 24 units and an empty Pre_Codigo is rejected.
                    If ExistenPremiosPromoPeriodo(kPed.NumPer) Then
                        Dim UnidadesPremios As Integer = GetUnidadesPremiosPromoPeriodo(kPed.NumPer)
                        If UnidadesSmj >= UnidadesPremios Then
                            If kPed.Pre_Codigo = "" Then
                                MsgRet = "El pedido tiene " & UnidadesSmj & " unidades y no se ha seleccionado la remera de la promo."
                                Return False
                            End If
                        End If
                    End If

                    ' Each 50% article that is filled in must exist. When both are filled in, they
                    ' must differ.
                    If kPed.Art_id50 <> "" Then If LG2.GetArticuloPorID(kPed.Art_id50, kArt, MsgRet) = False Then Return False
                    If kPed.Art_id50Op <> "" Then If LG2.GetArticuloPorID(kPed.Art_id50Op, kArt, MsgRet) = False Then Return False
                    If kPed.Art_id50 = kPed.Art_id50Op And kPed.Art_id50 <> "" Then
                        MsgRet = "Las unidades de 50% de descuento son iguales"
                        Return False
                    End If
                End If
            Next
            Return True
        End If
    End Function


    ''' <summary>
    ''' The only rule for deletion is that the order's period is not earlier than the current one.
    ''' </summary>
    Private Function ValidarEliminarPedido(ByRef _Pedido As Pedido, ByRef MsgRet As String) As Boolean
        Dim LG As New lgPedido
        If _Pedido.NumPer < GetNumPerActual() Then
            MsgRet = "Los pedidos de periodos de venta anteriores al actual no se pueden eliminar."
            Return False
        End If
        Return True
    End Function

    Public Function GetPedidoPorID(ByVal Pd_id As Long, ByRef _Pedido As Pedido, ByRef MsgRet As String) As Boolean
        Dim DT As New dtPedido
        Dim bRet As Boolean = False
        bRet = DT.GetPedidoPorID(Cn, Pd_id, _Pedido, MsgRet)
        ' Releases the local reference; the result was already copied into bRet.
        DT = Nothing
        Return bRet
    End Function

    Public Function GetTipoPedidoPorID(ByVal Codigo As Integer, ByRef _TipoPedido As TipoPedido, ByRef MsgRet As String) As Boolean
        Dim DT As New dtPedido
        Dim bRet As Boolean = False
        bRet = DT.GetTipoPedidoPorID(Cn, Codigo, _TipoPedido, MsgRet)
        DT = Nothing
        Return bRet
    End Function

    Public Function GetListaTipoPedido() As List(Of TipoPedido)
        Dim DT As New dtPedido
        GetListaTipoPedido = DT.GetListaTipoPedidos(Cn)
    End Function


    Public Function GetListaItemPedido(ByVal Pd_id As Long) As List(Of ItemPedido)
        Dim DT As New dtPedido
        GetListaItemPedido = DT.GetListaItemPedidos(Cn, Pd_id)
    End Function


    Public Function EliminarPedido(ByVal Pd_id As Long, ByRef MsgRet As String) As Boolean
        Dim DT As New dtPedido
        Dim bRet As Boolean = False
        bRet = DT.EliminarPedido(Cn, Pd_id, MsgRet)
        DT = Nothing
        Return bRet
    End Function

    Public Function BuscarGrupoPedidoPorPedido(ByVal Pd_id As Long, ByRef _GrupoPedidos As List(Of GrupoPedido), ByRef MsgRet As String) As Boolean
        Dim DT As New dtPedido
        BuscarGrupoPedidoPorPedido = DT.BuscarGrupoPedidoPorPedido(Cn, Pd_id, _GrupoPedidos, MsgRet)
    End Function

    Public Function BuscarGrupoPedido(ByVal _NroGrp As Integer, ByRef _Pedidos As List(Of Pedido), ByRef MsgRet As String) As Boolean
        Dim DT As New dtPedido
        BuscarGrupoPedido = DT.BuscarGrupoPedido(Cn, _NroGrp, _Pedidos, MsgRet)
    End Function

    ''' <summary>
    ''' NumPer is narrowed with CInt, so a value outside the Integer range throws OverflowException.
    ''' </summary>
    Public Function BuscarPedidoPorFiltro(ByVal NumPer As Long, ByVal Pd_id As Long, ByVal Vnd_NroVen As Long) As List(Of Pedido)
        Dim DT As New dtPedido
        BuscarPedidoPorFiltro = DT.BuscarPedidosPorFiltro(Cn, CInt(NumPer), Pd_id, Vnd_NroVen)
    End Function

   ''' <summary>
   ''' Validation runs before BeginTrans, so a rejected group changes nothing. After BeginTrans,
   ''' every failure path rolls back and clears bTran, so the Catch block does not roll back a
   ''' second time.
   ''' </summary>
   Public Function GrabarGrupoPedidos(ByVal _IdGrupo As Integer, ByRef _Pedidos As List(Of Pedido), ByRef _ItemPedidos As List(Of ItemPedido), ByRef MsgRet As String) As Boolean
      Dim DT As New dtPedido
      Dim LG As New lgArticulo
      Dim kart As New Articulo
      Dim ListaX As New List(Of ItemPedido)
      Dim ItemsRestantes As New List(Of ItemPedido)(_ItemPedidos)
      Dim msg As String = ""
      Dim bTran As Boolean = False

      Try

         If DatosValidadosGrupoPedido(_Pedidos, _ItemPedidos, MsgRet) = False Then Return False

         Cn.BeginTrans()
         bTran = True


         ' For an existing group, stored orders whose Pd_id is not in _Pedidos are deleted. Then
         ' all links of the group are removed, to be written again by GrabarGrupoPedido for each
         ' order below. If the group lookup fails, no orders are deleted, but the link removal
         ' still runs.
         If _IdGrupo <> 0 Then
            Dim LRet As New List(Of Pedido)
            Dim LNumPeds As New List(Of Long)
            If DT.BuscarGrupoPedido(Cn, _IdGrupo, LRet, MsgRet) Then
               For Each kped In _Pedidos
                  LNumPeds.Add(kped.Pd_id)
               Next
               For Each kped In LRet
                  If LNumPeds.Contains(kped.Pd_id) = False Then
                     If DT.BorrarPedido(Cn, kped.Pd_id, MsgRet) = False Then
                        Cn.RollbackTrans()
                        bTran = False
                        Return False
                     End If
                  End If
               Next
            End If
            If DT.BorrarGrupoPedido(Cn, _IdGrupo, MsgRet) = False Then
               Cn.RollbackTrans()
               bTran = False
               Return False
            End If
         End If

         ' Each order takes the items whose article's Tp_id equals its own. ListaX is reused, so
         ' it is cleared on each pass. Matched items are removed from ItemsRestantes, a copy of
         ' _ItemPedidos, to track what was not placed.
         For Each kped In _Pedidos
            msg = "Completando Items"
            ListaX.Clear()
            For Each ki In _ItemPedidos
               If LG.GetArticuloPorID(ki.Art_id, kart, MsgRet) And kart.Tp_id = kped.Tp_id Then ListaX.Add(ki)
            Next
            For Each ki In ListaX
               ItemsRestantes.Remove(ki)
            Next

            If Not DT.Grabar(Cn, kped, ListaX, MsgRet) Then
               Cn.RollbackTrans()
               bTran = False
               Return False
            End If

            If Not DT.GrabarGrupoPedido(Cn, _IdGrupo, kped, MsgRet) Then
               Cn.RollbackTrans()
               bTran = False
               Return False
            End If

         Next

         ' An item whose type matched no order, or whose article lookup failed, stays in
         ' ItemsRestantes, and the whole group is rolled back. For example, items of types 4 and 2
         ' with only a type-4 order leave the type-2 item behind.
         If ItemsRestantes.Count <> 0 Then
            MsgRet = "No se pudieron procesar algunos articulos"
            Cn.RollbackTrans()
            bTran = False
            Return False
         End If

         ' bTran is cleared after the commit, so a later exception cannot trigger a rollback.
         Cn.CommitTrans()
         bTran = False

         Return True
      Catch ex As Exception
         If bTran Then Cn.RollbackTrans()
         MsgRet = ex.Message & vbCrLf & "(Grabando Pedidos)"
         Return False
      End Try
   End Function



   ''' <summary>
   ''' Every order in the group is checked before any delete. One order from an earlier period
   ''' blocks the whole deletion, and the transaction is never opened.
   ''' </summary>
   Public Function BorrarGrupoPedido(ByVal _NroGrp As Long, ByRef _MsgRet As String) As Boolean
      Dim DT As New dtPedido
      Dim LGpd As New List(Of Pedido)

      If BuscarGrupoPedido(_NroGrp, LGpd, _MsgRet) = False Then Return False

      For Each kPed In LGpd
         If ValidarEliminarPedido(kPed, _MsgRet) = False Then
            Return False
         End If
      Next

      Cn.BeginTrans()
      Try
         ' Orders are deleted first and the group record after them. Any failure or exception
         ' rolls everything back; the commit after the Try runs only when no Return was reached.
         For Each kPed In LGpd
            If DT.BorrarPedido(Cn, kPed.Pd_id, _MsgRet) = False Then
               Cn.RollbackTrans()
               Return False
            End If
         Next
         If DT.BorrarGrupoPedido(Cn, _NroGrp, _MsgRet) = False Then
            Cn.RollbackTrans()
            Return False
         End If

      Catch ex As Exception
         Cn.RollbackTrans()
         _MsgRet = ex.Message
         Return False
      End Try
      Cn.CommitTrans()
      Return True
   End Function


   ''' <summary>
   ''' The Filtro text goes to dtPedido unchanged, and the results fill the caller's Lista.
   ''' </summary>
   Public Function GetListaPedidos(ByVal Filtro As String, ByRef Lista As List(Of PedidosNET.Pedido), ByRef MsgRet As String) As Boolean
      Dim DT As New dtPedido
      Dim bRet As Boolean = False
      bRet = DT.GetListaPedidos(Cn, Filtro, Lista, MsgRet)
      DT = Nothing
      Return bRet
   End Function

   ''' <summary>
   ''' NroVenDis and NroVenLid default to 0 and go to dtPedido unchanged.
   ''' </summary>
   Public Function ImprimirListaPedidos(ByRef MsgRet As String, Optional ByVal NroVenDis As Long = 0, Optional ByVal NroVenLid As Long = 0) As Boolean

      Dim DT As New dtPedido
      Dim bRet As Boolean = False

      bRet = DT.ImprimirListaPedidos(Cn, MsgRet, NroVenDis, NroVenLid)
      DT = Nothing
      Return bRet
   End Function

End Class
