Imports ADODB

Module ModGets
    Public NroVen_Sel As Long = 0

    ''' <summary>
    ''' Prepara un texto para incluirlo entre comillas en una sentencia SQL
    ''' </summary>
    ''' <param name="Valor">Texto a preparar</param>
    ''' <returns>Texto con las comillas escapadas</returns>
    ''' <remarks></remarks>
    Private Function TextoSql(ByVal Valor As String) As String
        If Valor = "" Then
            Return ""
        End If
        If ModoConexion <> 1 Then
            Valor = Replace(Valor, "\", "\\")
        End If
        Return Replace(Valor, "'", "''")
    End Function

    ''' <summary>
    ''' Retorna el valor minimo de unidades para Smj
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMinUnidadesSmj() As Integer
        Dim SSql As String = ""
        Dim Rs As New Recordset
        Dim Unidades As Integer = 0
        SSql = "Select par_unid_min_smj From parametros"
        Rs.CursorLocation = CursorLocationEnum.adUseClient
        Rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Unidades = Rs.Fields(0).Value
        Rs.Close()
        Return Unidades
    End Function

    ''' <summary>
    ''' da de alta una localidad
    ''' </summary>
    ''' <param name="Loc_Desc">Descripcion</param>
    ''' <param name="Prv_id">Provincia</param>
    ''' <param name="Loc_id">por referencia retorna el codigo de la localidad</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AltaLocalidad(ByVal Loc_Desc As String, ByVal Prv_id As Long, ByRef Loc_id As Long) As Boolean
        Dim SSql As String = ""
        Dim Rs As New Recordset
        Try
            SSql = "Select * From Localidad Where Loc_Desc = '" & TextoSql(Loc_Desc) & "'"
            SSql = SSql + " And Prv_id = " & Prv_id
            Rs.CursorLocation = CursorLocationEnum.adUseClient
            Rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If Rs.RecordCount > 0 Then
                Loc_id = Rs.Fields("Loc_id").Value
            Else
                Loc_id = ProximoId(Cn, "Loc_id", "Localidad", " Prv_id = " & Prv_id, -1)
                SSql = "Insert Into Localidad (Loc_id,Prv_id,Loc_Desc) "
                SSql = SSql & " Values("
                SSql = SSql & Loc_id
                SSql = SSql & "," & Prv_id
                SSql = SSql & ",'" & TextoSql(Loc_Desc) & "'"
                SSql = SSql & ")"
                Cn.Execute(SSql)
            End If
            Rs.Close()
            Return True
        Catch ex As Exception
            If Rs.State Then Rs.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Retorna el nombre de un Cliente
    ''' </summary>
    ''' <param name="Vnd_NroVen"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNombreCliente(ByVal Vnd_NroVen As Long) As String
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim NomCli As String = ""
        If ModoConexion = 1 Then
            SSql = "Select Vnd_Ape + ' '  + Vnd_Nom as Cliente From clientes Where Vnd_NroVen = " & Vnd_NroVen
        Else
            SSql = "Select concat(Vnd_Ape , ' '  , Vnd_Nom) as Cliente From clientes Where Vnd_NroVen = " & Vnd_NroVen
        End If

        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            NomCli = rs.Fields(0).Value
        End If
        rs.Close()
        Return NomCli
    End Function
    ''' <summary>
    ''' Retorna la descripcion de un Periodo
    ''' </summary>
    ''' <param name="NumPer">Numero de periodo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDescripPeriodo(ByVal NumPer As Integer) As String
        Dim SSql As String = ""
        Dim Desc As String = ""
        Dim rs As New Recordset
        SSql = "Select* From rangoperiodo Where numper = " & NumPer
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Desc = rs.Fields("periodo").Value
        End If
        rs.Close()
        Return Desc
    End Function
    ''' <summary>
    ''' Retorna la descripicion de un Articulo
    ''' </summary>
    ''' <param name="Art_id">Codigo de articulo</param>
    ''' <returns>Cadena con la descripcion</returns>
    ''' <remarks></remarks>
    Public Function GetDescArticulo(ByVal Art_id As String) As String
        Dim SSql As String = ""
        Dim Desc As String = ""
        Dim rs As New Recordset
        SSql = "Select Art_Desc From articulo Where Art_id = '" & TextoSql(Art_id) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Desc = rs.Fields(0).Value
        End If
        rs.Close()

        Return Desc
    End Function
    ''' <summary>
    ''' Retorna si salga en oferta
    ''' </summary>
    ''' <param name="Art_id">Codigo de articulo</param>
    ''' <returns>True-False</returns>
    ''' <remarks></remarks>
    Public Function EsArticuloOferta(ByVal Art_id As String) As Boolean
        Dim SSql As String = ""
        Dim Desc As Boolean = False
        Dim rs As New Recordset
        SSql = "Select art_esoferta From articulo Where Art_id = '" & TextoSql(Art_id) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Desc = rs.Fields(0).Value = 1
        End If
        rs.Close()
        Return Desc
    End Function
    ''' <summary>
    ''' Retorna el precio de un artículo
    ''' </summary>
    ''' <param name="Art_id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrecioArticulo(ByVal Art_id As String) As Double
        Dim SSql As String = ""
        Dim Precio As Double = 0
        Dim rs As New Recordset
        SSql = "Select Art_Precio From articulo Where Art_id = '" & TextoSql(Art_id) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Precio = rs.Fields(0).Value
        End If
        rs.Close()
        Return Precio
    End Function
    ''' <summary>
    ''' Retorna la descripcion de un nivel vendedor a partir de su clave
    ''' </summary>
    ''' <param name="Nv_id">Clave del nivel vendedor</param>
    ''' <returns>Retorna una cadena con la descripci¢n del nivel del vendedor</returns>
    ''' <remarks></remarks>
    Public Function GetDescripcionNivelVendedor(ByVal Nv_id As Long) As String
        Dim SSql As String = ""
        Dim Desc As String = ""
        Dim rs As New Recordset
        SSql = "Select Nv_Desc as Descripcion From nivel_vendedor WHERE Nv_id = " & Nv_id
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Desc = rs.Fields(0).Value
        End If
        rs.Close()
        Return Desc
    End Function
    ''' <summary>
    ''' Retorna el valor alfanumerico sha1(md5)
    ''' de una cadena
    ''' </summary>
    ''' <param name="Cadena">Cadena a transformar</param>
    ''' <returns>cadena alfanumerica</returns>
    ''' <remarks></remarks>
    Public Function GetValorMD5Cadena(ByVal Cadena As String) As String
        Dim SSql As String = ""
        Dim Valor As String = ""
        Dim rs As New Recordset
        SSql = "Select SHA1(MD5(?)) As Valor "
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(Comando(Cn, SSql, Cadena), , CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Valor = rs.Fields(0).Value
        End If
        rs.Close()
        Return Valor
    End Function
    ''' <summary>
    ''' Actualizar password del cliente
    ''' </summary>
    ''' <param name="Vnd_NroVen">Código del cliente</param>
    ''' <param name="NewPass">Nuevo password</param>
    ''' <param name="MsgRet">Devuelve mensaje de la operación</param>
    ''' <returns>True-False</returns>
    ''' <remarks></remarks>
    Public Function ActualizarCadenaPass(ByVal Vnd_NroVen As Long, ByVal NewPass As String, ByRef MsgRet As String) As Boolean
        Dim SSql As String = ""
        Try
            SSql = "update clientes Set pass_ingr = SHA1(MD5(?)) where vnd_nroven = ?"
            Comando(Cn, SSql, NewPass, Vnd_NroVen).Execute()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Actualizando contraseña)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Get valores de pedidos para un periodo completo
    ''' </summary>
    ''' <param name="NumPer">Número de periodo</param>
    ''' <param name="Pedidos">Cantidad de pedidos del periodo</param>
    ''' <param name="Unidades">Cantidad de unidades del periodo</param>
    ''' <param name="Distribuciones">Cantidad de distribuciones del periodo</param>
    ''' <param name="PVP">Suma de precios del periodo</param>
    ''' <remarks></remarks>
    Public Sub GetValoresResumenPeriodo(ByVal NumPer As Integer, ByRef Pedidos As Long, ByRef Unidades As Long, ByRef Distribuciones As Long, ByRef PVP As Double, _
                                        Optional ByVal nropaq As Long = 0)
        Dim SSql As String = ""
        Dim rs As New Recordset
        Try

            SSql = "SELECT COUNT(DISTINCT p.pd_id) AS Pedidos,COUNT(DISTINCT p.nrovendis) AS distrib  "
            SSql = SSql + " ,COALESCE(SUM(it.pd_cant),0) AS Unidades,COALESCE(SUM(it.pd_cant * it.art_precio),0) AS PVP"
            SSql = SSql & " FROM pedido p INNER JOIN item_pedido it ON p.pd_id = it.pd_id "
            SSql = SSql & " Where p.NumPer = " & NumPer
            Select Case CliActual.Nv_id
                Case Niveles.NvGerencia
                    SSql = SSql & " And p.NroVenGer = " & CliActual.Vnd_NroVen
                Case Niveles.NvDistribuidor
                    SSql = SSql & " And p.NroVenDis = " & CliActual.Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    SSql = SSql & " And p.NroVenLid = " & CliActual.Vnd_NroVen
            End Select
            SSql = SSql & " And p.nropaq = " & nropaq
            rs.CursorLocation = CursorLocationEnum.adUseClient
            rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                Pedidos = rs.Fields(0).Value
                Distribuciones = rs.Fields(1).Value
                Unidades = rs.Fields(2).Value
                PVP = rs.Fields(3).Value
            End If
            rs.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Resumen de periodo")
        End Try
    End Sub
    ''' <summary>
    ''' carga un combo con los articulos de oferta
    ''' </summary>
    ''' <param name="Cbo">Combo a cargar</param>
    ''' <remarks></remarks>
    Public Sub CargarOfertas(ByRef Cbo As System.Windows.Forms.ComboBox)
        Dim SSql As String = ""
        Dim RetMsg As String = ""
        Dim Gen As New lgGenerico
        '//notar la jugada para que se carguen igual desde Mysql o sql2000
        SSql = "Select 0 as Codigo,Concat(Art_Id,'-',Art_Desc) as Descripcion From articulo Where art_esoferta = 1 Order by 2"
        If Not Gen.CargarCombo(Cbo, "", True, RetMsg, SSql, True) Then
            MsgBox(RetMsg, MsgBoxStyle.Information, "Cargar Ofertas")
        End If
        Gen = Nothing
    End Sub

    ''' <summary>
    ''' Carga los paquetes del cliente
    ''' </summary>
    ''' <param name="LW"></param>
    ''' <remarks></remarks>
    Public Sub CargarPaquetesLW(ByRef LW As Windows.Forms.ListView)
        Dim SSql As String = ""
        Dim rs As New ADODB.Recordset
        Dim itmx As ListViewItem = Nothing
        Try
            LW.Items.Clear()
            SSql = "SELECT  p.nropaq,p.vnd_nroven,CONCAT(c.vnd_ape,' ',c.vnd_nom) AS cliente,pedidos,unidades,pvp "
            SSql = SSql & " FROM paquete_cliente p INNER JOIN clientes c "
            SSql = SSql & " ON p.vnd_nroven = c.vnd_nroven "
            Select Case CliActual.Nv_id
                Case Niveles.NvGerencia
                    SSql = SSql & " Where c.NroVenGer = " & CliActual.Vnd_NroVen
                Case Niveles.NvDistribuidor
                    SSql = SSql & " Where c.NroVenDis = " & CliActual.Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    SSql = SSql & " Where c.NroVenLid = " & CliActual.Vnd_NroVen
            End Select
            SSql = SSql & " and p.numper = " & NumPerActual
            rs.CursorLocation = CursorLocationEnum.adUseClient
            rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            Do While Not rs.EOF
                ' visualizar campos  
                itmx = LW.Items.Add(rs.Fields(0).Value)
                itmx.SubItems.Add(rs.Fields(2).Value)
                itmx.SubItems.Add(rs.Fields(3).Value)
                itmx.SubItems.Add(rs.Fields(4).Value)
                itmx.SubItems.Add(FormatoNumero(rs.Fields(5).Value))
                itmx.Tag = rs.Fields(1).Value
                rs.MoveNext()
            Loop
            rs.Close()
            If LW.Items.Count > 0 Then
                LW.Items(0).EnsureVisible()
                LW.Items(0).Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Verifica si existe un pedidocliente
    ''' </summary>
    ''' <param name="Vnd_NroVen">Nro de cliente</param>
    ''' <param name="NumPer">Numero de periodo</param>
    ''' <param name="nrogrp">Valor por referencia grupo de pedido</param>
    ''' <param name="Pd_id">Valor por referencia id de pedido</param>
    ''' <returns>Retorna True-False</returns>
    ''' <remarks></remarks>
    Public Function ExistePedidoCliente(ByVal Vnd_NroVen As Long, ByVal NumPer As Integer, Optional ByRef nrogrp As Long = 0, Optional ByRef Pd_id As Long = 0) As Boolean
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Existe As Boolean = False
        Try
            '//proceso pedido cliente //
            SSql = "SELECT DISTINCT g.nrogrp,g.Pd_id "
            SSql = SSql & " FROM grupopedido g INNER JOIN pedido p "
            SSql = SSql & " ON g.pd_id = p.pd_id "
            SSql = SSql & " WHERE   p.numper = " & NumPer
            SSql = SSql & " and p.vnd_nroven = " & Vnd_NroVen
            rs.CursorLocation = CursorLocationEnum.adUseClient
            rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                nrogrp = rs.Fields(0).Value
                Pd_id = rs.Fields(1).Value
                Existe = True
            End If
            rs.Close()
            Return Existe
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "(Verificar Pedido Cliente)")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Verifica si existen pedidos en la tabla temporal de celulares
    ''' </summary>
    ''' <param name="Vnd_NroVen">Numero de cliente</param>
    ''' <param name="NumPer">Numero de periodo</param>
    ''' <param name="Tp_id">Tipo de pedido</param>
    ''' <returns>Retorna True-False</returns>
    ''' <remarks></remarks>
    Public Function ExistePedidoCelular(ByVal Vnd_NroVen As Long, ByVal NumPer As Integer, Optional ByVal Tp_id As Integer = 0) As Boolean
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Existe As Boolean = False
        Try
            If ModoConexion = 1 Then
                Return False
            End If
            SSql = "Select * from ped_tmp p inner join articulo a "
            SSql = SSql & " on p.art_id = a.art_id "
            SSql = SSql & " where p.Vnd_NroVen = " & Vnd_NroVen & " And p.NumPer = " & NumPer
            If Tp_id > 0 Then
                SSql = SSql & " And a.tp_id = " & Tp_id
            End If
            rs.CursorLocation = CursorLocationEnum.adUseClient
            rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            Existe = rs.RecordCount > 0

            rs.Close()
            Return Existe
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "(Pedidos desde celulares)", MsgBoxStyle.Information, "Carga de pedidos")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Obtiene la estructura de un cliente por pasamanos
    ''' </summary>
    ''' <param name="NroCli">Numero de cliente</param>
    ''' <param name="NroVenGer">Numero Vendedor gerentre</param>
    ''' <param name="NroVenDis">Numero Vendedor Disribuidor</param>
    ''' <param name="NroVenLid">Numero Vendedor Lider</param>
    ''' <param name="Nv_id">Nivel de vendedor</param>
    ''' <remarks></remarks>
    Public Sub EstructuraCliente(ByVal NroCli As Long, ByRef NroVenGer As Long, ByRef NroVenDis As Long, ByRef NroVenLid As Long, ByRef Nv_id As Integer)
        Dim SSql As String = ""
        Dim rs As New Recordset
        SSql = "Select nrovenger,nrovendis,nrovenlid,nv_id from clientes where vnd_nroven = " & NroCli
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            NroVenGer = rs.Fields("NroVenGer").Value
            NroVenDis = rs.Fields("nrovendis").Value
            NroVenLid = rs.Fields("NroVenLid").Value
            Nv_id = rs.Fields("Nv_id").Value
        End If
        rs.Close()

    End Sub

    ''' <summary>
    ''' devuelve true si un cliente pertenece
    ''' a la misma estructura del cliente conectado
    ''' </summary>
    ''' <param name="NroCli">Numero de cliente a verificar</param>
    ''' <returns>True-False</returns>
    ''' <remarks></remarks>
    Public Function EsClienteMismaEstructura(ByVal NroCli As Long) As Boolean
        Dim NroVenGer As Long = 0
        Dim NroVenDis As Long = 0
        Dim NroVenLid As Long = 0
        Dim Nv_id As Integer = 0
        Try
            EstructuraCliente(NroCli, NroVenGer, NroVenDis, NroVenLid, Nv_id)
            Select Case CliActual.Nv_id
                Case Niveles.NvGerencia
                    If CliActual.NroVenGer <> NroVenGer Then
                        Return False
                    End If
                Case Niveles.NvDistribuidor
                    If CliActual.NroVenDis <> NroVenDis Then
                        Return False
                    End If
                Case Niveles.NvLiderasGrupo
                    If CliActual.NroVenLid <> NroVenLid Then
                        Return False
                    End If
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' permite seleccionar un cliente por pantalla
    ''' </summary>
    ''' <param name="Vnd_NroVen">Codigo del cliente</param>
    ''' <param name="Cliente">Nombre del cliente</param>
    ''' <remarks></remarks>
    Public Sub SeleccionarCliente(ByRef Vnd_NroVen As String, ByRef Cliente As String, Optional ByVal SoloConPuntaje As Boolean = False)
        Dim Filtro As String = ""
        Select Case CliActual.Nv_id
            Case Niveles.NvGerencia
                Filtro = " c.NroVenGer = " & CliActual.Vnd_NroVen
            Case Niveles.NvDistribuidor
                Filtro = " c.NroVenDis = " & CliActual.Vnd_NroVen
            Case Niveles.NvLiderasGrupo
                Filtro = " c.NroVenLid = " & CliActual.Vnd_NroVen
        End Select
        If Not SoloConPuntaje Then
            FrmLstGenerico.ListaAlias = "Codigo|NomCliente|NivelCli"
            If ModoConexion = 1 Then
                FrmLstGenerico.ListaCampos = "c.Vnd_NroVen|Vnd_Ape +' ' + Vnd_Nom|Nv_Desc"
            Else
                FrmLstGenerico.ListaCampos = "c.Vnd_NroVen|CONCAT(Vnd_Ape ,' ' , Vnd_Nom)|Nv_Desc"
            End If

            FrmLstGenerico.ListaAlineaciones = "I|I|I"
            FrmLstGenerico.ListaAnchos = "120|480|120"
            FrmLstGenerico.Tabla = "clientes c Inner Join nivel_vendedor n On c.Nv_id = n.Nv_id "
        Else
            FrmLstGenerico.ListaAlias = "Codigo|NomCliente|NivelCli|Puntos"
            If ModoConexion = 1 Then
                FrmLstGenerico.ListaCampos = "c.Vnd_NroVen|Vnd_Ape +' ' + Vnd_Nom|Nv_Desc|puntaje"
            Else
                FrmLstGenerico.ListaCampos = "c.Vnd_NroVen|CONCAT(Vnd_Ape ,' ' , Vnd_Nom)|Nv_Desc|puntaje"
            End If

            FrmLstGenerico.ListaAlineaciones = "I|I|I|C"
            FrmLstGenerico.ListaAnchos = "120|390|120|90"
            FrmLstGenerico.Tabla = "clientes c Inner Join nivel_vendedor n On c.Nv_id = n.Nv_id inner join puntoscliente pc on pc.vnd_Nroven = c.vnd_nroven"
        End If
        FrmLstGenerico.TipoDatoSeleccion = "T"
        FrmLstGenerico.TituloBusqueda = "T"
        FrmLstGenerico.ColBusqueda = 1
        FrmLstGenerico.ColSeleccion = 0
        FrmLstGenerico.ListarMientrasEscribe = False
        FrmLstGenerico.TituloBusqueda = "Ingrese las primeras letras del cliente y pulse ENTER"
        FrmLstGenerico.TituloForm = "Buscar Clientes"
        FrmLstGenerico.FiltroSeleccion = Filtro
        If CliActual.Nv_id = Niveles.NvLiderasGrupo Then
            FrmLstGenerico.IniciarConDatos = True
        End If
        FrmLstGenerico.Orden = " Order By 2 "
        FrmLstGenerico.ShowDialog()
        If FrmLstGenerico.ValorRetorno <> "" Then
            Vnd_NroVen = Val(FrmLstGenerico.ValorRetorno)
            Cliente = GetNombreCliente(Vnd_NroVen)
        End If
        FrmLstGenerico.Dispose()

    End Sub

    ''' <summary>
    ''' Retorna los puntos requeridos para un premio
    ''' </summary>
    ''' <param name="Pre_Codigo">Codigo del premio</param>
    ''' <returns>Retorna la cantidad de puntos requeridos</returns>
    ''' <remarks></remarks>
    Public Function GetPuntosReqPremio(ByVal Pre_Codigo As String) As Integer
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Puntos As Long = 0
        SSql = "Select Pre_Puntos From Premio "
        SSql = SSql & " Where Pre_Codigo = '" & TextoSql(Pre_Codigo) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Puntos = rs.Fields(0).Value
        End If
        rs.Close()
        Return Puntos
    End Function

    ''' <summary>
    ''' retorna puntos que tiene acumulados un cliente
    ''' </summary>
    ''' <param name="Vnd_NroVen">Codigo del cliente</param>
    ''' <returns>Cantidad de puntos</returns>
    ''' <remarks></remarks>
    Public Function GetPuntosCliente(ByVal Vnd_NroVen As Long) As Long
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Puntos As Long = 0
        SSql = "Select puntaje from puntoscliente where vnd_nroven = " & Vnd_NroVen
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Puntos = rs.Fields(0).Value
        End If
        rs.Close()
        Return Puntos
    End Function
    ''' <summary>
    ''' Reotorna los puntos acumulados en solicitudes de un cliente
    ''' </summary>
    ''' <param name="Vnd_NroVen">Codigo del cliente</param>
    ''' <returns>Cantidad de puntos</returns>
    ''' <remarks></remarks>
    Public Function GetPuntosSolicitudesCliente(ByVal Vnd_NroVen As Long, Optional ByVal Sol_id As Long = 0) As Long
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim puntostemp As Long = 0

        SSql = "Select Coalesce(SUM(pre_puntos * cantidad),0) As acumulado "
        SSql = SSql & " From solicitudpremio s INNER Join premio p "
        SSql = SSql & " On s.pre_codigo = p.pre_codigo "
        SSql = SSql & " WHERE Vnd_NroVen = " & Vnd_NroVen
        SSql = SSql & " And s.numper = " & NumPerActual
        SSql = SSql & " And s.Sol_id <> " & Sol_id
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            puntostemp = rs.Fields(0).Value
        End If
        rs.Close()

        Return puntostemp
    End Function
    ''' <summary>
    ''' Retorna la cantidad minima de puntos requeridos de los premios
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMinPuntosRequeridos() As Long
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim PuntoMin As Long = 0
        SSql = "Select min(pre_puntos) as valor from premio "
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            PuntoMin = rs.Fields(0).Value
        End If
        rs.Close()
        Return PuntoMin
    End Function
    ''' <summary>
    ''' graba registro en la tabla log
    ''' </summary>
    ''' <param name="Accion">Accion a registrar</param>
    ''' <param name="Detalle">detalle a registrar</param>
    ''' <remarks></remarks>
    Public Sub GrabarTablaLog(ByVal Accion As String, ByVal Detalle As String)
        Dim SSql As String = ""
        Dim Dt As New dtLog
        Dim reg As New clsLog
        reg.Accion = Accion
        reg.Detalle = Detalle
        reg.Vnd_NroVen = CliActual.Vnd_NroVen
        If Not Dt.Grabar(Cn, reg, "") Then
            Dt = Nothing
            Exit Sub
        End If
        Dt = Nothing
    End Sub
    ''' <summary>
    ''' obtien el nro de estructura de un cliente
    ''' </summary>
    ''' <param name="NroCli">clave del cliente</param>
    ''' <param name="Nv_id">Nivel del cliente</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNroEstructuraCliente(ByVal NroCli As Long, ByVal Nv_id As Integer) As Integer
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Nro As Long = 0
        Select Case Nv_id
            Case Niveles.NvGerencia
                SSql = "Select NroVenGer From clientes Where Vnd_NroVen = " & NroCli
            Case Niveles.NvDistribuidor
                SSql = "Select NroVenDis From clientes Where Vnd_NroVen = " & NroCli
            Case Niveles.NvLiderasGrupo
                SSql = "Select NroVenLid From clientes Where Vnd_NroVen = " & NroCli
        End Select
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Nro = rs.Fields(0).Value
        rs.Close()
        Return Nro
    End Function
    ''' <summary>
    ''' retorna el nro de nivel de un cliente
    ''' </summary>
    ''' <param name="NroCli">Nro de cliente</param>
    ''' <returns>Nro de nivel del cliente</returns>
    ''' <remarks></remarks>
    Public Function GetNivelCliente(ByVal NroCli As Long) As Integer
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Nv_id As Integer = 0
        SSql = "Select Nv_id From clientes Where Vnd_NroVen = " & NroCli
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Nv_id = rs.Fields("Nv_id").Value
        rs.Close()
        Return Nv_id
    End Function
    ''' <summary>
    ''' Obtiene el tipo de Pedido al que corresponde un artículo
    ''' </summary>
    ''' <param name="Art_id">Id de artículo</param>
    ''' <returns>Retorna el código del tipo de pedido</returns>
    ''' <remarks></remarks>
    Public Function GetTipoPedidoArticulo(ByVal Art_id As String, Optional ByRef Cat_id As Integer = 0) As Integer
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Tp_id As Integer = 0
        SSql = "Select tp_id,cat_id From articulo Where art_id = '" & TextoSql(Art_id) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Tp_id = rs.Fields(0).Value
            Cat_id = rs.Fields(1).Value
        End If
        rs.Close()
        Return Tp_id
    End Function

    ''' <summary>
    ''' Updates de password a partir de la clave de seguridad
    ''' </summary>
    ''' <param name="Pass">Password pasado por el usuario</param>
    ''' <param name="MsgRet">Mensaje de retorno por referencia</param>
    ''' <returns>Retorna TRUE si fue actualizado</returns>
    ''' <remarks></remarks>
    Public Function CambiarPassword(ByVal Pass As String, ByRef MsgRet As String) As Boolean
        Dim SSql As String = ""
        Dim NvoPass As String = ""

        Try
            NvoPass = GetValorMD5Cadena(Pass)
            SSql = "Update clientes Set pass_ingr = '" & NvoPass & "' Where vnd_nroven = " & CliActual.Vnd_NroVen
            Cn.Execute(SSql)
            CliActual.pass_ingr = NvoPass
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Cambiar Password)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Retorna la version de .net instalado
    ''' </summary>
    ''' <returns>Retorna la letra de la vesion</returns>
    ''' <remarks>https://docs.microsoft.com/es-es/dotnet/framework/migration-guide/how-to-determine-which-versions-are-installed</remarks>
    Public Function GetVersionFramework() As String
        Dim SVersion As String = ""
        Dim RegVersion As String = ""
        Dim Versions() As String = Nothing
        Dim k As Integer = 0
        ReDim Versions(13)
        Versions(0) = "v3"
        Versions(1) = "v3.5"
        Versions(2) = "v4"
        Versions(3) = "v4.5"
        Versions(4) = "v4.5.1"
        Versions(5) = "v4.5.2"
        Versions(6) = "v4.6"
        Versions(7) = "v4.6.1"
        Versions(8) = "v4.6.2"
        Versions(9) = "v4.7"
        Versions(10) = "v4.7.1"
        Versions(11) = "v4.7.2"
        Versions(12) = "v4.7.3"
        Versions(13) = "v4.8"
        Dim max As Integer
        max = UBound(Versions)

        For k = max To 0 Step -1
            'se busca en el regstro 
            RegVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\" & Versions(k) & "\Full", "Version", "")
            If RegVersion <> "" Then
                SVersion = RegVersion
                Exit For
            End If
        Next

        Return SVersion
    End Function


    ''' <summary>
    ''' Carga un combo con las provincias
    ''' </summary>
    ''' <param name="Combo">Nombre del combo</param>
    ''' <remarks></remarks>
    Public Sub CargarProvinciasManual(ByRef Combo As System.Windows.Forms.ComboBox)
        Dim o As Genericos = Nothing
        Dim Prov As New List(Of Genericos)
        Try
            Combo.Items.Clear()
            o = New Genericos
            o.Codigo = 0
            o.Descripcion = ""
            Prov.Add(o)
            'buenos aires
            o = New Genericos
            o.Codigo = 16
            o.Descripcion = "BUENOS AIRES"
            Prov.Add(o)
            'ciudad capital
            o = New Genericos
            o.Codigo = 17
            o.Descripcion = "CABA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 10
            o.Descripcion = "CATAMARCA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 4
            o.Descripcion = "CHACO"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 21
            o.Descripcion = "CHUBUT"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 13
            o.Descripcion = "CORDOBA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 2
            o.Descripcion = "CORRIENTES"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 5
            o.Descripcion = "ENTRE RIOS"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 3
            o.Descripcion = "FORMOSA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 6
            o.Descripcion = "JUJUY"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 24
            o.Descripcion = "LA PAMPA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 11
            o.Descripcion = "LA RIOJA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 18
            o.Descripcion = "MENDOZA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 1
            o.Descripcion = "MISIONES"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 20
            o.Descripcion = "NEUQUEN"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 19
            o.Descripcion = "RIO NEGRO"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 14
            o.Descripcion = "SAN JUAN"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 15
            o.Descripcion = "SAN LUIS"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 7
            o.Descripcion = "SALTA"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 22
            o.Descripcion = "SANTA CRUZ"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 12
            o.Descripcion = "SANTA FE"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 9
            o.Descripcion = "SANTIAGO DEL ESTERO"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 23
            o.Descripcion = "TIERRA DEL FUEGO"
            Prov.Add(o)
            o = New Genericos
            o.Codigo = 8
            o.Descripcion = "TUCUMAN"
            Prov.Add(o)
            Combo.DataSource = Prov
            Combo.DisplayMember = "Descripcion"
            Combo.ValueMember = "Codigo"
            Combo.Refresh()
            If Combo.Items.Count > 0 Then
                Combo.SelectedIndex = 0
            End If
            Combo.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' verifica si existe reloj relacionado
    ''' a partir de un articulo del carrito
    ''' </summary>
    ''' <param name="Art_idRlj"></param>
    ''' <param name="Art_id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EsRelojRelacionado(ByVal Art_idRlj As String, Optional ByRef Art_id As String = "") As Boolean
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Existe As Boolean = False
        SSql = "Select * from ArticReloj where Art_idRlj = '" & TextoSql(Art_idRlj) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Art_id = rs.Fields("Art_id").Value
            Existe = True
        Else
            Existe = False
        End If
        rs.Close()
        Return Existe
    End Function
    ''' <summary>
    ''' verifica si se puede relacionar el reloj
    ''' a un articulo ya cargado en el carrito
    ''' </summary>
    ''' <param name="Art_id"></param>
    ''' <param name="Art_idRlj"></param>
    ''' <param name="Precio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ArticuloRelacionadoReloj(ByVal Art_id As String, Optional ByRef Art_idRlj As String = "", Optional ByRef Precio As Double = 0) As Boolean
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Existe As Boolean = False
        SSql = "Select * from ArticReloj where art_id = '" & TextoSql(Art_id) & "'"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Existe = True
            Art_idRlj = rs.Fields("Art_idRlj").Value
            Precio = rs.Fields("Precio").Value
        Else
            Existe = False
            Art_idRlj = ""
            Precio = 0
        End If
        rs.Close()
        Return Existe
    End Function
    ''' <summary>
    ''' retorna el modo de relojes relacionados
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetModoRelojesRelacionados() As Boolean
        Dim Existe As Boolean = False
        Dim SSql As String = ""
        Dim rs As New Recordset
        SSql = "Select par_relacionar_relojes from parametros"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Existe = rs.Fields(0).Value = 1
        rs.Close()
        Return Existe
    End Function
    ''' <summary>
    ''' Devuelve si la carga de pedidos está habilitada o no
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCargaHabilitada() As Boolean
        Dim SSql As String = ""
        Dim rs As New Recordset
        Dim Habilitados As Boolean = False
        SSql = "Select par_bloquearcarga from parametros"
        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(SSql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        Habilitados = rs.Fields(0).Value <> 1
        rs.Close()
        Return Habilitados
    End Function
End Module
