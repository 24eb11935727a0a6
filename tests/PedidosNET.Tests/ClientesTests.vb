''' <summary>
''' Tests client search, client creation and editing, rejected saves, and level changes against a
''' freshly reloaded demo database. Each test calls Ingresar, which reloads the database and sets
''' the logged-in user, so no test depends on another test's writes. Forms are driven through their
''' controls and Friend methods without user input. Results are checked both in what the forms list
''' and in raw rows read back by Filas.
''' </summary>
Public Class ClientesTests

    ''' <summary>
    ''' Turns each row into its fields joined by commas, so query results can be compared as plain
    ''' strings.
    ''' </summary>
    Private Shared Function Filas(ByVal Sql As String) As String()
        Dim Rs = Cn.Execute(Sql)
        Dim L As New List(Of String)
        Do While Not Rs.EOF
            L.Add(String.Join(",", Enumerable.Range(0, Rs.Fields.Count).Select(Function(i) CStr(Rs.Fields(i).Value))))
            Rs.MoveNext()
        Loop
        Return L.ToArray()
    End Function

    ''' <summary>
    ''' Runs the client search of FrmLstClientes without showing the form and returns the filled
    ''' list.
    ''' </summary>
    Private Shared Function Buscar(ByVal ApeNom As String, ByVal Nro As String) As ListView
        Dim F As New FrmLstClientes
        F.TxApeNom.Text = ApeNom
        F.TxNro.Text = Nro
        F.ListarClientes()
        Return F.LW
    End Function

    Private Shared Function Textos(ByVal LW As ListView) As String()
        ' Each item becomes the texts of its subitems joined by "|", with the first column
        ' included.
        Return LW.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    <Fact>
    Public Sub BuscarClientesPorNombreYPorNumero()
        Ingresar(100)
        ' A surname search returns the whole row; the fourth field is empty for this client.
        Assert.Equal({"201|PEREZ DIANA|24/12/1985||MITRE 201|ROSARIO|PEREZ DIANA"}, Textos(Buscar("PEREZ", "")))
        Assert.Equal({"1003", "CASTRO HILDA"}, Textos(Buscar("", "1003"))(0).Split("|"c).Take(2))
        ' A document number typed in the number box finds the client as well: 30001002 gives 1002.
        Assert.Equal("1002", Buscar("", "30001002").Items(0).Text)
        ' For user 100, an empty search lists all 10 demo clients.
        Assert.Equal(10, Buscar("", "").Items.Count)
        ' A letter typed into the number box is discarded, a digit is kept.
        Dim F As New FrmLstClientes
        Dim Teclas = {New KeyPressEventArgs("a"c), New KeyPressEventArgs("7"c)}
        For Each Tecla In Teclas
            ' OnKeyPress is protected, so reflection is used to raise the event the way typing
            ' would.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(F.TxNro, {Tecla})
        Next
        ' A discarded key has its KeyChar set to ChrW(0).
        Assert.Equal({ChrW(0), "7"c}, Teclas.Select(Function(t) t.KeyChar))
        F.Dispose()
        ' A distribuidor's empty search lists only its own distribution.
        Ingresar(300)
        ' Distribuidor 300 sees only 1004 and itself.
        Assert.Equal({"1004", "300"}, Buscar("", "").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Empty(Buscar("", "1001").Items)
    End Sub

    <Fact>
    Public Sub NuevoClienteSeGrabaYSeEncuentra()
        Dim MsgRet As String = ""
        Ingresar(100)
        ' Cancelado is set to True first, so the later False shows that the save cleared it.
        Cancelado = True
        Dim F As New FrmCliente With {.IdCliente = 0}
        Assert.True(F.Iniciar(MsgRet), MsgRet)
        F.TxApe.Text = "ROMERO" : F.TxNom.Text = "LUCIA" : F.TxTipoDoc.Text = "DNI" : F.TxNroDoc.Text = "31555666"
        ' Long literals are used because the test later compares SelectedValue with 4L and 12L.
        F.CbNivel.SelectedValue = 4L : F.TxFecNac.Text = "14/02/1996" : F.TxSexo.Text = "F"
        F.TxDirecc.Text = "ALEM 55" : F.CbPrv.SelectedValue = 12L : F.TxLoc.Text = "FUNES" : F.TxTE.Text = "341-5550000"
        ' 201 is the presenter. The row check below shows the new client placed with 201 as
        ' leader, 201's document copied into TipoDocLid and NroDocLid, and NumPer 103.
        F.TxIni.Text = "201"
        Assert.True(F.GrabarCliente(MsgRet), MsgRet)
        Assert.False(Cancelado)

        Dim Fila = Textos(Buscar("ROMERO", ""))
        Assert.Single(Fila)
        Dim Nro As Long = Val(Fila(0))
        ' The date is compared through CStr, so the expected text follows the current culture,
        ' just as the list's does.
        Assert.Equal(Nro.ToString() & "|ROMERO LUCIA|" & CStr(#2/14/1996#) & "|341-5550000|ALEM 55|FUNES|PEREZ DIANA", Fila(0))
        ' The join with localidad confirms that the saved Prv_id and Loc_id pair exists there. The
        ' gerencia, distribution and leader numbers come out as 100, 200 and 201.
        Assert.Equal({Nro & ",12,3,100,200,201,DNI,25201201,103,4"}, Filas("Select c.Vnd_NroVen,c.Prv_id,c.Loc_id,NroVenGer,NroVenDis,NroVenLid,TipoDocLid,NroDocLid,NumPer,Nv_id From clientes c Join localidad l On l.Prv_id = c.Prv_id And l.Loc_id = c.Loc_id Where Vnd_NroVen = " & Nro))

        ' Opened again for editing it shows what was saved and saves a change.
        Dim F2 As New FrmCliente With {.IdCliente = Nro}
        Assert.True(F2.Iniciar(MsgRet), MsgRet)
        Assert.Equal({"ROMERO", "31555666", CStr(#2/14/1996#), "FUNES", "201", "PEREZ DIANA"}, {F2.TxApe.Text, F2.TxNroDoc.Text, F2.TxFecNac.Text, F2.TxLoc.Text, F2.TxIni.Text, F2.LblIni.Text})
        Assert.Equal(4L, F2.CbNivel.SelectedValue)
        Assert.Equal(12L, F2.CbPrv.SelectedValue)
        ' The presenter button is disabled when an existing client is being edited.
        Assert.False(F2.BtnIni.Enabled)
        F2.TxTE.Text = "341-5559999"
        Assert.True(F2.GrabarCliente(MsgRet), MsgRet)
        Assert.Equal({"341-5559999,201"}, Filas("Select Vnd_TE,NroVenLid From clientes Where Vnd_NroVen = " & Nro))
        F.Dispose() : F2.Dispose()
    End Sub

    <Fact>
    Public Sub GrabarRechazadoDejaElClienteSinCambios()
        Dim MsgRet As String = ""
        Ingresar(100)
        Cancelado = True
        Dim F As New FrmCliente With {.IdCliente = 1002}
        Assert.True(F.Iniciar(MsgRet), MsgRet)
        F.TxApe.Text = ""
        Assert.False(F.GrabarCliente(MsgRet))
        Assert.Equal("Ingrese el apellido del cliente", MsgRet)

        MsgRet = ""
        F.TxApe.Text = "BENITEZ"
        ' 30001001 belongs to another client, so the save is refused as a duplicate document.
        F.TxNroDoc.Text = "30001001"
        Assert.False(F.GrabarCliente(MsgRet))
        Assert.Equal("Ya existe un cliente con los valores de documento ingresado (ACOSTA FLORENCIA)", MsgRet)

        MsgRet = ""
        Dim Nuevo As New FrmCliente With {.IdCliente = 0}
        Assert.True(Nuevo.Iniciar(MsgRet), MsgRet)
        Nuevo.TxApe.Text = "ROMERO" : Nuevo.TxNom.Text = "LUCIA" : Nuevo.TxTipoDoc.Text = "DNI" : Nuevo.TxNroDoc.Text = "31555666"
        ' A new client with no presenter is refused.
        Assert.False(Nuevo.GrabarCliente(MsgRet))
        Assert.Equal("No se ha ingresado el cliente presentador de la incorporación", MsgRet)

        ' None of the three refusals changed anything: Cancelado is still True, 1002 keeps its
        ' surname and document, and there are still 10 clients.
        Assert.True(Cancelado)
        Assert.Equal({"BENITEZ,30001002"}, Filas("Select Vnd_Ape,NroDoc From clientes Where Vnd_NroVen = 1002"))
        Assert.Equal({"10"}, Filas("Select Count(*) From clientes"))
        F.Dispose() : Nuevo.Dispose()
    End Sub

    <Fact>
    Public Sub SubirBajarYMoverComoMovimientoDeClientes()
        Dim MsgRet As String = ""
        Ingresar(200)
        Dim F As New FrmMovCliente
        ' Showing the form and pumping messages lets its Load event fill the lists before they are
        ' read.
        F.Show()
        Application.DoEvents()
        Assert.Equal({"LOPEZ BEATRIZ"}, F.LWD.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal({"LOPEZ BEATRIZ|-", "PEREZ DIANA|1", "SOSA ELENA|-"}, Textos(F.LWL))
        F.UbicarCliente(1003)
        Assert.Equal(202L, F.LWL.SelectedItems(0).Tag)
        Assert.Equal(1003L, F.LWR.SelectedItems(0).Tag)

        ' Subir 1002 moving the resellers it presented (1005 here) under it.
        Cn.Execute("Update clientes Set Vnd_NroVen_Ini = 1002 Where Vnd_NroVen = 1005")
        Assert.True(New lgCliente().SubirRevendedor(1002, MsgRet, True, True), MsgRet)
        Assert.True(New lgCliente().BajarLider(202, MsgRet, True), MsgRet)

        ' FrmPasarA as Mover opens it for a distribuidor, leaving out the selected leader.
        Dim P As New FrmPasarA With {.Nv_id_Mostrar = 3, .NroVenDis = 200, .NroVenExcl = 201}
        P.Show()
        Assert.Equal({"1002|BENITEZ GABRIELA"}, Textos(P.LW))
        Cancelado = True
        ' NroVen_Sel is reset so that the value passed to MoverRevendedor is the one Aceptar sets.
        NroVen_Sel = 0
        Assert.True(P.Aceptar())
        Assert.False(Cancelado)
        ' Distribution 200 is moved to division 5 so that the check below can see the value 1003
        ' ends up with.
        Cn.Execute("Update clientes Set Div_id = 5 Where NroVenDis = 200")
        Assert.True(New lgCliente().MoverRevendedor(1003, NroVen_Sel, MsgRet, True, True), MsgRet)
        Assert.Equal({"5"}, Filas("Select Div_id From clientes Where Vnd_NroVen = 1003"))
        P.NroVenDis = 300
        ' With distribution 300, no leader is offered.
        Assert.True(P.Listar(MsgRet), MsgRet)
        Assert.Empty(P.LW.Items)

        ' After the moves, 1002 is a level 3 leader of itself, 1003 and 1005 are under 1002 with
        ' its document as the leader document, and 202 has dropped to level 4 under 200.
        Assert.Equal({"202,4,200,DNI,22200200", "1002,3,1002,DNI,30001002", "1003,4,1002,DNI,30001002", "1005,4,1002,DNI,30001002"},
                     Filas("Select Vnd_NroVen,Nv_id,NroVenLid,TipoDocLid,NroDocLid From clientes Where Vnd_NroVen In (202,1002,1003,1005) Order By 1"))
        ' movclientes gets one row per change, in order, with the old and new level and leader;
        ' the Tip_Mov codes are checked as stored.
        Assert.Equal({"1005,C,4,4,201,1002,103", "1002,S,4,3,201,1002,103", "1003,C,4,4,202,200,103", "202,B,3,4,202,200,103", "1003,C,4,4,200,1002,103"},
                     Filas("Select Vnd_NroVen,Tip_Mov,Nv_id,Nv_id_New,NroVenLid,NroVenLidNew,NumPer From movclientes Order By Mov_id"))
        ' Reloading the leaders shows BENITEZ GABRIELA, who became a leader through
        ' SubirRevendedor.
        F.CargarListaLideres()
        Assert.Equal({"BENITEZ GABRIELA", "LOPEZ BEATRIZ", "PEREZ DIANA"}, F.LWL.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        F.Dispose() : P.Dispose()
    End Sub

End Class
