''' <summary>
''' Wraps article lookups for the rest of the program: each call creates a fresh dtArticulo, hands
''' it the shared connection Cn and returns its result unchanged. SeleccionarArticulo adds an
''' interactive path: it configures FrmLstGenerico to search the articulo table by code, shows it
''' modally, and if a row was chosen loads that article through GetArticuloPorID, so the caller
''' receives a filled Articulo or False with MsgRet explaining any failure.
''' </summary>
Public Class lgArticulo

    Public Function GetArticuloPorID(Codigo As String, ByRef _Articulo As Articulo, Optional ByRef MsgRet As String = "") As Boolean
        Dim _dtArticulo As New dtArticulo
        Dim _bln As Boolean = False
        ' The Boolean, the filled _Articulo and any message in MsgRet all come straight from the
        ' data layer.
        _bln = _dtArticulo.GetArticuloPorID(Cn, Codigo, _Articulo, MsgRet)
        _dtArticulo = Nothing
        Return _bln
    End Function

    Public Function GetListaRegistros(Optional SoloUnd50 As Boolean = False) As List(Of Articulo)
        Dim _dtArticulo As New dtArticulo
        Return _dtArticulo.GetListaRegistros(Cn, SoloUnd50)
    End Function

    Public Function GetListaCodigos() As List(Of String)
        Dim _dtArticulo As New dtArticulo
        Dim _Lista As New List(Of String)
        ' The second argument is always False here, so callers cannot change that option through
        ' this method.
        _Lista = _dtArticulo.GetListaCodigos(Cn, False)
        _dtArticulo = Nothing
        Return _Lista
    End Function

    Public Function BuscarListaPorFiltro(Codigo As String) As List(Of Articulo)
        Dim _dtArticulo As New dtArticulo
        Return _dtArticulo.BuscarArticulosPorFiltro(Cn, Codigo)
    End Function


    Public Function SeleccionarArticulo(ByRef _Articulo As Articulo, ByRef MsgRet As String, Optional Filtro As String = "") As Boolean
        Dim _str As String = ""

        Try
            FrmLstGenerico.ListaCampos = "art_id|art_desc|art_precio"
            FrmLstGenerico.ListaAlias = "Codigo|Articulo|Precio"
            FrmLstGenerico.ListaAlineaciones = "I|I|D"
            FrmLstGenerico.ListaAnchos = "90|280|70"
            FrmLstGenerico.Tabla = "articulo"
            FrmLstGenerico.IniciarConDatos = False
            FrmLstGenerico.TituloBusqueda = "Ingrese las primeras letras del código y pulse ENTER "
            FrmLstGenerico.TituloForm = "Buscar Artículos"
            FrmLstGenerico.ColBusqueda = 0
            FrmLstGenerico.ColSeleccion = 0
            FrmLstGenerico.ListarMientrasEscribe = False
            FrmLstGenerico.LikeCompleto = True
            ' The filter is applied only when one is given.
            If Filtro <> "" Then FrmLstGenerico.FiltroSeleccion = Filtro
            FrmLstGenerico.ShowDialog()

            ' An empty return value means nothing was chosen; that case returns False without
            ' setting MsgRet, so callers can tell a cancel from an error by checking MsgRet.
            If FrmLstGenerico.ValorRetorno <> "" Then
                _str = FrmLstGenerico.ValorRetorno
                FrmLstGenerico.Dispose()
                ' A new Articulo replaces whatever the caller passed, even if the lookup then
                ' fails.
                _Articulo = New Articulo
                If GetArticuloPorID(_str, _Articulo, MsgRet) = False Then Return False
                Return True
            Else
                FrmLstGenerico.Dispose()
                Return False
            End If
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Buscar Articulo)"
            Return False
        End Try
    End Function

End Class
