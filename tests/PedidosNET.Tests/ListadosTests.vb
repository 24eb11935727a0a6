''' <summary>
''' Drives the listing and report forms against the shared connection Cn after a login made with
''' Ingresar. The areas covered are package export, prize requests, the incorporation promotion, the
''' structure report and the birthday list. The report tests read the report CRPEAuto records as
''' LastReport and close its preview afterwards. Columna turns one column of that report's recordset
''' into sorted text so it can be compared.
''' </summary>
Public Class ListadosTests

    <Fact>
    Public Sub ExportarRegistraElPaqueteTrasIngresarUnPedido()
        Dim MsgRet As String = ""
        Ingresar(300)
        Dim F As New FrmExportar
        ' Before any order is saved for this user there is nothing pending, so export must refuse.
        Assert.False(F.Exportar(MsgRet))
        Assert.Equal("Ya no hay pedidos para armar nuevos paquetes.", MsgRet)
        Dim Peds As New List(Of Pedido) From {New Pedido With {.Vnd_NroVen = 1004, .Tp_id = 1, .NumPer = 103, .TipoDoc = "DNI", .NroDoc = 30001004,
            .NroVenGer = 100, .NroVenDis = 300, .NroVenLid = 300, .Nv_id = 4, .Pd_Fecha = "10/12/2026", .Pd_CanArt = 3, .Pre_Codigo = ""}}
        Dim Items As New List(Of ItemPedido) From {New ItemPedido With {.Art_id = "IN001", .Pd_Cant = 3, .Pd_PrecUnit = 2500}}
        Assert.True(New lgPedido().GrabarGrupoPedidos(0, Peds, Items, MsgRet), MsgRet)
        ' CargarDatos has to be called again after the save so the summary counts the new order: 1
        ' order of 3 units.
        F.CargarDatos()
        Assert.StartsWith("Pedidos: 1    Unidades: 3    Distribuciones: 1", F.LblResumen.Text)
        Assert.True(F.Exportar(MsgRet), MsgRet)
        Assert.StartsWith("Pedidos: 0 ", F.LblResumen.Text)
        ' Export takes the order out of the pending count. The first row is checked on its first
        ' four cells, and the last two match the 1 order and 3 units summarised before.
        Assert.Equal({"1", "MARTINEZ CARLOS", "1", "3"}, F.LW.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))
        F.Dispose()
    End Sub

    <Fact>
    Public Sub SolicitudAgregadaYQuitadaDesdeLaPantalla()
        Dim MsgRet As String = ""
        Ingresar(200)
        Dim F As New FrmSolicitudes
        F.CargarPremios()
        Assert.True(F.Listar(MsgRet), MsgRet)
        Assert.Equal(1, F.LW.Items.Count)
        F.MostrarCliente(1001)
        Assert.Equal("1001 - ACOSTA FLORENCIA (500 puntos)", F.LblCliente.Text)
        ' IndexOf matches the combo text exactly; if the text were missing it would return -1 and
        ' leave no prize selected.
        F.CboPremio.SelectedIndex = F.CboPremio.Items.IndexOf("BOLSO - BOLSO MATERO (250 puntos)")
        Assert.True(F.GrabarSolicitud(MsgRet), MsgRet)
        ' Sorting in descending order puts REM01 before BOLSO, so the check does not depend on the
        ' list's own row order.
        Assert.Equal({"REM01", "BOLSO"}, F.LW.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).OrderByDescending(Function(t) t))
        ' The row's Tag is what EliminarSolicitud receives to identify the request, and the
        ' database count confirms the row was deleted, not only hidden.
        Assert.True(F.EliminarSolicitud(F.LW.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "BOLSO").Tag, MsgRet), MsgRet)
        Assert.Equal(1, F.LW.Items.Count)
        Assert.Equal(0L, Cn.Execute("Select Count(*) From solicitudpremio Where pre_codigo = 'BOLSO'").Fields(0).Value)
        F.Dispose()
    End Sub

    <Fact>
    Public Sub PromoPorIncorporacionesListaYGraba()
        Dim MsgRet As String = ""
        Dim Lista As List(Of SolicitudPremio) = Nothing
        Dim Lg As New lgSolicitudPremio
        Ingresar(100)
        Assert.True(Lg.GetListaPromoIncorporaciones(Lista, MsgRet), MsgRet)
        ' Each row prints Vnd_NroVen, CantIncAnt, CantIncAct and Art_id separated by spaces, so an
        ' empty Art_id leaves a trailing space.
        Assert.Equal({"1001 0 1 ", "201 2 1 "}, Lista.Select(Function(s) s.Vnd_NroVen & " " & s.CantIncAnt & " " & s.CantIncAct & " " & s.Art_id))
        Lista(1).Art_id = "SJ003"
        Assert.True(Lg.GrabarSolicitudesPremiosIncorporaciones(Lista, MsgRet), MsgRet)
        Lista(1).Art_id = "SJ001"
        ' Saving the same row again with SJ001 must leave SJ001 when it is read back, not the
        ' SJ003 of the first save.
        Assert.True(Lg.GrabarSolicitudesPremiosIncorporaciones(Lista, MsgRet), MsgRet)
        Assert.True(Lg.GetListaPromoIncorporaciones(Lista, MsgRet), MsgRet)
        Assert.Equal({"", "SJ001"}, Lista.Select(Function(s) s.Art_id))
        ' The table total is checked so that repeated saves of one row cannot add records
        ' unnoticed.
        Assert.Equal(2L, Cn.Execute("Select Count(*) From solicitudpremio").Fields(0).Value)
    End Sub

    <Fact>
    Public Sub EsquemaDeEstructuraDelGerente()
        Dim MsgRet As String = ""
        Ingresar(100)
        Dim F As New FrmImpEsqEstructura
        F.ChkByN.Checked = True
        Assert.True(F.Imprimir(MsgRet), MsgRet)
        Dim Hecho = CRPEAuto.ApplicationClass.LastReport
        Assert.Equal("Est_GerDistribByN.rpt", Hecho.Name)
        Assert.Equal({"100", "200", "300"}, Columna(Hecho.Recordset, "NroDis"))
        Assert.Equal({"100", "200", "201", "202", "300"}, Columna(Hecho.Subreports("Est_Lideres.rpt").Recordset, "NroVenLid"))
        Hecho.PreviewWindow.Close()
        F.Dispose()
    End Sub

    Private Function Columna(ByVal Rs As ADODB.Recordset, ByVal Campo As String) As IEnumerable(Of String)
        Dim Valores As New List(Of String)
        ' Rewinding first makes the result independent of where earlier reads left the cursor.
        ' Values are sorted as strings, so 1001 would come before 200.
        Rs.MoveFirst()
        Do While Not Rs.EOF
            Valores.Add(CStr(Rs(Campo).Value))
            Rs.MoveNext()
        Loop
        Return Valores.OrderBy(Function(v) v)
    End Function

    <Fact>
    Public Sub CumpleaniosDelMesEnLaEstructura()
        Dim MsgRet As String = ""
        Ingresar(200)
        Dim F As New FrmCumpleanios
        Assert.True(F.Listar(12, MsgRet), MsgRet)
        ' The expected order is 200, 1001, 201, which is not numeric order.
        Assert.Equal({"200", "1001", "201"}, F.LW.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({"LOPEZ BEATRIZ", "03/12/1975", "341-4000200"}, F.LW.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))
        Assert.True(F.Listar(3, MsgRet), MsgRet)
        Assert.Equal({"1003"}, F.LW.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        F.Dispose()
    End Sub

End Class
