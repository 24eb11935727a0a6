Public Class FrmImpPedidos

    ''' <summary>
    ''' A gerente narrows by distribuidor and líder, a distribuidor by líder; a líder prints his own group.
    ''' </summary>
    Private Sub FrmImpPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim MsgRet As String = ""
        Dim Lista As New List(Of ClienteLst)
        If CliActual.Nv_id = Niveles.NvGerencia AndAlso Not New lgCliente().GetListaDistribuidores(Lista, MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Imprimir lista Pedidos")
        CargarCombo(CboDis, Lista)
        CboDis.Enabled = CliActual.Nv_id = Niveles.NvGerencia
        CboLid.Enabled = CliActual.Nv_id <= Niveles.NvDistribuidor
        CargarLideres(If(CliActual.Nv_id = Niveles.NvDistribuidor, CliActual.Vnd_NroVen, 0))
    End Sub

    Private Sub CargarCombo(ByVal Cbo As ComboBox, ByVal Lista As List(Of ClienteLst))
        ' DisplayMember makes the combo show each ClienteLst's Cliente text.
        Cbo.DisplayMember = "Cliente"
        Cbo.Items.Clear()
        Dim Todos As New ClienteLst
        Todos.Cliente = "(Todos)"
        Cbo.Items.Add(Todos)
        Cbo.Items.AddRange(Lista.ToArray)
        ' The head entry is a fresh ClienteLst with only its caption set, so NroSeleccionado
        ' returns that type's default number for it.
        Cbo.SelectedIndex = 0
    End Sub

    Private Sub CargarLideres(ByVal NroVenDis As Long)
        Dim MsgRet As String = ""
        Dim Lista As New List(Of ClienteLst)
        If NroVenDis <> 0 AndAlso Not New lgCliente().GetListaLideres(Lista, NroVenDis, MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Imprimir lista Pedidos")
        CargarCombo(CboLid, Lista)
    End Sub

    Private Function NroSeleccionado(ByVal Cbo As ComboBox) As Long
        ' No selected item gives 0.
        If Cbo.SelectedItem Is Nothing Then Return 0
        Return CType(Cbo.SelectedItem, ClienteLst).Vnd_NroVen
    End Function

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, not when CargarCombo sets
    ''' SelectedIndex, so refilling a combo does not reload the leaders.
    ''' </summary>
    Private Sub CboDis_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CboDis.SelectionChangeCommitted
        CargarLideres(NroSeleccionado(CboDis))
    End Sub

    Friend Function Imprimir(ByRef MsgRet As String) As Boolean
        Return New lgPedido().ImprimirListaPedidos(MsgRet, NroSeleccionado(CboDis), NroSeleccionado(CboLid))
    End Function

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Dim MsgRet As String = ""
        If Not Imprimir(MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Imprimir lista Pedidos")
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
