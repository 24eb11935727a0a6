' Moves clients between three linked ListViews: distributors (LWD), leaders (LWL) and resellers
' (LWR). Loading fills LWD. Selecting a distributor reloads LWL, and selecting a leader reloads
' LWR, so each list's Tag values (vendor numbers) drive the next query. Subir, Bajar and Mover act
' on the checked resellers or the selected leader through lgCliente, stop at the first failure and
' then refresh the lists. UbicarCliente jumps to a client number typed in TxNro after checking it
' against the gerencia and distribution held in CliActual.
Imports ADODB

Public Class FrmMovCliente
    ''' <summary>
    ''' Only LWL and LWR are searched, and LWD's selection is left as it is, so a leader that is not
    ''' in the current LWL is not found. When the client is a reseller, the search ends with that
    ''' reseller selected and focused in LWR.
    ''' </summary>
    Public Sub UbicarCliente(ByVal NroCli As Long)
        Dim I As Integer = 0
        Dim Item As ListViewItem = Nothing
        Dim NroVenGer As Long = 0
        Dim NroVenDis As Long = 0
        Dim NroVenLid As Long = 0
        Dim Nombre As String = ""
        Dim Nivel As Integer = 0

        Try
            ' Zero is ignored without a message; Val returns zero for empty or non-numeric text.
            If NroCli = 0 Then Exit Sub
            'OBTENGO
            Nombre = GetNombreCliente(NroCli)
            ' An empty name is treated as "no client with this number".
            If Nombre = "" Then
                MsgBox("No hay clientes con el número " & NroCli, MsgBoxStyle.Information, "Ubicar Clientes")
                Exit Sub
            Else
                ' The four variables passed here are read afterwards as the client's gerencia,
                ' distribution, leader and level.
                EstructuraCliente(NroCli, NroVenGer, NroVenDis, NroVenLid, Nivel)
                'VALIDO
                'gerencia
                If NroVenGer <> CliActual.NroVenGer Then
                    MsgBox("El cliente " & Nombre & " es de otra gerencia", MsgBoxStyle.Information, "Ubicar Clientes")
                    Exit Sub
                End If
                'distribución
                If CliActual.Nv_id > Niveles.NvGerencia Then
                    If NroVenDis <> CliActual.NroVenDis Then
                        MsgBox("El cliente " & Nombre & " es de otra distribución", MsgBoxStyle.Information, "Ubicar Clientes")
                        Exit Sub
                    End If
                End If

                'LISTA DE LIDERES
                For I = 0 To LWL.Items.Count - 1
                    If Val(LWL.Items(I).Tag) = NroVenLid Then
                        LWL.Items(I).EnsureVisible()
                        LWL.Items(I).Selected = True
                        ' DoEvents lets the selection events run before the explicit reload. The
                        ' loop does not exit, so every leader item with a matching Tag is
                        ' processed.
                        Application.DoEvents()
                        'LISTA DE REVENDEDORES
                        CargarListaRevendedores()
                    End If
                Next
                'ENTONES ES REVENDEDOR
                If Nivel = 4 Then
                    'LISTA DE REVENDEDORES
                    For I = 0 To LWR.Items.Count - 1
                        If Val(LWR.Items(I).Tag) = NroCli Then
                            LWR.Items(I).EnsureVisible()
                            LWR.Items(I).Selected = True
                            LWR.Focus()
                            Exit Sub
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Ubicar Cliente")
        End Try
    End Sub
    ''' <summary>
    ''' Counts checked items, not selected ones. The Long count is narrowed to Integer on return.
    ''' </summary>
    Private Function SeleccionadosEnLista(ByVal LW As ListView) As Integer
        Dim I As Integer
        Dim Contar As Long = 0

        For I = 0 To LW.Items.Count - 1
            If LW.Items(I).Checked Then
                Contar = Contar + 1
            End If
        Next
        SeleccionadosEnLista = Contar
    End Function
    ''' <summary>
    ''' Guard used by Subir and Mover. It needs at least one checked reseller, and each checked one
    ''' must have level 4 as read through GetNivelCliente, not from the list. It stops with a
    ''' message at the first client that fails.
    ''' </summary>
    Public Function RevendedoresValidados() As Boolean
        Dim I As Integer = 0
        Dim Cont As Long = 0
        Dim NroVen As Long = 0
        Dim Nivel As Integer = 0

        Cont = SeleccionadosEnLista(Me.LWR)
        If Cont = 0 Then MsgBox("No ha seleccionado ningún revendedor de la lista", MsgBoxStyle.Information) : Return False

        For I = 0 To LWR.Items.Count - 1
            If LWR.Items(I).Checked = True Then
                NroVen = Val(LWR.Items(I).Tag)
                Nivel = GetNivelCliente(NroVen)
                If Nivel <> 4 Then
                    MsgBox("El cliente " & LWR.Items(I).Text & _
                            " no tiene nivel de revendedor. Verifique.", MsgBoxStyle.Information)
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Promotes every checked reseller to leader. The user confirms once, then chooses whether the
    ''' resellers they presented move with them.
    ''' </summary>
    Public Sub Subir()
        Dim NroVen As Long = 0
        Dim NomRs As String = ""
        Dim T As Integer = 0
        Dim I As Integer = 0
        Dim Msg As String = ""
        Dim Rs As New ADODB.Recordset
        Dim MoverPresentados As Boolean = False
        Dim MsgRet As String = ""
        Dim AgregoNvo As Boolean = False
        Dim CliLider As New lgCliente
        Dim ok As Boolean

        'valido que exista seleccionado
        If LWR.Items.Count = 0 Then Exit Sub
        If RevendedoresValidados() = False Then Exit Sub

        'CONSULTAR DE SUBIR ACTIVIDAD
        T = MsgBox("¿Confirma subir a nivel lider a los clientes seleccionados?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Subir a Líder")
        If T = MsgBoxResult.No Then Exit Sub
        
        Msg = "Si lo desea además de subir a los revendedores seleccionados, puede mover"
        Msg &= " a los revendedores presentados bajo el nuevo liderazgo."
        Msg &= vbCrLf
        Msg &= vbCrLf
        Msg &= "Pulse SI para mover a todos los presentados al nuevo liderazgo"
        Msg &= vbCrLf
        Msg &= "Pulse NO para solamente subirlos a lider"
        T = MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Subir Revendedores")
        ' The answer is passed as MoverPresentados to every SubirRevendedor call below.
        MoverPresentados = IIf(T = MsgBoxResult.Yes, True, False)

        ' A new lgCliente is used per reseller. On the first failure the loop ends and the
        ' returned message, if any, is shown. Resellers promoted earlier in the loop stay
        ' promoted, and the lists are not reloaded on that path.
        For I = 0 To LWR.Items.Count - 1
            If LWR.Items(I).Checked = True Then
                NroVen = Val(LWR.Items(I).Tag)
                CliLider = New lgCliente
                ok = CliLider.SubirRevendedor(NroVen, MsgRet, MoverPresentados, True)
                If ok = False Then
                    CliLider = Nothing
                    If MsgRet <> "" Then MsgBox(MsgRet, MsgBoxStyle.Information, "Subir a Lider")
                    Exit Sub
                End If
                CliLider = Nothing
            End If
        Next
        'ACTUALIZO LAS LISTAS 
        CargarListaLideres()
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Demotes the selected leader to reseller after confirming that its level is NvLiderasGrupo.
    ''' </summary>
    Public Sub Bajar()
        Dim NroVen As Long = 0
        Dim MsgRet As String = ""
        Dim T As Integer = 0
        Dim I As Integer = 0
        Dim Msg As String = ""
        Dim SoloSinEmpaquetar As Boolean = True
        Dim CliLider As New lgCliente
        Dim Nivel As Integer = 0
        Dim ItemB As ListViewItem = Nothing
        Dim ok As Boolean

        Try
            'valido que exista seleccionado
            If LWL.Items.Count = 0 Then Exit Sub

            ' Uses the first selected leader. If none is selected, SelectedItems(0) raises and the
            ' Catch shows the message.
            NroVen = Val(LWL.SelectedItems(0).Tag)
            Nivel = GetNivelCliente(NroVen)
            ItemB = LWL.SelectedItems(0)
            If Nivel <> Niveles.NvLiderasGrupo Then
                MsgBox("El cliente " & LWL.SelectedItems(0).Text & " no tiene nivel de Lider.", MsgBoxStyle.Information)
                Exit Sub
            End If

            T = MsgBox("¿Confirma bajar a nivel revendedor el lider " & LWL.SelectedItems(0).Text & "?", _
                        MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Bajar Lider")
            If T = MsgBoxResult.No Then Exit Sub
            SoloSinEmpaquetar = True
            ' SoloSinEmpaquetar is always True here.
            ok = CliLider.BajarLider(NroVen, MsgRet, SoloSinEmpaquetar)
            If ok = False Then
                CliLider = Nothing
                If MsgRet <> "" Then MsgBox(MsgRet, MsgBoxStyle.Information)
                Exit Sub
            End If
            CliLider = Nothing
            ' Only the local item is removed instead of reloading from the data source. Selecting
            ' item 0 fires LWL_SelectedIndexChanged, which reloads LWR. When LWL becomes empty no
            ' event fires, so LWR is cleared by hand.
            LWL.Items.Remove(ItemB)
            Application.DoEvents()
            If LWL.Items.Count > 0 Then
                LWL.Items(0).Selected = True
            Else
                LWR.Items.Clear()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Bajar Lider")
        End Try
    End Sub
    ''' <summary>
    ''' Reassigns every checked reseller to a leader chosen in FrmPasarA. The move targets the
    ''' selected leader's resellers, and the target is the value FrmPasarA leaves in NroVen_Sel.
    ''' </summary>
    Public Sub Mover()
        Dim NroVenGer As Long = 0
        Dim NroVenLid As Long = 0
        Dim NroVen As Long = 0
        Dim NroVenDes As Long = 0
        Dim MsgRet As String = ""
        Dim T As Integer = 0
        Dim I As Integer = 0
        Dim Msg As String = ""
        Dim Rs As New ADODB.Recordset
        Dim SoloSinEmpaquetar As Boolean = True
        Dim Opc As Integer = 0
        Dim CliLider As New lgCliente
        Dim ok As Boolean

        'valido que exista seleccionado
        If LWR.Items.Count = 0 Then Exit Sub
        If RevendedoresValidados() = False Then Exit Sub

        If LWL.Items.Count <= 0 Then
            MsgBox("No hay líderes hacia donde mover los clientes seleccionados", MsgBoxStyle.Information, "Mover clientes")
            Exit Sub
        End If
        'CONSULTAR DE SUBIR ACTIVIDAD
        T = MsgBox("¿Confirma cambiar de lider a los clientes seleccionados?", _
                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Cambiar de Líder")
        If T = MsgBoxResult.No Then Exit Sub
        NroVenGer = CliActual.NroVenGer
        ' The current leader is read before the dialog so it can be excluded from the choices.
        NroVenLid = Val(LWL.SelectedItems(0).Tag)

        ' Cancelado and NroVen_Sel are shared with FrmPasarA. They are preset so that closing the
        ' dialog without a choice leaves Cancelado True and nothing is moved.
        Cancelado = True
        NroVen_Sel = 0
        FrmPasarA.Nv_id_Mostrar = Niveles.NvLiderasGrupo
        ' When the current user is the gerencia itself, the dialog is scoped by gerencia;
        ' otherwise it is scoped by the user's own vendor number as the distribution.
        If CliActual.Vnd_NroVen = NroVenGer Then
            FrmPasarA.NroVenGer = NroVenGer
        Else
            FrmPasarA.NroVenDis = CliActual.Vnd_NroVen
        End If
        FrmPasarA.NroVenExcl = NroVenLid
        FrmPasarA.ShowDialog()
        If Cancelado = True Then
            Exit Sub
        End If
        'UBICO PARA MOVER EN FORM PASARA
        '1ero AGREGO A LAS INVOLUCRADAS
        NroVenDes = NroVen_Sel

        'PLANTEO LOS MOVIMIENTOS DE REVENDEDORES Y CLIENTE
        SoloSinEmpaquetar = True
        For I = 0 To LWR.Items.Count - 1
            If LWR.Items(I).Checked = True Then
                NroVen = Val(LWR.Items(I).Tag)
                CliLider = New lgCliente
                ' The arguments are the reseller, the destination leader, the message out, True
                ' and SoloSinEmpaquetar. As in Subir, moves done before a failure stay done.
                ok = CliLider.MoverRevendedor(NroVen, NroVenDes, MsgRet, True, SoloSinEmpaquetar)
                If ok = False Then
                    CliLider = Nothing
                    If MsgRet <> "" Then MsgBox(MsgRet, MsgBoxStyle.Information, "Cambiar de Lider")
                    Exit Sub
                End If
                CliLider = Nothing
            End If
        Next
        'ACTUALIZO LAS LISTAS 
        Opc = LWL.SelectedItems(0).Index
        ' The reload clears LWR and selects the first leader again, not the one selected before
        ' the move.
        CargarListaLideres()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Fills LWD from GetListaDistribuidores, with the client text as caption and Vnd_NroVen as
    ''' Tag. On a failed query the message is shown and the list is left untouched.
    ''' </summary>
    Public Sub CargarListaDistrib()
        Dim CliLider As New lgCliente
        Dim LstClientes As New List(Of ClienteLst)
        Dim MsgRet As String = ""
        Dim I As Integer = 0
        Dim Ele As ListViewItem = Nothing
        Try
            If CliLider.GetListaDistribuidores(LstClientes, MsgRet) = False Then
                MsgBox(MsgRet, MsgBoxStyle.Information, "Movimiento de clientes")
                Exit Sub
            End If
            LWD.Items.Clear()
            For I = 0 To LstClientes.Count - 1
                Ele = LWD.Items.Add(LstClientes.Item(I).Cliente)
                Ele.Tag = LstClientes.Item(I).Vnd_NroVen
            Next
            If LWD.Items.Count > 0 Then
                LWD.Items(0).EnsureVisible()
                ' Selecting the first distributor fires LWD_SelectedIndexChanged, which cascades
                ' into leaders and then resellers.
                LWD.Items(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Movimiento de clientes")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds LWL for the distributor selected in LWD and sets LblDis.
    ''' </summary>
    Public Sub CargarListaLideres()
        Dim CliLider As New lgCliente
        Dim LstClientes As New List(Of ClienteLst)
        Dim MsgRet As String = ""
        Dim I As Integer = 0
        Dim Ele As ListViewItem = Nothing
        Dim NroVenDis As Long = 0
        Try
            ' LWR is cleared first so it never keeps resellers of a leader from another
            ' distribution.
            LWR.Items.Clear()

            If LWD.Items.Count = 0 Then
                ' ListView.Clear removes columns as well as items.
                LWL.Clear()
                Exit Sub
            End If

            ' While the selection changes, SelectedIndexChanged can fire with nothing selected.
            ' Exiting then leaves LWL as it was until the new selection arrives.
            If LWD.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' Splits the width 70/20 between name and count. For a width of 500, that gives 350
            ' and 100.
            LWL.Columns(0).Width = LWL.Width * 0.7
            LWL.Columns(1).Width = LWL.Width * 0.2

            LblDis.Text = ""
            NroVenDis = Val(LWD.SelectedItems(0).Tag)
            If CliLider.GetListaLideres(LstClientes, NroVenDis, MsgRet) = False Then
                MsgBox(MsgRet, MsgBoxStyle.Information, "Movimiento de clientes")
                Exit Sub
            End If
            LWL.Items.Clear()

            LblDis.Text = "DISTRIB : " & LWD.SelectedItems(0).Text

            For I = 0 To LstClientes.Count - 1
                Ele = LWL.Items.Add(LstClientes.Item(I).Cliente)
                ' A zero or negative Cantidad is shown as "-".
                If LstClientes.Item(I).Cantidad > 0 Then
                    Ele.SubItems.Add(LstClientes.Item(I).Cantidad)
                Else
                    Ele.SubItems.Add("-")
                End If

                Ele.Tag = LstClientes.Item(I).Vnd_NroVen
            Next
            LWL.Refresh()
            If LWL.Items.Count > 0 Then
                LWL.Items(0).EnsureVisible()
                ' Selecting the first leader fires LWL_SelectedIndexChanged and loads its
                ' resellers.
                LWL.Items(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Movimiento de clientes")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds LWR for the leader selected in LWL and sets LblLid, using the same caption,
    ''' Cantidad and Tag layout as the leader list.
    ''' </summary>
    Public Sub CargarListaRevendedores()
        Dim CliLider As New lgCliente
        Dim LstClientes As New List(Of ClienteLst)
        Dim MsgRet As String = ""
        Dim I As Integer = 0
        Dim Ele As ListViewItem = Nothing
        Dim NroVenLid As Long = 0

        Try
            If LWL.Items.Count = 0 Then
                LWR.Items.Clear()
                Exit Sub
            End If
            ' With no leader selected, LWR is emptied so it never shows resellers of a leader that
            ' is no longer selected.
            If LWL.SelectedItems.Count = 0 Then
                LWR.Items.Clear()
                Exit Sub
            End If
            LblLid.Text = ""
            
            NroVenLid = Val(LWL.SelectedItems(0).Tag)
            If CliLider.GetListaRevendedores(LstClientes, NroVenLid, MsgRet) = False Then
                MsgBox(MsgRet, MsgBoxStyle.Information, "Movimiento de clientes")
                Exit Sub
            End If
            ' LWR is cleared only after a successful query, so on failure it keeps its previous
            ' rows.
            LWR.Items.Clear()
            LblLid.Text = "LIDER : " & LWL.SelectedItems(0).Text
            For I = 0 To LstClientes.Count - 1
                Ele = LWR.Items.Add(LstClientes.Item(I).Cliente)
                If LstClientes.Item(I).Cantidad > 0 Then
                    Ele.SubItems.Add(LstClientes.Item(I).Cantidad)
                Else
                    Ele.SubItems.Add("-")
                End If
                Ele.Tag = LstClientes.Item(I).Vnd_NroVen
            Next
            If LWR.Items.Count > 0 Then
                LWR.Items(0).EnsureVisible()
                LWR.Items(0).Selected = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Movimiento de clientes")
        End Try
    End Sub

    Private Sub FrmMovCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The whole cascade of lists starts here: distributors, then the first distributor's
        ' leaders, then the first leader's resellers.
        CargarListaDistrib()
    End Sub

    Private Sub LWD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWD.SelectedIndexChanged
        CargarListaLideres()
    End Sub

    Private Sub BtnBajarLider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBajarLider.Click

        Bajar()

    End Sub
  

    Private Sub BtnSubir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSubir.Click
        Subir()
    End Sub

    Private Sub BtnMover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMover.Click
        Mover()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each keystroke passes through ControlarTextoNum, and KeyAscii is written back to e.KeyChar
    ''' so any change it made takes effect. Enter (13) runs UbicarCliente with the typed number.
    ''' </summary>
    Private Sub TxNro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxNro.KeyPress
        Dim KeyAscii As Integer = 0
        Dim NroCli As Long = 0

        KeyAscii = Asc(e.KeyChar)
        ControlarTextoNum(TxNro, KeyAscii, 0, False, False, False)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 13 Then
            NroCli = Val(TxNro.Text)
            UbicarCliente(NroCli)
        End If
    End Sub

    Private Sub TxNro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxNro.TextChanged
    End Sub

    Private Sub LWL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LWL.SelectedIndexChanged
        ' Any change of leader selection, whether from a click or from code, reloads the reseller
        ' list.
        CargarListaRevendedores()
    End Sub
End Class
