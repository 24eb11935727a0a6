''' <summary>
''' Data access for orders over an ADODB connection: it reads orders with their offers and items,
''' filters them by period and by the logged-in user's place in the hierarchy, saves, deletes and
''' groups them, and previews a report. Reads go through Abrir, which opens a client-side static
''' recordset on the command Comando builds from SQL with ? placeholders, and through LeerPedidos,
''' which maps each SqlPedidos row into a Pedido. Writes rebuild an order by deleting its item,
''' offer and order rows and inserting them again. Group membership lives in grupopedido and is
''' handled by separate calls. Most public methods report a caught error as MsgRet text with the
''' operation named in parentheses; the list readers return an empty or partial list instead.
''' </summary>
Public Class dtPedido
    ''' <summary>
    ''' Shared select for orders. It ends with a space and no Where, so callers append their own
    ''' condition and ordering. Left joins keep an order even when it has no group, client or type,
    ''' and COALESCE turns a missing group into NroGrp 0. The date comes back as dd/mm/yyyy text,
    ''' the same format Grabar parses with STR_TO_DATE. The aliases match property names that Grabar
    ''' reads back, such as Pd_PorcDes, Art_id50 and Art_id50Op.
    ''' </summary>
    Private Const SqlPedidos As String = "Select p.pd_id,p.tp_id,p.vnd_nroven,p.tipodoc,p.nrodoc,DATE_FORMAT(p.pd_fecha,'%d/%m/%Y') As Pd_Fecha,p.pd_canart," &
        "p.pd_porcdesc As Pd_PorcDes,p.pd_obs,p.nrovenger,p.nrovendis,p.nrovenlid,p.nv_id,p.emp_id,p.nrovenprop,p.emp_id_prop," &
        "p.codund50 As Art_id50,p.codund50op As Art_id50Op,p.numper,p.nropaq,p.pd_volcado,p.pre_codigo,COALESCE(g.nrogrp,0) As NroGrp," &
        "CONCAT(c.Vnd_Ape,' ',c.Vnd_Nom) As Cliente,t.Tp_Desc As TipoPedido From pedido p Left Join grupopedido g On g.pd_id = p.pd_id " &
        "Left Join clientes c On c.Vnd_NroVen = p.vnd_nroven Left Join tipopedido t On t.Tp_id = p.tp_id "

    Private Function Abrir(ByVal Mcn As ADODB.Connection, ByVal Sql As String, ByVal ParamArray Valores() As Object) As ADODB.Recordset
        Dim R As New ADODB.Recordset
        ' A client-side static cursor gives a usable RecordCount, which GetTipoPedidoPorID checks
        ' for zero.
        R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        R.Open(Comando(Mcn, Sql, Valores), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Return R
    End Function

    ''' <summary>
    ''' Orders of the query, each with its offers.
    ''' </summary>
    Private Function LeerPedidos(ByVal Mcn As ADODB.Connection, ByVal Sql As String, ByVal ParamArray Valores() As Object) As List(Of Pedido)
        Dim Lista As New List(Of Pedido)
        Dim MsgRet As String = ""
        ' Each order row triggers one more query for its offers, so reading N orders takes N+1
        ' queries.
        Dim R As ADODB.Recordset = Abrir(Mcn, Sql, Valores)
        Do While Not R.EOF
            Dim P As New Pedido
            ' A mapping failure ends the whole read with an exception. The public callers catch it
            ' and either report it or return an empty list.
            If Not SetearValoresRecordsetEntidad(R, P, MsgRet) Then Throw New Exception(MsgRet)
            ' Offers are matched by pd_id. When the article is missing, the description falls back
            ' to an empty string instead of NULL.
            Dim RO As ADODB.Recordset = Abrir(Mcn, "Select po.*,COALESCE(a.Art_Desc,'') As Art_Desc From pedidooferta po Left Join articulo a On a.Art_id = po.art_id Where po.pd_id = ?", P.Pd_id)
            Do While Not RO.EOF
                Dim O As New oferta
                If Not SetearValoresRecordsetEntidad(RO, O, MsgRet) Then Throw New Exception(MsgRet)
                P.Ofertas.Add(O)
                RO.MoveNext()
            Loop
            Lista.Add(P)
            R.MoveNext()
        Loop
        R.Close()
        Return Lista
    End Function

    ''' <summary>
    ''' The condition that keeps the logged-in user's structure, adding its value to Valores.
    ''' </summary>
    Private Function FiltroEstructura(ByVal Valores As List(Of Object)) As String
        ' The value is added before the condition is returned, so the caller must append the
        ' returned text exactly where this ? belongs. Both callers append it right after the
        ' period's ?, which is the first value in the list.
        Valores.Add(CliActual.Vnd_NroVen)
        Select Case CliActual.Nv_id
            Case Niveles.NvGerencia : Return " And p.nrovenger = ?"
            Case Niveles.NvDistribuidor : Return " And p.nrovendis = ?"
            ' Any level other than gerencia and distribuidor, including a number outside the enum,
            ' filters by the leader column.
            Case Else : Return " And p.nrovenlid = ?"
        End Select
    End Function

    Public Function GetPedidoPorID(ByVal Mcn As ADODB.Connection, ByVal Pd_id As Long, ByRef _Pedido As Pedido, ByRef MsgRet As String) As Boolean
        Try
            Dim Lista = LeerPedidos(Mcn, SqlPedidos & "Where p.pd_id = ?", Pd_id)
            ' No match is reported as False with a message. An exception is reported as False with
            ' the exception text.
            If Lista.Count = 0 Then
                MsgRet = "No se encontró el pedido " & Pd_id
                Return False
            End If
            _Pedido = Lista(0)
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Pedido)"
            Return False
        End Try
    End Function

    Public Function GetTipoPedidoPorID(ByVal Mcn As ADODB.Connection, ByVal Codigo As Integer, ByRef _TipoPedido As TipoPedido, ByRef MsgRet As String) As Boolean
        Try
            Dim R As ADODB.Recordset = Abrir(Mcn, "Select * From tipopedido Where Tp_id = ?", Codigo)
            ' RecordCount is reliable here because Abrir opens a client-side cursor.
            If R.RecordCount = 0 Then
                MsgRet = "No se encontró el tipo de pedido " & Codigo
                Return False
            End If
            _TipoPedido = New TipoPedido
            ' Assigning to the function name sets the result without leaving, so the recordset is
            ' still closed afterwards.
            GetTipoPedidoPorID = SetearValoresRecordsetEntidad(R, _TipoPedido, MsgRet)
            R.Close()
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Tipo de Pedido)"
            Return False
        End Try
    End Function

    Public Function GetListaTipoPedidos(ByVal Mcn As ADODB.Connection) As List(Of TipoPedido)
        Dim Lista As New List(Of TipoPedido)
        Dim MsgRet As String = ""
        Try
            Dim R As ADODB.Recordset = Abrir(Mcn, "Select * From tipopedido Order By Tp_id")
            Do While Not R.EOF
                Dim T As New TipoPedido
                ' Rows that fail to map are skipped. If an exception is raised, the caller gets
                ' the types read so far, which may be none.
                If SetearValoresRecordsetEntidad(R, T, MsgRet) Then Lista.Add(T)
                R.MoveNext()
            Loop
            R.Close()
        Catch ex As Exception
        End Try
        Return Lista
    End Function

    ''' <summary>
    ''' Decimal properties are not filled by SetearValoresRecordsetEntidad, so items are built by hand.
    ''' </summary>
    Public Function GetListaItemPedidos(ByVal Mcn As ADODB.Connection, ByVal Pd_id As Long) As List(Of ItemPedido)
        Dim Lista As New List(Of ItemPedido)
        Try
            ' Tp_id comes from the article and is 0 when the article row is missing.
            Dim R As ADODB.Recordset = Abrir(Mcn, "Select it.*,COALESCE(a.Tp_id,0) As Tp_id From item_pedido it Left Join articulo a On a.Art_id = it.art_id Where it.pd_id = ? Order By it.it_id", Pd_id)
            Do While Not R.EOF
                ' The amount is quantity times unit price, converted to Decimal here: 3 units at
                ' 150.50 give 451.50.
                Dim It As New ItemPedido(R("pd_id").Value, R("art_id").Value, R("pd_cant").Value, R("pd_ent").Value, CDec(R("pd_cant").Value * R("art_precio").Value), CDec(R("art_precio").Value), R("pd_extra").Value)
                It.Tp_id = R("Tp_id").Value
                Lista.Add(It)
                R.MoveNext()
            Loop
            R.Close()
        Catch ex As Exception
        End Try
        Return Lista
    End Function

    ''' <summary>
    ''' Deletes the order and takes it out of its group.
    ''' </summary>
    Public Function EliminarPedido(ByVal Mcn As ADODB.Connection, ByVal Pd_id As Long, ByRef MsgRet As String) As Boolean
        ' Grabar depends on BorrarPedido leaving the group rows in place, so the group delete is
        ' done here, after the order rows are gone. If BorrarPedido fails, the group rows are not
        ' touched.
        If Not BorrarPedido(Mcn, Pd_id, MsgRet) Then Return False
        Try
            ' Removes every group row of this order, whichever group it is in.
            Comando(Mcn, "Delete From grupopedido Where pd_id = ?", Pd_id).Execute()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Eliminar Pedido)"
            Return False
        End Try
    End Function

    Public Function BuscarGrupoPedidoPorPedido(ByVal Mcn As ADODB.Connection, ByVal Pd_id As Long, ByRef _GrupoPedidos As List(Of GrupoPedido), ByRef MsgRet As String) As Boolean
        Try
            ' An order can have more than one grupopedido row; every one is returned.
            Dim R As ADODB.Recordset = Abrir(Mcn, "Select nrogrp,pd_id From grupopedido Where pd_id = ?", Pd_id)
            _GrupoPedidos = New List(Of GrupoPedido)
            Do While Not R.EOF
                _GrupoPedidos.Add(New GrupoPedido(R("nrogrp").Value, R("pd_id").Value))
                R.MoveNext()
            Loop
            R.Close()
            ' An empty result is reported as False with a message, not treated as an error.
            If _GrupoPedidos.Count = 0 Then MsgRet = "El pedido " & Pd_id & " no pertenece a ningún grupo"
            Return _GrupoPedidos.Count > 0
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Buscar Grupo de Pedido)"
            Return False
        End Try
    End Function

    Public Function BuscarGrupoPedido(ByVal Mcn As ADODB.Connection, ByVal NroGrp As Long, ByRef _Pedidos As List(Of Pedido), ByRef MsgRet As String) As Boolean
        Try
            ' The condition on g.nrogrp keeps only orders joined to that group, even though the
            ' join in SqlPedidos is a left join.
            _Pedidos = LeerPedidos(Mcn, SqlPedidos & "Where g.nrogrp = ? Order By p.pd_id", NroGrp)
            If _Pedidos.Count = 0 Then MsgRet = "No se encontraron pedidos del grupo " & NroGrp
            Return _Pedidos.Count > 0
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Buscar Grupo de Pedido)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Orders of the period in the user's structure; a Pd_id or Vnd_NroVen of 0 does not filter.
    ''' </summary>
    Public Function BuscarPedidosPorFiltro(ByVal Mcn As ADODB.Connection, ByVal NumPer As Integer, ByVal Pd_id As Long, ByVal Vnd_NroVen As Long) As List(Of Pedido)
        ' The period value comes first because its ? comes first. FiltroEstructura then adds the
        ' user's number, and the optional filters follow in the same order as their ?s. Example:
        ' period 103, a distribuidor 300, Pd_id 0 and Vnd_NroVen 1004 give the values {103, 300,
        ' 1004} and "Where p.numper = ? And p.nrovendis = ? And p.vnd_nroven = ?".
        Dim Valores As New List(Of Object) From {NumPer}
        Dim Sql As String = SqlPedidos & "Where p.numper = ?" & FiltroEstructura(Valores)
        If Pd_id <> 0 Then Sql &= " And p.pd_id = ?" : Valores.Add(Pd_id)
        If Vnd_NroVen <> 0 Then Sql &= " And p.vnd_nroven = ?" : Valores.Add(Vnd_NroVen)
        Try
            Return LeerPedidos(Mcn, Sql & " Order By p.pd_id", Valores.ToArray)
        Catch ex As Exception
            ' An error returns an empty list, which callers cannot tell apart from a query with no
            ' matches.
            Return New List(Of Pedido)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the order with its items and offers; its group rows stay for BorrarGrupoPedido.
    ''' </summary>
    Public Function BorrarPedido(ByVal Mcn As ADODB.Connection, ByVal Pd_id As Long, ByRef MsgRet As String) As Boolean
        Try
            ' Each table is cleared by pd_id in turn, item_pedido and pedidooferta before pedido.
            ' A table with no rows for the order simply deletes nothing.
            For Each Tabla In {"item_pedido", "pedidooferta", "pedido"}
                Comando(Mcn, "Delete From " & Tabla & " Where pd_id = ?", Pd_id).Execute()
            Next
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Borrar Pedido)"
            Return False
        End Try
    End Function

    Public Function BorrarGrupoPedido(ByVal Mcn As ADODB.Connection, ByVal NroGrp As Long, ByRef MsgRet As String) As Boolean
        Try
            Comando(Mcn, "Delete From grupopedido Where nrogrp = ?", NroGrp).Execute()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Borrar Grupo de Pedido)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A new order (Pd_id 0) takes ProximoId; an existing one is deleted and written again.
    ''' </summary>
    Public Function Grabar(ByVal Mcn As ADODB.Connection, ByRef _Pedido As Pedido, ByVal _Items As List(Of ItemPedido), ByRef MsgRet As String) As Boolean
        Try
            ' Pd_id 0 marks a new order. The new id is written into the ByRef _Pedido, so the
            ' caller sees it and can pass it to GrabarGrupoPedido.
            If _Pedido.Pd_id = 0 Then
                _Pedido.Pd_id = ProximoId(Mcn, "pd_id", "pedido")
            ElseIf Not BorrarPedido(Mcn, _Pedido.Pd_id, MsgRet) Then
                Return False
            End If
            ' Pd_CanArt is recomputed from the items and replaces any value the caller set: items
            ' of 2 and 5 units give 7.
            _Pedido.Pd_CanArt = 0
            For Each It In _Items
                _Pedido.Pd_CanArt += It.Pd_Cant
            Next
            With _Pedido
                ' The 22 placeholders follow the 22 columns in order. Pd_Fecha must be dd/mm/yyyy
                ' text for STR_TO_DATE, the same format SqlPedidos returns.
                Comando(Mcn, "Insert Into pedido (pd_id,tp_id,vnd_nroven,tipodoc,nrodoc,pd_fecha,pd_canart,pd_porcdesc,pd_obs,nrovenger,nrovendis,nrovenlid," &
                        "nv_id,emp_id,nrovenprop,emp_id_prop,codund50,codund50op,numper,nropaq,pd_volcado,pre_codigo) Values (?,?,?,?,?,STR_TO_DATE(?,'%d/%m/%Y'),?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                        .Pd_id, .Tp_id, .Vnd_NroVen, .TipoDoc, .NroDoc, .Pd_Fecha, .Pd_CanArt, .Pd_PorcDes, .Pd_Obs, .NroVenGer, .NroVenDis, .NroVenLid,
                        .Nv_id, .Emp_id, .NroVenProp, .Emp_id_Prop, .Art_id50, .Art_id50Op, .NumPer, .nropaq, .pd_volcado, .Pre_Codigo).Execute()
            End With
            For Each It In _Items
                ' Each item is stamped with the order's id, so the items of a new order get the id
                ' just taken.
                It.Pd_id = _Pedido.Pd_id
                Comando(Mcn, "Insert Into item_pedido (pd_id,art_id,pd_cant,pd_ent,art_precio,pd_extra) Values (?,?,?,?,?,?)",
                        It.Pd_id, It.Art_id, It.Pd_Cant, It.Pd_Ent, It.Pd_PrecUnit, It.Pd_Extra).Execute()
            Next
            ' When Ofertas is Nothing, no offer rows are written.
            If _Pedido.Ofertas IsNot Nothing Then
                For Each O In _Pedido.Ofertas
                    Comando(Mcn, "Insert Into pedidooferta (pd_id,art_id,esregalo,art_precio,cant,pendiente) Values (?,?,?,?,?,?)",
                            _Pedido.Pd_id, O.Art_id, O.EsRegalo, O.Art_Precio, O.Cant, O.Pendiente).Execute()
                Next
            End If
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Grabar Pedido)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Joins the order to group NroGrp. A 0 takes a new number and hands it back, so the next orders
    ''' of the same save share it.
    ''' </summary>
    Public Function GrabarGrupoPedido(ByVal Mcn As ADODB.Connection, ByRef NroGrp As Integer, ByRef _Pedido As Pedido, ByRef MsgRet As String) As Boolean
        Try
            ' Example: saving three orders with NroGrp 0 takes a new number, say 12, on the first
            ' call. The next two calls reuse 12, because the caller's ByRef variable now holds it.
            If NroGrp = 0 Then NroGrp = ProximoId(Mcn, "nrogrp", "grupopedido")
            Comando(Mcn, "Insert Into grupopedido (nrogrp,pd_id) Values (?,?)", NroGrp, _Pedido.Pd_id).Execute()
            ' The order object also gets the group number, the same value SqlPedidos would return
            ' as NroGrp.
            _Pedido.NroGrp = NroGrp
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Grabar Grupo de Pedido)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Filtro is a condition written by the caller, appended after Where.
    ''' </summary>
    Public Function GetListaPedidos(ByVal Mcn As ADODB.Connection, ByVal Filtro As String, ByRef Lista As List(Of Pedido), ByRef MsgRet As String) As Boolean
        Try
            ' An empty Filtro adds no Where and lists every order.
            Lista = LeerPedidos(Mcn, SqlPedidos & If(Filtro <> "", "Where " & Filtro, "") & " Order By p.pd_id")
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Lista de Pedidos)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Previews the current period's orders of the user's structure, narrowed to NroVenDis / NroVenLid
    ''' when given.
    ''' </summary>
    Public Function ImprimirListaPedidos(ByVal Mcn As ADODB.Connection, ByRef MsgRet As String, Optional ByVal NroVenDis As Long = 0, Optional ByVal NroVenLid As Long = 0) As Boolean
        ' The period from GetNumPerActual is the first value, matching the first ? in the SQL.
        Dim Valores As New List(Of Object) From {GetNumPerActual()}
        Dim Sql As String = "Select p.pd_id,DATE_FORMAT(p.pd_fecha,'%d/%m/%Y') As Fecha,p.vnd_nroven,CONCAT(c.Vnd_Ape,' ',c.Vnd_Nom) As Cliente,t.Tp_Desc As TipoPedido," &
            "p.nrovendis,p.nrovenlid,CONCAT(l.Vnd_Ape,' ',l.Vnd_Nom) As Lider,p.pd_canart," &
            "(Select COALESCE(SUM(it.pd_cant * it.art_precio),0) From item_pedido it Where it.pd_id = p.pd_id) As Monto " &
            "From pedido p Left Join clientes c On c.Vnd_NroVen = p.vnd_nroven Left Join clientes l On l.Vnd_NroVen = p.nrovenlid " &
            "Left Join tipopedido t On t.Tp_id = p.tp_id Where p.numper = ?" & FiltroEstructura(Valores)
        ' These filters narrow the structure filter; they do not replace it.
        If NroVenDis <> 0 Then Sql &= " And p.nrovendis = ?" : Valores.Add(NroVenDis)
        If NroVenLid <> 0 Then Sql &= " And p.nrovenlid = ?" : Valores.Add(NroVenLid)
        Try
            ' Rows come ordered by distribution, then leader, then client name, then order.
            Dim R As ADODB.Recordset = Abrir(Mcn, Sql & " Order By p.nrovendis,p.nrovenlid,Cliente,p.pd_id", Valores.ToArray)
            ' The report file is looked up under Reportes in the startup directory, and the open
            ' recordset is passed to it.
            Return ImprimirConRecordset(Application.StartupPath & "\Reportes\ListaPedidos.rpt", R, 1, "PREVIEW", MsgRet)
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Imprimir lista de Pedidos)"
            Return False
        End Try
    End Function
End Class
