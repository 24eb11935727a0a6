''' <summary>
''' Enters a new order or edits an existing order group. Load fills the prize combo and, when
''' IdPedido is not 0, CargarPedido loads the group's client and items into LW. Each LW row carries
''' its ItemPedido in Tag; Grabar reads those tags, splits them by order type into one Pedido per
''' type, reusing the orders kept in Originales, and saves them all with GrabarGrupoPedidos under
''' NroGrp. CargarCliente sets Cli, whose numbers fill new orders, and Cancelado is cleared only
''' after a successful save.
''' </summary>
Public Class FrmPedido
    ''' <summary>
    ''' 0 = new order; otherwise Load opens that order's group for editing.
    ''' </summary>
    Public IdPedido As Long = 0
    ''' <summary>
    ''' The order's client, replaced by each CargarCliente; its numbers and structure fill every new
    ''' Pedido in Grabar.
    ''' </summary>
    Dim Cli As New Cliente
    ''' <summary>
    ''' 0 for a new order; CargarPedido sets the loaded group's number, which Grabar passes on.
    ''' </summary>
    Dim NroGrp As Integer = 0
    ''' <summary>
    ''' The group's orders as loaded; Grabar reuses one of these for each order type instead of
    ''' creating a new order.
    ''' </summary>
    Dim Originales As New List(Of Pedido)

    Private Sub FrmPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim MsgRet As String = ""
        LblPeriodo.Text = NumPerActual & " - " & GetNomPeriodo(NumPerActual)
        CboPremio.DisplayMember = "Descripcion"
        ' The blank head entry stands for no prize; Grabar sets a prize code only when the
        ' selected entry's Codigo is not 0.
        CboPremio.Items.Add(New Genericos)
        If ExistenPremiosPromoPeriodo(NumPerActual) Then
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Cn
            Cmd.CommandText = "Select Pre_Id,Pre_Desc From premiodisponiblepedido Where NumPer = ? Order By Pre_Id"
            Cmd.Parameters.Append(Cmd.CreateParameter("NumPer", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , NumPerActual))
            ' Execute returns a recordset that is read once, front to back.
            Dim Rs As ADODB.Recordset = Cmd.Execute()
            Do While Not Rs.EOF
                CboPremio.Items.Add(New Genericos(Rs(0).Value, Rs(1).Value))
                Rs.MoveNext()
            Loop
            Rs.Close()
        End If
        ' The blank entry is selected before CargarPedido, which may switch it to the group's
        ' prize.
        CboPremio.SelectedIndex = 0
        ' The order is loaded after the combo is filled, so the group's prize can be matched among
        ' its entries.
        If IdPedido <> 0 AndAlso Not CargarPedido(IdPedido, MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
    End Sub

    Friend Function CargarCliente(ByVal NroVen As Long, ByRef MsgRet As String) As Boolean
        ' Cli and the label are reset first, so a failed lookup never leaves the previous client
        ' showing.
        Cli = New Cliente
        LblCliente.Text = ""
        If Not New lgCliente().GetClientePorID(NroVen, Cli, MsgRet) Then Return False
        ' The lookup can succeed without a client; a number of 0 in the result means none was
        ' found.
        If Cli.Vnd_NroVen = 0 Then
            MsgRet = "No hay clientes con el número " & NroVen
            Return False
        End If
        ' The box is rewritten with the number as it was found.
        TxNroVen.Text = Cli.Vnd_NroVen
        LblCliente.Text = Cli.Vnd_Ape & " " & Cli.Vnd_Nom & "  -  Líder: " & GetNombreCliente(Cli.NroVenLid) & "  -  Distribuidor: " & GetNombreCliente(Cli.NroVenDis)
        Return True
    End Function

    ''' <summary>
    ''' Adds the article, or sets the new quantity when it is already in the list.
    ''' </summary>
    Friend Function AgregarItem(ByVal Art_id As String, ByVal Cant As Integer, ByRef MsgRet As String) As Boolean
        Dim Art As New Articulo
        Dim Tp As New TipoPedido
        ' Val gives 0 for an empty quantity box, so it is refused here along with negative values.
        If Cant <= 0 Then
            MsgRet = "Ingrese la cantidad"
            Return False
        End If
        If Not New lgArticulo().GetArticuloPorID(Trim(Art_id), Art, MsgRet) Then Return False
        ' The result is not checked: on failure Tp keeps its fresh values and the row is still
        ' added.
        Call New lgPedido().GetTipoPedidoPorID(Art.Tp_id, Tp, MsgRet)
        Dim Item As ListViewItem = Nothing
        For Each I As ListViewItem In LW.Items
            ' The Nothing test keeps the first row whose text matches the article.
            If Item Is Nothing AndAlso I.Text = Art.Art_id Then Item = I
        Next
        If Item Is Nothing Then
            Item = LW.Items.Add(Art.Art_id)
            ' Five empty sub-items make indices 1 to 5 valid for the assignments below.
            Item.SubItems.AddRange({"", "", "", "", ""})
        End If
        ' The quantity replaces, not adds: an article with 2 units entered again with 3 shows 3,
        ' and at a price of 12.50 a total of 37.50.
        Dim It As New ItemPedido(0, Art.Art_id, Cant, 0, Cant * Art.Art_Precio, Art.Art_Precio, "")
        ' Tp_id is what Grabar groups the items by to build one order per type.
        It.Tp_id = Art.Tp_id
        Item.Tag = It
        Item.SubItems(1).Text = Art.Art_Desc
        Item.SubItems(2).Text = Tp.Tp_Desc
        Item.SubItems(3).Text = Cant
        Item.SubItems(4).Text = FormatNumber(Art.Art_Precio, 2)
        Item.SubItems(5).Text = FormatNumber(Cant * Art.Art_Precio, 2)
        Return True
    End Function

    Friend Sub QuitarItem()
        ' Only the first selected row is removed.
        If LW.SelectedItems.Count > 0 Then LW.SelectedItems(0).Remove()
    End Sub

    ''' <summary>
    ''' Opens the group of the order Pd_id: its client, the items of all its orders and the semijoya data.
    ''' </summary>
    Friend Function CargarPedido(ByVal Pd_id As Long, ByRef MsgRet As String) As Boolean
        Dim Lg As New lgPedido
        Dim Grupos As New List(Of GrupoPedido)
        If Not Lg.BuscarGrupoPedidoPorPedido(Pd_id, Grupos, MsgRet) Then Return False
        ' The group comes from the first entry of the lookup; its orders go into Originales for
        ' Grabar to reuse.
        If Not Lg.BuscarGrupoPedido(Grupos(0).NroGrp, Originales, MsgRet) Then Return False
        NroGrp = Grupos(0).NroGrp
        ' The client is taken from the first order of the group.
        If Not CargarCliente(Originales(0).Vnd_NroVen, MsgRet) Then Return False
        ' The client number and its search are locked, so an edited group keeps its client.
        TxNroVen.Enabled = False
        BtnBuscarCli.Enabled = False
        ' Rows are rebuilt through AgregarItem, so each one gets the article's current description
        ' and price and an ItemPedido tag.
        LW.Items.Clear()
        TxObs.Text = Originales(0).Pd_Obs
        For Each P In Originales
            For Each It In Lg.GetListaItemPedido(P.Pd_id)
                If Not AgregarItem(It.Art_id, It.Pd_Cant, MsgRet) Then Return False
            Next
            ' Only orders of type 4 carry the Tx50, Tx50Op and prize data, as they do in Grabar.
            If P.Tp_id = 4 Then
                Tx50.Text = P.Art_id50
                Tx50Op.Text = P.Art_id50Op
                ' The stored prize code is turned back into an id and matched with each entry's
                ' Codigo; with no match the blank entry stays selected.
                Dim Pre_Id As Long = Val(GetIDPremioDesdeCodigo(P.Pre_Codigo))
                For Each G As Genericos In CboPremio.Items
                    If G.Codigo = Pre_Id Then CboPremio.SelectedItem = G
                Next
            End If
        Next
        LblTitulo.Text = "EDITAR PEDIDO - GRUPO " & NroGrp
        Return True
    End Function

    ''' <summary>
    ''' One order per order type among the items (an edited group keeps its orders), saved as a group.
    ''' </summary>
    Friend Function Grabar(ByRef MsgRet As String) As Boolean
        Dim Items As New List(Of ItemPedido)
        ' Tipos keeps each type once in the order first seen: items of types 1, 4, 1 give {1, 4}
        ' and so two orders.
        Dim Tipos As New List(Of Integer)
        Dim Pedidos As New List(Of Pedido)
        ' One server date is used for every new order of this save.
        Dim Fecha As String = FechaServer()
        Dim Premio As Genericos = CboPremio.SelectedItem
        For Each I As ListViewItem In LW.Items
            ' Each Tag is the ItemPedido that AgregarItem stored.
            Dim It As ItemPedido = I.Tag
            Items.Add(It)
            If Not Tipos.Contains(It.Tp_id) Then Tipos.Add(It.Tp_id)
        Next
        For Each Tp As Integer In Tipos
            Dim P As Pedido = Nothing
            For Each O As Pedido In Originales
                ' The first loaded order of this type is reused, keeping its id and its other
                ' fields.
                If P Is Nothing AndAlso O.Tp_id = Tp Then P = O
            Next
            ' A new order has id 0, the client's structure numbers, the current user as NroVenProp
            ' and the current period.
            If P Is Nothing Then P = New Pedido(Pd_id:=0, Tp_id:=Tp, Vnd_NroVen:=Cli.Vnd_NroVen, TipoDoc:=Cli.TipoDoc, NroDoc:=Cli.NroDoc, Pd_Fecha:=Fecha,
                Pd_CanArt:=0, Pd_PorcDes:=0, Pd_Obs:="", NroVenGer:=Cli.NroVenGer, NroVenDis:=Cli.NroVenDis, NroVenLid:=Cli.NroVenLid, Nv_id:=Cli.Nv_id,
                Emp_id:=0, NroVenProp:=CliActual.Vnd_NroVen, Emp_id_Prop:=0, Art_id50:="", Art_id50Op:="", NumPer:=NumPerActual)
            ' The same observation is written to every order of the group.
            P.Pd_Obs = Trim(TxObs.Text)
            If Tp = 4 Then
                P.Art_id50 = Trim(Tx50.Text)
                P.Art_id50Op = Trim(Tx50Op.Text)
                ' The prize code is reset before it is set, so choosing the blank entry removes an
                ' earlier prize.
                P.Pre_Codigo = ""
                If Not Premio Is Nothing AndAlso Premio.Codigo <> 0 Then P.Pre_Codigo = GetCodigoPremioDesdeID(Premio.Codigo)
            End If
            Pedidos.Add(P)
        Next
        ' The items go as one flat list next to the orders; each keeps the Tp_id set in
        ' AgregarItem.
        Return New lgPedido().GrabarGrupoPedidos(NroGrp, Pedidos, Items, MsgRet)
    End Function

    Private Sub BtnGrabar_Click(sender As Object, e As EventArgs) Handles BtnGrabar.Click
        Dim MsgRet As String = ""
        If Grabar(MsgRet) Then
            MsgBox("Pedido grabado", MsgBoxStyle.Information, "Pedidos")
            ' Cancelado is cleared only after a save, so the opener can tell a saved order from a
            ' closed form.
            Cancelado = False
            Me.Close()
        Else
            MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
        End If
    End Sub

    Private Sub BtnAgregar_Click(sender As Object, e As EventArgs) Handles BtnAgregar.Click
        Dim MsgRet As String = ""
        If AgregarItem(TxArt.Text, Val(TxCant.Text), MsgRet) Then
            ' The boxes are cleared only on success, so a refused entry can be corrected.
            TxArt.Text = ""
            TxCant.Text = ""
            TxArt.Focus()
        Else
            MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
        End If
    End Sub

    Private Sub BtnQuitar_Click(sender As Object, e As EventArgs) Handles BtnQuitar.Click
        QuitarItem()
    End Sub

    Private Sub BtnBuscarCli_Click(sender As Object, e As EventArgs) Handles BtnBuscarCli.Click
        Dim NroVen As String = ""
        Dim Nombre As String = ""
        SeleccionarCliente(NroVen, Nombre)
        ' In a single-line If both statements after Then depend on the test, so the client is
        ' loaded only when a number was chosen.
        If NroVen <> "" Then TxNroVen.Text = NroVen : TxNroVen_Validated(sender, e)
    End Sub

    Private Sub BtnBuscarArt_Click(sender As Object, e As EventArgs) Handles BtnBuscarArt.Click
        Dim Art As New Articulo
        Dim MsgRet As String = ""
        If New lgArticulo().SeleccionarArticulo(Art, MsgRet) Then
            TxArt.Text = Art.Art_id
            TxCant.Focus()
        ElseIf MsgRet <> "" Then
            MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
        End If
    End Sub

    Private Sub TxNroVen_Validated(sender As Object, e As EventArgs) Handles TxNroVen.Validated
        Dim MsgRet As String = ""
        ' A reload happens only when the typed number differs from the loaded client: with 120 in
        ' the box and Cli at 120, nothing runs.
        If Val(TxNroVen.Text) <> Cli.Vnd_NroVen AndAlso Not CargarCliente(Val(TxNroVen.Text), MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
    End Sub

    Private Sub TxNroVen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxNroVen.KeyPress, TxCant.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ControlarTextoNum(CType(sender, TextBox), KeyAscii, 0, sender Is TxNroVen, False, False)
        ' A KeyAscii of 0 means the key was refused; Enter in the quantity box adds the item.
        If KeyAscii = 0 Then e.Handled = True
        If sender Is TxCant AndAlso KeyAscii = Keys.Return Then BtnAgregar.PerformClick()
    End Sub

    Private Sub TxArt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxArt.KeyPress
        If Asc(e.KeyChar) <> Keys.Return Then Exit Sub
        ' Enter with an empty article box opens the article search; otherwise it moves to the
        ' quantity.
        If Trim(TxArt.Text) = "" Then BtnBuscarArt.PerformClick() Else TxCant.Focus()
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
