''' <summary>
''' Tests saving, reading, editing, deleting and printing order groups, both through lgPedido and
''' through FrmPedido, FrmListadoPedidos and FrmImpPedidos. NuevoPedido and Item build the inputs,
''' and Items turns what the database holds for an order into text. Each test calls Ingresar before
''' it uses NuevoPedido, which reads the shared CliActual.
''' </summary>
Public Class PedidosTests

    ''' <summary>
    ''' Builds an unsaved order for a client loaded with GetClientePorID. It copies the client's
    ''' document, hierarchy fields and Nv_id, sets a fixed date and period 103, and takes NroVenProp
    ''' from CliActual. Pd_CanArt starts at 0, and the saved orders later read back with counts
    ''' equal to their item units.
    ''' </summary>
    Private Function NuevoPedido(ByVal Tp_id As Integer, ByVal NroVen As Long) As Pedido
        Dim Cli As New Cliente
        Dim MsgRet As String = ""
        Assert.True(New lgCliente().GetClientePorID(NroVen, Cli, MsgRet), MsgRet)
        Return New Pedido(Pd_id:=0, Tp_id:=Tp_id, Vnd_NroVen:=NroVen, TipoDoc:=Cli.TipoDoc, NroDoc:=Cli.NroDoc, Pd_Fecha:="10/12/2026", Pd_CanArt:=0, Pd_PorcDes:=0,
            Pd_Obs:="", NroVenGer:=Cli.NroVenGer, NroVenDis:=Cli.NroVenDis, NroVenLid:=Cli.NroVenLid, Nv_id:=Cli.Nv_id, Emp_id:=0, NroVenProp:=CliActual.Vnd_NroVen,
            Emp_id_Prop:=0, Art_id50:="", Art_id50Op:="", NumPer:=103)
    End Function

    ''' <summary>
    ''' Each unit is priced at 1000, so Pd_Monto is Cant times 1000: Item("IN002", 3) gives 3000,
    ''' the value checked in the first test.
    ''' </summary>
    Private Function Item(ByVal Art_id As String, ByVal Cant As Integer) As ItemPedido
        Return New ItemPedido(0, Art_id, Cant, 0, Cant * 1000D, 1000D, "")
    End Function

    ''' <summary>
    ''' Joins an order's items as Art_idxCant with commas, for example IN001x2,IN002x3.
    ''' </summary>
    Private Function Items(ByVal Pd_id As Long) As String
        Return String.Join(",", New lgPedido().GetListaItemPedido(Pd_id).Select(Function(i) i.Art_id & "x" & i.Pd_Cant))
    End Function

    <Fact>
    Public Sub GrupoDeDosTiposSeGrabaYSeLee()
        Dim Lg As New lgPedido
        Dim MsgRet As String = ""
        Ingresar(201)
        Dim Pedidos As New List(Of Pedido) From {NuevoPedido(1, 1002), NuevoPedido(20, 1002)}
        ' Group 0 asks for a new group. The reads below show that each item went to the order of
        ' its article's type.
        Assert.True(Lg.GrabarGrupoPedidos(0, Pedidos, New List(Of ItemPedido) From {Item("P1001", 1), Item("IN001", 2), Item("IN002", 3)}, MsgRet), MsgRet)

        Dim Leidos As New List(Of Pedido)
        Assert.True(Lg.BuscarGrupoPedido(2, Leidos, MsgRet), MsgRet)
        Assert.Equal({1, 20}, Leidos.Select(Function(p) p.Tp_id))
        Assert.Equal({"INDUMENTARIA", "PERFUMERIA"}, Leidos.Select(Function(p) p.TipoPedido))
        ' Pd_CanArt is the unit total per order: 2 + 3 = 5 for the IN items and 1 for P1001.
        Assert.Equal({5, 1}, Leidos.Select(Function(p) p.Pd_CanArt))
        Assert.Equal("BENITEZ GABRIELA", Leidos(0).Cliente)
        Assert.Equal("10/12/2026", Leidos(0).Pd_Fecha)
        Assert.Equal("IN001x2,IN002x3", Items(Leidos(0).Pd_id))
        Assert.Equal("P1001x1", Items(Leidos(1).Pd_id))
        Assert.Equal(3000D, New lgPedido().GetListaItemPedido(Leidos(0).Pd_id)(1).Pd_Monto)
    End Sub

    <Fact>
    Public Sub ReglasDelGrupoDePedidos()
        Dim MsgRet As String = ""
        Ingresar(201)
        ' Rechazo asserts that saving a single order fails and returns the message, reusing MsgRet
        ' across calls.
        Dim Rechazo = Function(P As Pedido, Its As ItemPedido()) As String
                          Assert.False(New lgPedido().GrabarGrupoPedidos(0, New List(Of Pedido) From {P}, Its.ToList, MsgRet))
                          Return MsgRet
                      End Function
        Assert.Equal("Debe haber al menos un item en el pedido", Rechazo(NuevoPedido(1, 1002), {}))
        Dim SinCliente = NuevoPedido(1, 1002)
        SinCliente.Vnd_NroVen = 0
        Assert.Equal("Debe seleccionar un vendedor", Rechazo(SinCliente, {Item("IN001", 1)}))
        Assert.Equal("El cliente CASTRO HILDA es de otro liderazgo : SOSA ELENA", Rechazo(NuevoPedido(1, 1003), {Item("IN001", 1)}))
        ' 5 units fall below the minimum of 6, while the 12 units below pass that rule and are
        ' then refused by the promo check instead.
        Assert.StartsWith("Los pedidos de semijoyas deben tener al menos 6 unidades.", Rechazo(NuevoPedido(4, 1002), {Item("SJ001", 5)}))
        Assert.Equal("El pedido tiene 12 unidades y no se ha seleccionado la remera de la promo.", Rechazo(NuevoPedido(4, 1002), {Item("SJ001", 12)}))
        ' An item of a type with no order is refused, and the caller's items stay as they were.
        Dim Sueltos As New List(Of ItemPedido) From {Item("IN001", 1), Item("P1001", 1)}
        Assert.False(New lgPedido().GrabarGrupoPedidos(0, New List(Of Pedido) From {NuevoPedido(1, 1002)}, Sueltos, MsgRet))
        Assert.Equal("No se pudieron procesar algunos articulos", MsgRet)
        Assert.Equal(2, Sueltos.Count)
        ' After every refusal above the table still holds one order, so none of the rejected saves
        ' wrote anything.
        Assert.Equal(1L, CLng(Cn.Execute("Select Count(*) From pedido").Fields(0).Value))
    End Sub

    <Fact>
    Public Sub BorrarGrupoDeUnPeriodoPasadoSeRechaza()
        Dim MsgRet As String = ""
        Ingresar(201)
        ' Moving order 1 to period 102, before the current 103, is what puts the deletion under
        ' the past-period rule.
        Cn.Execute("Update pedido Set numper = 102 Where pd_id = 1")
        Assert.False(New lgPedido().BorrarGrupoPedido(1, MsgRet))
        Assert.Equal("Los pedidos de periodos de venta anteriores al actual no se pueden eliminar.", MsgRet)
        ' Order 1's items are unchanged after the refusal.
        Assert.Equal("SJ001x4,SJ002x4", Items(1))
    End Sub

    <Fact>
    Public Sub PedidoNuevoDesdeFrmPedidoApareceEnEditarPedidos()
        Dim MsgRet As String = ""
        Ingresar(201)
        Dim F As New FrmPedido
        Assert.True(F.CargarCliente(1002, MsgRet), MsgRet)
        Assert.Contains("Líder: PEREZ DIANA", F.LblCliente.Text)
        Assert.True(F.AgregarItem("IN001", 2, MsgRet), MsgRet)
        ' The lower-case code is accepted and stored as SJ001, as Items(3) shows below.
        Assert.True(F.AgregarItem("sj001", 6, MsgRet), MsgRet)
        Assert.False(F.AgregarItem("ZZ999", 1, MsgRet))
        Assert.True(F.Grabar(MsgRet), MsgRet)
        F.Dispose()

        Dim L As New FrmListadoPedidos
        L.TxNroCli.Text = "1002"
        L.ListarPedidos(103)
        ' The IN001 and SJ001 items became two orders, 2 and 3, one per article type.
        Assert.Equal({"2", "3"}, L.LW.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({"2", "1002 - BENITEZ GABRIELA", "INDUMENTARIA"}, {L.LW.Items(0).SubItems(1).Text, L.LW.Items(0).SubItems(3).Text, L.LW.Items(0).SubItems(4).Text})
        Assert.Equal("SJ001x6", Items(3))
        L.Dispose()
    End Sub

    <Fact>
    Public Sub EdicionCambiaCantidadYQuitaItem()
        Dim MsgRet As String = ""
        Ingresar(201)
        Dim F As New FrmPedido
        Assert.True(F.CargarPedido(1, MsgRet), MsgRet)
        Assert.Equal("SJ003", F.Tx50.Text)
        Assert.True(F.AgregarItem("SJ001", 7, MsgRet), MsgRet)
        ' Reading Handle creates the ListView's native control before the item is selected; H is
        ' not used again.
        Dim H = F.LW.Handle
        F.LW.Items(1).Selected = True
        F.QuitarItem()
        Assert.True(F.Grabar(MsgRet), MsgRet)
        F.Dispose()
        ' Adding SJ001 x7 to an order that had SJ001 x4 replaced the quantity instead of giving
        ' 11, and removing the second row took out SJ002.
        Assert.Equal("SJ001x7", Items(1))
        Dim P As New Pedido
        Assert.True(New lgPedido().GetPedidoPorID(1, P, MsgRet), MsgRet)
        ' Editing keeps the group number and the SJ003 shown in Tx50, and Pd_CanArt follows the
        ' new 7 units.
        Assert.Equal({1L, 7L, "SJ003"}, {P.NroGrp, CLng(P.Pd_CanArt), P.Art_id50})
    End Sub

    <Fact>
    Public Sub EliminarBorraElGrupo()
        Dim MsgRet As String = ""
        Ingresar(201)
        Dim L As New FrmListadoPedidos
        Assert.True(L.Eliminar(1, MsgRet), MsgRet)
        L.ListarPedidos(103)
        Assert.Equal(0, L.LW.Items.Count)
        ' Both counts are non-negative, so a sum of 0 means items and groups were all removed.
        Assert.Equal(0L, CLng(Cn.Execute("Select (Select Count(*) From item_pedido) + (Select Count(*) From grupopedido)").Fields(0).Value))
        L.Dispose()
    End Sub

    <Fact>
    Public Sub GrabarSinItemsSeRechazaYElPedidoQuedaEnPantalla()
        Dim MsgRet As String = ""
        Ingresar(201)
        Dim F As New FrmPedido
        Assert.True(F.CargarCliente(1002, MsgRet), MsgRet)
        Assert.False(F.Grabar(MsgRet))
        Assert.Equal("Debe haber al menos un item en el pedido", MsgRet)
        ' The client number stays in the form after the refusal, so the entry is not lost.
        Assert.Equal("1002", F.TxNroVen.Text)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub ImprimirListaPedidosPasaLosPedidosDelPeriodo()
        Dim MsgRet As String = ""
        Ingresar(200)
        Dim F As New FrmImpPedidos
        Assert.True(F.Imprimir(MsgRet), MsgRet)
        Dim Hecho = CRPEAuto.ApplicationClass.LastReport
        ' The preview is closed before the assertions so that a failing check does not leave the
        ' window open.
        Hecho.PreviewWindow.Close()
        Assert.Equal("ListaPedidos.rpt", Hecho.Name)
        Assert.Equal(1, Hecho.Recordset.RecordCount)
        ' MoveFirst positions the cursor on the single row before its fields are read.
        Hecho.Recordset.MoveFirst()
        Assert.Equal({"1", "ACOSTA FLORENCIA", "PEREZ DIANA"}, {CStr(Hecho.Recordset("pd_id").Value), Hecho.Recordset("Cliente").Value, Hecho.Recordset("Lider").Value})
        F.Dispose()
    End Sub

End Class
