''' <summary>
''' Checks the shared pieces the forms rely on: the connection Cn opened by Conectar, article lookup
''' through lgArticulo, the period functions, ProximoId, and the generic list form FrmLstGenerico.
''' xUnit builds a new instance for each test, so Conectar runs before every one of them.
''' </summary>
Public Class InfraestructuraTests

    Public Sub New()
        Conectar()
    End Sub

    <Fact>
    Public Sub ConexionAbreLaBaseQueNombraConexionTxt()
        Assert.Equal(ADODB.ObjectStateEnum.adStateOpen, Cn.State)
        Assert.Equal(2, ModoConexion)
    End Sub

    <Fact>
    Public Sub ArticulosPorCodigoYPorPrefijo()
        Dim Lg As New lgArticulo
        Dim Art As New Articulo
        Dim MsgRet As String = ""

        Assert.True(Lg.GetArticuloPorID("SJ001", Art, MsgRet), MsgRet)
        Assert.Equal(4, Art.Tp_id)
        Assert.Equal("AROS PLATA", Art.Art_Desc)

        ' A failed lookup must return False and name the missing code in MsgRet.
        Assert.False(Lg.GetArticuloPorID("ZZ999", Art, MsgRet))
        Assert.Equal("No se encontró un artículo para el código ZZ999", MsgRet)

        Dim Lista = Lg.BuscarListaPorFiltro("SJ")
        Assert.Equal(4, Lista.Count)
        Assert.True(Lista.All(Function(a) a.Art_id.StartsWith("SJ")))
    End Sub

    <Fact>
    Public Sub PeriodoActualYProximoId()
        Assert.Equal(103, GetNumPerActual())
        Assert.Equal("DICIEMBRE 2026", GetNomPeriodo(103))
        Dim Mayor As Long = Cn.Execute("Select Max(Vnd_NroVen) From clientes").Fields(0).Value
        Assert.Equal(Mayor + 1, ProximoId(Cn, "Vnd_NroVen", "clientes"))
        ' ProximoId returns the column's maximum plus one. With a filter that matches no rows
        ' there is no maximum, so the result is 1.
        Assert.Equal(1L, ProximoId(Cn, "Vnd_NroVen", "clientes", "Vnd_NroVen < 0"))
    End Sub

    <Fact>
    Public Sub BusquedaGenericaListaLoQueEmpiezaConElTexto()
        Dim F As New FrmLstGenerico
        Dim MsgRet As String = ""
        ' The four lists are pipe-separated and line up by position. Column 3 pairs art_precio
        ' with alias Precio, alignment D and width 70, and the test expects D to give right
        ' alignment.
        F.ListaCampos = "art_id|art_desc|art_precio"
        F.ListaAlias = "Codigo|Articulo|Precio"
        F.ListaAlineaciones = "I|I|D"
        F.ListaAnchos = "90|280|70"
        F.Tabla = "articulo"
        F.Orden = " Order By 1 "

        Assert.True(F.Listar("RLJ", MsgRet), MsgRet)
        Assert.Equal({"Codigo", "Articulo", "Precio"}, F.LW.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
        Assert.Equal({"RLJ01", "RLJ02"}, F.LW.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal("RELOJ DAMA", F.LW.Items(0).SubItems(1).Text)
        Assert.Equal(HorizontalAlignment.Right, F.LW.Columns(2).TextAlign)
        F.Dispose()
    End Sub

End Class
