''' <summary>
''' Shows the clients in an incorporations promotion, lets the user assign a prize article to each
''' eligible client, and saves the requests. On the first Shown event, ListarClientesPromo fills
''' Lista from the business layer and adds one row to LW per element, in list order. The later
''' handlers rely on a row's Index addressing the same element of Lista. Pressing Enter on a row
''' runs BuscarArticulo, which writes the chosen article into both Lista and column 4, and F6 clears
''' it again. Grabar, triggered by the Insert key or BtnGrabar, passes the whole Lista to the
''' business layer.
''' </summary>
Public Class FrmPremioIncorpora

    ''' <summary>
    ''' Set in Load and cleared on the first Shown, so the list is loaded only once.
    ''' </summary>
    Dim Primero As Boolean
    ''' <summary>
    ''' The data behind LW, and what Grabar sends to be saved.
    ''' </summary>
    Dim Lista As List(Of SolicitudPremio)

    Public Sub Grabar()
        Dim BLL As New lgSolicitudPremio()
        Dim Msg As String = ""

        Try
            ' An empty list saves nothing and shows no message.
            If Lista.Count = 0 Then Exit Sub
            ' On failure Msg carries the reason shown to the user; success shows nothing.
            If BLL.GrabarSolicitudesPremiosIncorporaciones(Lista, Msg) = False Then
                MsgBox(Msg, MsgBoxStyle.Information, "Grabar Solicitudes")
                BLL = Nothing
                Exit Sub
            End If
            BLL = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Grabar Solicitudes")
        End Try
    End Sub
    Private Sub BuscarArticulo()
        Dim Item As ListViewItem = Nothing
        Dim BLL As lgArticulo = Nothing
        Dim Art As Articulo = Nothing
        Dim Msg As String = ""
        Dim Crit As String = ""
        Dim Ch As Integer = 0

        Try
            If LW.Items.Count = 0 Then Exit Sub
            If LW.SelectedItems.Count = 0 Then Exit Sub
            Item = LW.SelectedItems(0)
            ' Val reads the blank " " cells as 0. For example, 1 previous plus 2 current gives 3
            ' and passes, while 2 plus a blank gives 2 and is rejected.
            Ch = CInt(Val(Item.SubItems(2).Text) + Val(Item.SubItems(3).Text))
            If Ch < 3 Then
                MsgBox("No se pueden solicitar códigos de premio con menos de 3 incorporaciones acumuladas", MsgBoxStyle.Information, "Solicitar Premio")
                Exit Sub
            End If
            ' Filter text passed as is to the article selection.
            Crit = " tp_id = 4 and art_precio <= 1500 "
            ' creo la instancia del objeto 
            BLL = New lgArticulo
            ' Cargo el objeto
            If BLL.SeleccionarArticulo(Art, Msg, Crit) = False Then
                ' A failed selection with an empty Msg returns silently.
                If Msg <> "" Then MsgBox(Msg, MsgBoxStyle.Information, "Buscar artículo")
                BLL = Nothing
                Exit Sub
            End If
            BLL = Nothing

            ' Both Lista and column 4 are updated so that what Grabar saves matches what is shown.
            Lista(Item.Index).Art_Desc = Art.Art_Desc
            Lista(Item.Index).Art_id = Art.Art_id

            Item.SubItems(4).Text = Art.Art_id

        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + "(Buscar artículo)")
        End Try
    End Sub
    Private Sub ListarClientesPromo()
        Dim BLL As New lgSolicitudPremio()
        Dim Item As ListViewItem = Nothing
        Dim n As Integer = 0
        Dim Msg As String = ""

        Try
            ' Cleared first so reloading never duplicates rows.
            LW.Items.Clear()
            If BLL.GetListaPromoIncorporaciones(Lista, Msg) = False Then
                MsgBox(Msg, MsgBoxStyle.Information, "Listar Clientes de la Promo")
                Exit Sub
            Else
                For n = 0 To Lista.Count - 1
                    Item = LW.Items.Add(CStr(Lista(n).Vnd_NroVen))                  ' Nro. Cliente
                    Item.SubItems.Add(Lista(n).Cliente)                             ' Nombre del Cliente
                    ' A zero count is shown as a blank but still adds a cell, so the article
                    ' always lands in SubItems(4).
                    If Lista(n).CantIncAnt > 0 Then                                 ' mes anterior
                        Item.SubItems.Add(CStr(Lista(n).CantIncAnt))
                    Else
                        Item.SubItems.Add(" ")
                    End If
                    If Lista(n).CantIncAct > 0 Then                                 ' mes en curso
                        Item.SubItems.Add(CStr(Lista(n).CantIncAct))
                    Else
                        Item.SubItems.Add(" ")
                    End If
                    Item.SubItems.Add(Lista(n).Art_id)                              ' articulo
                Next
                ' Lets the rows paint before the first one is selected.
                Application.DoEvents()
                If LW.Items.Count > 0 Then
                    LW.Items(0).EnsureVisible()
                    ' Selects the first row so that Enter and F6 act on it without a click.
                    LW.Items(0).Selected = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Listar Clientes de la Promo")
        End Try
    End Sub


    Private Sub FrmPremioIncorpora_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        LW.Items.Clear()
    End Sub

    Private Sub FrmPremioIncorpora_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        LW.Items.Clear()
    End Sub

    Private Sub FrmPremioIncorpora_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Insert Then                                 '-- opcion grabar
            Grabar()
        End If
    End Sub


    Private Sub FrmPremioIncorpora_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only arms the flag; the load itself waits for Shown so the form is visible first.
        Primero = True
    End Sub

    Private Sub FrmPremioIncorpora_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Primero = True Then
            Primero = False
            ' Lets the form finish painting before the list is loaded.
            Application.DoEvents()
            ListarClientesPromo()
        End If
    End Sub
    Private Sub LW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LW.KeyDown
        Dim Opc As Microsoft.VisualBasic.MsgBoxResult = Nothing
        If e.KeyCode = Keys.F6 Then                                     '-- Quitar un código
            If LW.Items.Count = 0 Then Exit Sub
            If LW.SelectedItems.Count = 0 Then Exit Sub
            ' Asks for confirmation only when the row has an article assigned; a blank or " " cell
            ' is ignored.
            If Trim(LW.SelectedItems(0).SubItems(4).Text) <> "" Then
                Opc = MsgBox("¿Confirma eliminar la solicitud actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Anular solicituid")
                If Opc = MsgBoxResult.No Then Exit Sub
                ' Resets the cell to the same " " placeholder used when listing, and clears Art_id
                ' in Lista so the next Grabar sends the row without an article.
                LW.SelectedItems(0).SubItems(4).Text = " "
                Lista(LW.SelectedItems(0).Index).Art_id = ""
            End If
        End If

    End Sub

    Private Sub LW_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LW.KeyPress
        ' Character code 13 is the Enter key.
        If Asc(e.KeyChar) = 13 Then
            BuscarArticulo()
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub BtnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGrabar.Click
        Grabar()
    End Sub
End Class
