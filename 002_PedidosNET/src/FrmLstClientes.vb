' Lists customers in a ListView filtered by the name and number boxes, and opens the customer form
' to add or edit one. ListarClientes fills the grid and sets ConBusqueda, which the add button
' reads to decide whether to refresh. Both buttons set the shared Cancelado flag to True before
' showing the dialog and reload the list only when it comes back False.
Imports PedidosNET.lgCliente

Public Class FrmLstClientes

    Dim ConBusqueda As Boolean

    Public Sub ListarClientes()
        Dim Lgc As New lgCliente
        Dim ClientesCol As New List(Of Cliente)
        Dim Indice As Integer = 0
        Dim Item As ListViewItem = Nothing
        Dim Mensaje As String = ""
        Try
            ' Val returns 0 for an empty or non-numeric number box. On a False result the message
            ' is shown, but the grid is still rebuilt from whatever ClientesCol holds.
            If Not Lgc.GetListaClientes(Cn, ClientesCol, TxApeNom.Text, Val(TxNro.Text), Mensaje, 2) Then
                MsgBox(Mensaje, MsgBoxStyle.Information, "Lista de Clientes")
            End If
            LW.Items.Clear()
            btnEditar.Enabled = False
            For Indice = 0 To ClientesCol.Count - 1
                Item = LW.Items.Add(ClientesCol(Indice).Vnd_NroVen)
                Item.SubItems.Add(ClientesCol(Indice).Vnd_Ape & " " & ClientesCol(Indice).Vnd_Nom)
                Item.SubItems.Add(ClientesCol(Indice).Vnd_FecNac)
                Item.SubItems.Add(ClientesCol(Indice).Vnd_TE)
                Item.SubItems.Add(ClientesCol(Indice).Vnd_Direcc)
                Item.SubItems.Add(ClientesCol(Indice).Loc_Desc)
                Item.SubItems.Add(ClientesCol(Indice).Lider)
            Next
            ' Selecting the first row lets the edit button work, since it reads the selected row's
            ' text as the customer id.
            If LW.Items.Count > 0 Then
                LW.Items(0).EnsureVisible()
                LW.Items(0).Selected = True
                btnEditar.Enabled = True
            End If
            ' Marks that a search has run, so a new customer triggers a refresh only when a list
            ' is on screen.
            ConBusqueda = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Lista de Clientes")
        End Try
    End Sub

    Private Sub FrmLstClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConBusqueda = False
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNuevo.Click
        Dim FrmAbm As New FrmCliente
        Try
            Cancelado = True
            FrmAbm.IdCliente = 0
            FrmAbm.ShowDialog()
            FrmAbm.Dispose()
            ' A reload happens only when the dialog left Cancelado False and a search has already
            ' run.
            If Not Cancelado And ConBusqueda Then
                ListarClientes()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Lista de Clientes")
        End Try
    End Sub

    Private Sub btnEditar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditar.Click
        Dim FrmAbm As New FrmCliente
        Dim Id As Long = 0
        Try
            Cancelado = True
            ' With no row selected, Item(0) throws and the Catch shows the message.
            Id = Val(LW.SelectedItems.Item(0).Text)
            FrmAbm.IdCliente = Id
            FrmAbm.ShowDialog()
            FrmAbm.Dispose()
            FrmAbm = Nothing
            If Not Cancelado Then
                ListarClientes()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Lista de Clientes")
        End Try
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub


    Private Sub TxApeNom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxApeNom.KeyPress
        ' Keys.Return is 13, the carriage-return code Enter produces, so pressing Enter runs the
        ' search.
        If Asc(e.KeyChar) = Keys.Return Then
            ListarClientes()
        End If
    End Sub

    Private Sub TxApeNom_TextChanged(sender As Object, e As EventArgs) Handles TxApeNom.TextChanged

    End Sub

    Private Sub TxNro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxNro.KeyPress
        Dim KeyAscii As Integer = 0
        KeyAscii = Asc(e.KeyChar)
        ControlarTextoNum(TxNro, KeyAscii, 0, False, False, False)
        e.KeyChar = Chr(KeyAscii)
        ' The Enter check uses the key code as it stands after ControlarTextoNum.
        If Asc(e.KeyChar) = Keys.Return Then
            ListarClientes()
        End If
    End Sub

    Private Sub TxNro_TextChanged(sender As Object, e As EventArgs) Handles TxNro.TextChanged

    End Sub
End Class
