''' <summary>
''' Lists the orders of a period and lets the user edit or delete them. Load fills the period combo,
''' selects the current period and lists it; BtnBuscar lists the period chosen in the combo. Editing
''' and deleting both end with a click on BtnBuscar, so the list shows the result.
''' </summary>
Public Class FrmListadoPedidos

    Private Sub FrmListadoPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListarPeriodosPN(CboPeriodo, 6)
        SetInComboNum(CboPeriodo, NumPerActual)
        ListarPedidos(NumPerActual)
    End Sub

    ''' <summary>
    ''' Orders of the period in the user's structure, narrowed by the order or client number typed.
    ''' </summary>
    Friend Sub ListarPedidos(ByVal NumPer As Long)
        LW.Items.Clear()
        ' An empty number box passes Val's 0 to BuscarPedidoPorFiltro.
        For Each P In New lgPedido().BuscarPedidoPorFiltro(NumPer, Val(TxNroPed.Text), Val(TxNroCli.Text))
            ' Columns: order id, group, date, "client number - name", order type and article
            ' count.
            LW.Items.Add(P.Pd_id).SubItems.AddRange({CStr(P.NroGrp), P.Pd_Fecha, P.Vnd_NroVen & " - " & P.Cliente, P.TipoPedido, CStr(P.Pd_CanArt)})
        Next
        ' Selecting the first row gives Edit and Delete a target right after a search.
        If LW.Items.Count > 0 Then LW.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Deletes the group the order belongs to.
    ''' </summary>
    Friend Function Eliminar(ByVal Pd_id As Long, ByRef MsgRet As String) As Boolean
        Dim Lg As New lgPedido
        Dim Grupos As New List(Of GrupoPedido)
        ' AndAlso runs the deletion only after the group lookup succeeds, and deletes the group of
        ' its first result.
        Return Lg.BuscarGrupoPedidoPorPedido(Pd_id, Grupos, MsgRet) AndAlso Lg.BorrarGrupoPedido(Grupos(0).NroGrp, MsgRet)
    End Function

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click
        ListarPedidos(Val(CboPeriodo.SelectedValue))
    End Sub

    Private Sub TxNro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxNroCli.KeyPress, TxNroPed.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ControlarTextoNum(CType(sender, TextBox), KeyAscii, 0, False, False, False)
        ' A KeyAscii of 0 means ControlarTextoNum refused the key, so Handled keeps it out of the
        ' box; Enter runs the search.
        If KeyAscii = 0 Then e.Handled = True
        If KeyAscii = Keys.Return Then BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnEditar_Click(sender As Object, e As EventArgs) Handles BtnEditar.Click, LW.DoubleClick
        If LW.SelectedItems.Count = 0 Then Exit Sub
        ' A new FrmPedido per edit, with IdPedido set before ShowDialog so that its Load opens
        ' that order's group.
        Dim f As New FrmPedido
        f.IdPedido = Val(LW.SelectedItems(0).Text)
        f.ShowDialog()
        ' The list is refreshed whether or not the dialog saved.
        BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        Dim MsgRet As String = ""
        If LW.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("¿Elimina el pedido " & LW.SelectedItems(0).Text & " junto con los demás pedidos de su grupo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pedidos") = MsgBoxResult.No Then Exit Sub
        If Not Eliminar(Val(LW.SelectedItems(0).Text), MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Pedidos")
        ' The refresh also runs after a failed deletion, so the list shows what is really stored.
        BtnBuscar.PerformClick()
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
