''' <summary>
''' Form for listing, adding and deleting prize requests through lgSolicitudPremio. Loading fills
''' the prize combo and the list. BtnNuevo picks a client into NroCli, BtnGrabar saves a request for
''' that client with the chosen prize and quantity, and BtnEliminar deletes the selected row using
''' the Sol_id kept in its Tag. Each successful save or delete runs Listar again so the rows match
''' the database, and failures show their MsgRet text in a message box.
''' </summary>
Public Class FrmSolicitudes

    ''' <summary>
    ''' Client number set by MostrarCliente; it stays 0 until a client is picked, and
    ''' GrabarSolicitud sends it as it is.
    ''' </summary>
    Dim NroCli As Long = 0

    ''' <summary>
    ''' The current period's requests, narrowed to the user's distribution or group.
    ''' </summary>
    Friend Function Listar(ByRef MsgRet As String) As Boolean
        Dim Lista As New List(Of SolicitudPremio)
        Dim Item As ListViewItem = Nothing
        LW.Items.Clear()
        ' A distribuidor passes its own number as the distribution argument and a líder de grupo
        ' as the group argument; any other level passes 0 for both.
        If Not New lgSolicitudPremio().GetListaSolicitudes(Lista, MsgRet, If(CliActual.Nv_id = Niveles.NvDistribuidor, CliActual.Vnd_NroVen, 0), _
                                                           If(CliActual.Nv_id = Niveles.NvLiderasGrupo, CliActual.Vnd_NroVen, 0)) Then Return False
        For Each Sol As SolicitudPremio In Lista
            Item = LW.Items.Add(CStr(Sol.Vnd_NroVen))
            Item.SubItems.Add(Sol.Cliente)
            ' Requests with an empty prize code show their article id in this column instead.
            Item.SubItems.Add(If(Sol.Pre_Codigo = "", Sol.Art_id, Sol.Pre_Codigo))
            Item.SubItems.Add(Sol.Pre_Desc)
            Item.SubItems.Add(CStr(Sol.Cantidad))
            ' The Tag keeps Sol_id so that BtnEliminar can delete the selected row without
            ' searching for it.
            Item.Tag = Sol.Sol_id
        Next
        Return True
    End Function

    Friend Sub CargarPremios()
        Dim Rs As ADODB.Recordset = Cn.Execute("Select pre_codigo,pre_desc,pre_puntos From premio Order By pre_desc")
        CboPremio.Items.Clear()
        Do While Not Rs.EOF
            ' Each entry starts with the code and " - ". GrabarSolicitud gets the code back by
            ' splitting on that separator, so the two formats must stay in step.
            CboPremio.Items.Add(Rs(0).Value & " - " & Rs(1).Value & " (" & Rs(2).Value & " puntos)")
            Rs.MoveNext()
        Loop
        Rs.Close()
    End Sub

    Friend Sub MostrarCliente(ByVal Vnd_NroVen As Long)
        NroCli = Vnd_NroVen
        LblCliente.Text = Vnd_NroVen & " - " & GetNombreCliente(Vnd_NroVen) & " (" & GetPuntosCliente(Vnd_NroVen) & " puntos)"
    End Sub

    ''' <summary>
    ''' Saves the chosen client's request for the chosen prize; MsgRet holds lgSolicitudPremio's refusal.
    ''' </summary>
    Friend Function GrabarSolicitud(ByRef MsgRet As String) As Boolean
        Dim Sol As New SolicitudPremio
        Sol.Vnd_NroVen = NroCli
        ' With nothing selected, Pre_Codigo keeps its SolicitudPremio default. For example, "P01 -
        ' Reloj (500 puntos)" splits to "P01", because only the first piece is taken.
        If CboPremio.SelectedIndex >= 0 Then Sol.Pre_Codigo = Split(CboPremio.SelectedItem, " - ")(0)
        Sol.Cantidad = NudCantidad.Value
        If Not New lgSolicitudPremio().Grabar(Sol, MsgRet) Then Return False
        ' After a save the list is reloaded; a failure while reloading also returns False, with
        ' its own message.
        Return Listar(MsgRet)
    End Function

    Friend Function EliminarSolicitud(ByVal Sol_id As Long, ByRef MsgRet As String) As Boolean
        If Not New lgSolicitudPremio().Eliminar(Sol_id, MsgRet) Then Return False
        Return Listar(MsgRet)
    End Function

    Private Sub FrmSolicitudes_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Msg As String = ""
        CargarPremios()
        If Not Listar(Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Solicitudes de Premios")
    End Sub

    Private Sub BtnNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnNuevo.Click
        Dim Nro As String = "", Nombre As String = ""
        SeleccionarCliente(Nro, Nombre, True)
        ' Val of an empty or non-numeric Nro gives 0, which means no client was chosen, so the
        ' label and NroCli stay as they were.
        If Val(Nro) <> 0 Then MostrarCliente(Val(Nro))
    End Sub

    Private Sub BtnGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGrabar.Click
        Dim Msg As String = ""
        If Not GrabarSolicitud(Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Grabar Solicitud")
    End Sub

    Private Sub BtnEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEliminar.Click
        Dim Msg As String = ""
        If LW.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("¿Confirma eliminar la solicitud seleccionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Solicitud") = MsgBoxResult.No Then Exit Sub
        ' Only the first selected row is deleted, even when several are selected.
        If Not EliminarSolicitud(LW.SelectedItems(0).Tag, Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Eliminar Solicitud")
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
