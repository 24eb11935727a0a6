''' <summary>
''' Prints the structure scheme. Load puts a "(Todas)" entry first and, only for a gerente, adds the
''' distributors; the combo is enabled only for that level, so any other user prints with NroVenDis
''' 0. Imprimir passes the chosen distributor and the black-and-white check to lgCliente.
''' </summary>
Public Class FrmImpEsqEstructura

    ''' <summary>
    ''' Previews the scheme, for a gerente narrowed to the chosen distribution (the first entry is all of them).
    ''' </summary>
    Friend Function Imprimir(ByRef MsgRet As String) As Boolean
        Dim NroVenDis As Long = 0
        ' Index 0 is the "(Todas)" entry, so only a later index is read as a distributor;
        ' otherwise 0 is passed and nothing is narrowed.
        If CboDistrib.SelectedIndex > 0 Then NroVenDis = CType(CboDistrib.SelectedItem, ClienteLst).Vnd_NroVen
        Return New lgCliente().ImprimirEsquemaestructura(MsgRet, NroVenDis, ChkByN.Checked)
    End Function

    Private Sub FrmImpEsqEstructura_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Lista As New List(Of ClienteLst)
        Dim Msg As String = ""
        CboDistrib.Items.Clear()
        Dim Todas As New ClienteLst
        Todas.Cliente = "(Todas)"
        CboDistrib.Items.Add(Todas)
        If CliActual.Nv_id = Niveles.NvGerencia Then
            ' A failed load is only reported: whatever is in Lista is still added, and "(Todas)"
            ' stays available for printing.
            If Not New lgCliente().GetListaDistribuidores(Lista, Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Esquema de estructura")
            CboDistrib.Items.AddRange(Lista.ToArray)
        End If
        CboDistrib.SelectedIndex = 0
        CboDistrib.Enabled = CliActual.Nv_id = Niveles.NvGerencia
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnImprimir.Click
        Dim Msg As String = ""
        If Not Imprimir(Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Esquema de estructura")
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
