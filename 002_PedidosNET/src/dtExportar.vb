' Builds per-period data packages for a vendor hierarchy and uploads files by FTP.
' GenerarArchivoDatosPeriodo names a text file from vendor, period and package number. It then
' calls GrabarSqlEnArchivo once per section (MOVCLIENTES, CLIENTES, PEDIDOS, SOLICITUDES,
' OFERTAS), so each query's rows land under a bracketed header as pipe-separated lines.
' GenerarArchivoPedidos, through GrabarRegistroPaquete, records a package row in paquete_cliente
' and stamps its number on orders with nropaq = 0; that number decides which orders a later file
' includes. Most queries restrict rows by level: managers by nrovenger (nrovendis with
' SoloDistribucionPropia), distributors by nrovendis, group leaders by nrovenlid. Errors return
' False with a message in MsgRet instead of being thrown.
Imports System.IO
Imports System.Text
Imports ADODB
Public Class dtExportar

    ''' <summary>
    ''' Builds the package file name; vendor 1234, period 37 and package 3 give
    ''' "PCLI_00001234_00037_PAQ_3.txt". When nropaq is 0, the number comes from ProximoId over
    ''' paquete_cliente rows of that period and vendor, the same call GrabarRegistroPaquete makes
    ''' for a new package.
    ''' </summary>
    Private Function GetNombrePaquete(ByVal Mcn As Connection, ByVal NumPer As Integer, _
                                      ByVal Vnd_NroVen As Long, ByVal Nv_id As Integer, _
                                      Optional ByVal nropaq As Long = 0) As String

        Dim rs As New ADODB.Recordset

        Dim sql As String = ""
        Dim NombArchivo As String = ""

        Dim whr As String = ""

        Dim sVend As String = ""
        Dim sPer As String = ""

        whr = " NumPer = " & NumPer & " And vnd_nroven = " & Vnd_NroVen
        If nropaq = 0 Then
            nropaq = ProximoId(Mcn, "nropaq", "paquete_cliente", whr, -1)
        End If
        sVend = Vnd_NroVen
        ' Left-pads with zeros so the vendor part is 8 characters and the period part 5, giving
        ' each name part a fixed width.
        sVend = ReplicateString("0", 8 - Len(sVend)) & sVend
        sPer = CStr(NumPer)
        sPer = ReplicateString("0", 5 - Len(sPer)) & sPer
        NombArchivo = "PCLI_" & sVend & "_" & sPer & "_PAQ_" & nropaq & ".txt"
        Return NombArchivo
    End Function

    ''' <summary>
    ''' Runs Sql and writes each row as one text line, fields joined by Separador, optionally
    ''' preceded by a Cabecera line and a line of name:type pairs. CrearArchivo True replaces an
    ''' existing file; False appends, or creates the file if it is absent. With no rows it returns
    ''' True without touching the file, so an empty section leaves no header either. On any
    ''' exception MsgRet gets the message plus a context suffix and False is returned.
    ''' </summary>
    Private Function GrabarSqlEnArchivo(ByVal Mcn As Connection, ByVal Archivo As String, ByVal Sql As String, _
                                        Optional ByVal IndRestar As Integer = 1, Optional ByVal CrearArchivo As Boolean = True, _
                                        Optional ByRef MsgRet As String = "", Optional ByVal Separador As String = "", _
                                        Optional ByVal Cabecera As String = "", Optional ByVal GrabarCabeceraCampos As Boolean = False) As Boolean
        Dim rs As New ADODB.Recordset
        Dim LineaTexto As String = ""
        Dim s As IO.Stream = Nothing
        Dim sw As StreamWriter = Nothing
        Dim n As Integer = 0
        Dim cantreg As Long = 0
        Dim i As Integer = 0
        Dim cant As Long = 0
        Dim YaExisteElArchivo As Boolean = False
        Dim YaCreeElArchivo As Boolean = False
        Try

            ' A client-side cursor makes RecordCount hold the real row count, which the empty
            ' check below relies on.
            rs.CursorLocation = CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If rs.RecordCount = 0 Then
                rs.Close()
                Return True
            End If

            cantreg = rs.RecordCount
            If cantreg = 0 Then Return True

            If IO.File.Exists(Archivo) Then
                If CrearArchivo Then
                    IO.File.Delete(Archivo)
                    s = File.Create(Archivo)
                    YaCreeElArchivo = True
                Else
                    ' When appending, the writer comes from AppendText and s stays Nothing;
                    ' closing s at the end then fails quietly inside CerrarObjetoArchivoStream.
                    sw = File.AppendText(Archivo)
                    YaExisteElArchivo = True
                End If
            Else
                s = File.Create(Archivo)
                YaCreeElArchivo = True
            End If


            ' When appending, sw already exists; otherwise it wraps the newly created FileStream
            ' using Encoding.Default.
            If CrearArchivo Or YaCreeElArchivo Then
                sw = New StreamWriter(s, Encoding.Default)
            End If


            If Cabecera <> "" Then
                sw.WriteLine(Cabecera)
            End If
            ' The field line lists each column as name:type joined by Separador, placed after
            ' Cabecera and before the data rows.
            If GrabarCabeceraCampos Then
                LineaTexto = rs.Fields(0).Name & ":" & rs.Fields(0).Type
                For i = 1 To rs.Fields.Count - 1
                    LineaTexto = LineaTexto & Separador & rs.Fields(i).Name & ":" & rs.Fields(i).Type
                Next i
                sw.WriteLine(LineaTexto)

            End If

            ' n is the last field index written: with 5 fields and IndRestar 1, n = 4 and fields
            ' 0..4 are all written; IndRestar 2 would leave out the last column.
            n = rs.Fields.Count - IndRestar
            cant = 0
            Do While Not rs.EOF
                cant = cant + 1
                LineaTexto = ""
                For i = 0 To n
                    If LineaTexto <> "" Then LineaTexto = LineaTexto & Separador
                    LineaTexto = LineaTexto & rs.Fields(i).Value
                Next
                ' Removing NUL, CR and LF keeps each record on exactly one line of the file.
                LineaTexto = Replace(LineaTexto, Chr(0), "")
                LineaTexto = Replace(LineaTexto, Chr(13), "")
                LineaTexto = Replace(LineaTexto, Chr(10), "")
                sw.WriteLine(LineaTexto)
                rs.MoveNext()
            Loop
            rs.Close()

            ' Closing the writer also closes the stream it wraps; the second call then meets a
            ' closed stream or Nothing, which the helper tolerates.
            CerrarObjetoArchivoStreamW(sw)
            CerrarObjetoArchivoStream(s)
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Escribiendo Datos en Archivo)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes a stream and clears the caller's variable through ByRef; any exception, including the
    ''' NullReferenceException from a Nothing argument, is swallowed.
    ''' </summary>
    Public Sub CerrarObjetoArchivoStream(ByRef Obj As Stream)
        Try
            Obj.Close()
            Obj = Nothing

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as CerrarObjetoArchivoStream but for a StreamWriter, clearing the caller's variable and
    ''' swallowing any error.
    ''' </summary>
    Public Sub CerrarObjetoArchivoStreamW(ByRef Obj As StreamWriter)
        Try
            Obj.Close()
            Obj = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the data file for one period and scope into the Paquetes folder under the startup
    ''' directory and returns its path in ArchivoGenerado. Sections follow a fixed order; the first
    ''' that fails stops the rest, leaving what was already written on disk with MsgRet set. nropaq
    ''' and IncorporarNuevos choose which orders and offers go in, as described at the orders query.
    ''' </summary>
    Public Function GenerarArchivoDatosPeriodo(ByVal Mcn As Connection, ByVal NumPer As Integer, _
                                               ByVal Vnd_NroVen As Long, ByVal Nv_id As Integer, _
                                               ByRef MsgRet As String, ByRef ArchivoGenerado As String, _
        Optional ByVal nropaq As Long = 0, Optional ByVal IncorporarNuevos As Boolean = False, Optional ByVal SoloDistribucionPropia As Boolean = False) As Boolean

        Dim sql As String = ""
        Dim rs As New ADODB.Recordset

        Dim NombArchivo As String = ""
        Dim Archivo As String = ""
        Dim NoExisteElArchivo As Boolean = False
        Try


            ' Dir with FileAttribute.Directory returns "" when the folder is missing, so it is
            ' created on first use.
            If Dir(Application.StartupPath & "\Paquetes", FileAttribute.Directory) = "" Then
                MkDir(Application.StartupPath & "\Paquetes")
            End If
            NombArchivo = GetNombrePaquete(Mcn, NumPer, Vnd_NroVen, Nv_id, nropaq)
            Archivo = Application.StartupPath & "\Paquetes\" & NombArchivo

            ' Deleting an old file first means the first section with rows creates the file fresh
            ' instead of appending to earlier data.
            If Dir(Archivo, FileAttribute.Normal) <> "" Then   'si ya existe, entonces lo borro
                Kill(Archivo)
            End If

            '----------PARA MOVCLIENTES

            sql = "Select * from movclientes "
            ' Levels other than the three listed add no vendor filter, so only the period
            ' restricts the movement rows.
            sql = sql & " Where numper = " & NumPer
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " And nrovenger = " & Vnd_NroVen
                    Else
                        sql = sql & " And nrovendis = " & Vnd_NroVen
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " And nrovendis = " & Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    sql = sql & " And nrovenlid = " & Vnd_NroVen
            End Select

            ' MOVCLIENTES always creates the file; if it has no rows the file stays absent, which
            ' the existence checks below account for.
            If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, True, MsgRet, "|", "[MOVCLIENTES]", True) = False Then
                Return False
            End If

            ' Client rows carry no period filter: they are included when flagged modified or
            ' demovil, within the caller's scope. COALESCE turns nullable text columns into '' and
            ' dates are formatted as dd/mm/yyyy text before reaching the file.
            sql = "SELECT " & vbTab & "vnd_nroven,vnd_ape,vnd_nom,nrovenlid,nrovendis,nrovenger,COALESCE(vnd_email,'') AS Vnd_Mail "
            sql = sql & vbCrLf
            sql = sql & " ,tipodoc,nrodoc,nv_id,COALESCE(vnd_direcc,'') AS vnd_direcc,prv_id,loc_id,COALESCE(vnd_ocupacion,'') AS vnd_ocupacion,sexo,numper "
            sql = sql & vbCrLf
            sql = sql & " ,tipodocger,nrodocger,tipodocdis,nrodocdis,tipodoclid,nrodoclid,vnd_nroven_ini,tipodocini "
            sql = sql & vbCrLf
            sql = sql & " ,nrodocini,div_id,DATE_FORMAT(vnd_fecingr,'%d/%m/%Y') AS vnd_fecingr,est_id,hijos,vnd_canpres "
            sql = sql & vbCrLf
            sql = sql & " ,COALESCE(loc_desc,'') AS loc_desc,COALESCE(vnd_te,'') AS vnd_te,COALESCE(vnd_fax,'') AS vnd_fax "
            sql = sql & vbCrLf
            sql = sql & " ,CASE WHEN vnd_fecNac IS NULL THEN '' ELSE DATE_FORMAT(vnd_fecNac,'%d/%m/%Y') END AS vnd_fecNac "
            sql = sql & vbCrLf
            sql = sql & " ,COALESCE(vnd_horario,'') AS vnd_horario,vnd_demovil "
            sql = sql & vbCrLf
            ' nrovenreal carries the vendor number only for clients not flagged demovil; flagged
            ' ones get 0.
            sql = sql & " ,Case When vnd_demovil = 0 Then vnd_nroven else 0 end as nrovenreal"
            sql = sql & vbCrLf
            sql = sql & " FROM clientes  "
            sql = sql & vbCrLf
            sql = sql & " Where ((Vnd_Modif = 1) Or (vnd_demovil=1)) "
            sql = sql & vbCrLf
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " And nrovenger = " & Vnd_NroVen
                    Else
                        sql = sql & " And nrovendis = " & Vnd_NroVen
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " And nrovendis = " & Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    sql = sql & " And nrovenlid = " & Vnd_NroVen
            End Select
            ' NoExisteElArchivo is True when Dir returns "", that is when the file is absent.
            ' Passed as CrearArchivo, it creates the file if MOVCLIENTES wrote nothing and appends
            ' after its section otherwise.
            NoExisteElArchivo = (Dir(Archivo, FileAttribute.Normal) = "")
            If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, NoExisteElArchivo, MsgRet, "|", "[CLIENTES]", True) = False Then
                Return False
            End If

            'Pedidos
            sql = "SELECT p.pd_id,p.vnd_nroven,DATE_FORMAT(p.pd_fecha,'%d/%m/%Y') AS pd_fecha,p.nrovenlid,p.nrovendis,p.nrovenger "
            sql = sql & vbCrLf
            sql = sql & " ,p.numper,COALESCE(p.codund50,'') AS codund50,COALESCE(p.codund50op,'') AS codund50op "
            sql = sql & vbCrLf
            sql = sql & " ,tp_id,COALESCE(pd_obs,'') AS pd_obs,p.tipodoc,p.nrodoc,p.pd_canart,p.pd_porcdesc,p.nv_id,Coalesce(p.pre_codigo,'') as pre_codigo "
            sql = sql & vbCrLf
            sql = sql & " ,it.art_id,it.pd_cant,it.art_precio as Pd_PrecUnit,it.pd_extra,(it.pd_cant * it.art_precio ) as Pd_Monto "
            sql = sql & vbCrLf
            sql = sql & " FROM pedido p INNER JOIN item_pedido it ON p.pd_id = it.pd_id "
            sql = sql & vbCrLf
            sql = sql & " Where p.numper = " & NumPer
            sql = sql & vbCrLf
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " And p.nrovenger = " & Vnd_NroVen
                    Else
                        sql = sql & " And p.nrovendis = " & Vnd_NroVen
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " And p.nrovendis = " & Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    sql = sql & " And p.nrovenlid = " & Vnd_NroVen
            End Select
            sql = sql & vbCrLf
            ' nropaq 0 takes only orders not yet packaged; a given package takes its own orders,
            ' or with IncorporarNuevos also the unpackaged ones, e.g. "nropaq In(0, 3)".
            If nropaq = 0 Then
                sql = sql & " And nropaq = 0"
            Else
                If IncorporarNuevos = False Then
                    sql = sql & " And nropaq = " & nropaq
                Else
                    sql = sql & " And nropaq In(0, " & nropaq & ")"
                End If
            End If
            ' Order By 1 sorts by the first selected column, pd_id, so the items of one order sit
            ' together.
            sql = sql & " Order By 1 "

            ' Appends when an earlier section produced the file, otherwise creates it.
            If Dir(Archivo, FileAttribute.Normal) <> "" Then
                If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, False, MsgRet, "|", "[PEDIDOS]", True) = False Then
                    Return False
                End If
            Else
                If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, True, MsgRet, "|", "[PEDIDOS]", True) = False Then
                    Return False
                End If
            End If

            'Solicitudes
            sql = "SELECT sol_id,numper,vnd_nroven,nropaq,pre_codigo,cantidad,prom_id,art_id"
            sql = sql & " FROM solicitudpremio "
            sql = sql & " Where numper = " & NumPer
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " And vnd_nroven In (select vnd_nroven from clientes where nrovenger = " & Vnd_NroVen & ")"
                    Else
                        sql = sql & " And vnd_nroven In (select vnd_nroven from clientes where nrovendis = " & Vnd_NroVen & ")"
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " And vnd_nroven In (select vnd_nroven from clientes where nrovendis = " & Vnd_NroVen & ")"
                Case Niveles.NvLiderasGrupo
                    sql = sql & " And vnd_nroven In (select vnd_nroven from clientes where nrovenlid = " & Vnd_NroVen & ")"
            End Select
            sql = sql & " Order By 1 "

            ' Passing CrearArchivo False still creates the file when no earlier section wrote it.
            If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, False, MsgRet, "|", "[SOLICITUDES]", True) = False Then
                Return False
            End If

            'Grabo pedidoofertas
            sql = "Select po.* From pedidooferta po Inner Join pedido p"
            sql = sql & " on po.pd_id = p.pd_id "
            sql = sql & " Where p.numper = " & NumPer
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " And p.nrovenger  = " & Vnd_NroVen
                    Else
                        sql = sql & " And p.nrovendis  = " & Vnd_NroVen
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " And p.nrovendis  = " & Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    sql = sql & " And p.nrovenlid  = " & Vnd_NroVen
            End Select
            ' The same packages as the orders section.
            If nropaq = 0 Then
                sql = sql & " And p.nropaq = 0"
            ElseIf IncorporarNuevos = False Then
                sql = sql & " And p.nropaq = " & nropaq
            Else
                sql = sql & " And p.nropaq In(0, " & nropaq & ")"
            End If
            sql = sql & " Order By 1 "

            If GrabarSqlEnArchivo(Mcn, Archivo, sql, 1, False, MsgRet, "|", "[OFERTAS]", True) = False Then
                Return False
            End If

            ' Set only after every section has been written.
            ArchivoGenerado = Archivo
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Generar archivo de datos)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts orders of the period still without a package (nropaq = 0). The scope comes from
    ''' CliActual, not from parameters, so it follows the current client's level and number. With no
    ''' error handling here, exceptions reach the caller, where GenerarArchivoPedidos catches them.
    ''' </summary>
    Private Function GetCantPedidosPendientes(ByVal Mcn As Connection, ByVal NumPer As Integer, _
                                              Optional ByVal SoloDistribucionPropia As Boolean = False) As Long
        Dim ret As Long = 0
        Dim sql As String = ""
        Dim rs As New ADODB.Recordset
        'Cuento todos los pedidos pendientes
        sql = "Select Count(*) as Cant From pedido "
        Select Case CliActual.Nv_id
            Case Niveles.NvGerencia
                If SoloDistribucionPropia = False Then
                    sql = sql & " Where NroVenGer = " & CliActual.Vnd_NroVen
                Else
                    sql = sql & " Where NroVenDis = " & CliActual.Vnd_NroVen
                End If
            Case Niveles.NvDistribuidor
                sql = sql & " Where NroVenDis = " & CliActual.Vnd_NroVen
            Case Niveles.NvLiderasGrupo
                sql = sql & " Where NroVenLid = " & CliActual.Vnd_NroVen
        End Select

        sql = sql & " And NumPer = " & NumPer
        sql = sql & " And nropaq = 0 "

        rs.CursorLocation = CursorLocationEnum.adUseClient
        rs.Open(sql, Mcn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)

        ' Count(*) always returns one row, so reading field 0 directly works even with zero
        ' pending orders.
        ret = rs.Fields(0).Value
        rs.Close()

        Return ret
    End Function

    ''' <summary>
    ''' Registers a package for the period: a new package (nropaq 0) is refused when no orders are
    ''' pending; otherwise GrabarRegistroPaquete inserts or updates the paquete_cliente row and
    ''' assigns pending orders to it. LblMsg, when given, shows progress.
    ''' </summary>
    Public Function GenerarArchivoPedidos(ByVal Mcn As Connection, ByVal NumPer As Integer, _
                                          ByVal Vnd_NroVen As Long, ByVal Nv_id As Integer, _
                                          ByRef ArchivoEnviar As String, ByRef MsgRet As String, _
                                          Optional ByVal nropaq As Long = 0, _
                                          Optional ByRef LblMsg As Windows.Forms.Label = Nothing, _
                                          Optional ByVal IncorporarNuevos As Boolean = False, Optional ByVal SoloDistribucionPropia As Boolean = False) As Boolean
        Dim sql As String = ""
        Dim Archivo As String = ""
        Dim NombArchivo As String = ""
        Dim cif As New ClaseEncriptar
        Dim nombrezip As String = ""
        Dim cantpedpend As Long = 0
        Try
            ' Computed for every call, though only the new-package case (nropaq 0) checks it.
            cantpedpend = GetCantPedidosPendientes(Mcn, NumPer, SoloDistribucionPropia)
            If nropaq = 0 Then

                If cantpedpend = 0 Then
                    MsgRet = "Ya no hay pedidos para armar nuevos paquetes."
                    Return False
                End If

            End If

            If LblMsg IsNot Nothing Then
                LblMsg.Text = "Registrando envío"
                ' Refresh repaints the label at once instead of waiting for the next paint cycle,
                ' so the text shows during the database work that follows.
                LblMsg.Refresh()
            End If

            If GrabarRegistroPaquete(Mcn, NumPer, Vnd_NroVen, Nv_id, ArchivoEnviar, MsgRet, nropaq, SoloDistribucionPropia) = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Generar paquete de datos)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the file named Archivo from CarpetaDestino to the FTP server root under the same name,
    ''' using the FTP upload method and reading the whole file into memory first. Any error returns
    ''' False with a message in MsgRet.
    ''' </summary>
    Public Function BajarArchivoFTP(ByVal Archivo As String, ByVal CarpetaDestino As String, ByRef MsgRet As String) As Boolean
        Dim ftp As System.Net.FtpWebRequest = Nothing
        Dim Usuario As String = ""
        Dim Clave As String = ""
        Dim Servidor As String = ""
        Dim NombreArchivo As String = ""
        Dim DireccionCompleta As String = ""
        Dim partes() As String = Nothing
        Dim ArchivoLocal As String = ""

        Try
            Usuario = "usuario@pedidos.example"
            Clave = "<FTP_PASSWORD>"
            Servidor = "www.pedidos.example"
            NombreArchivo = Archivo
            DireccionCompleta = "ftp://" & Servidor & "/" & NombreArchivo
            ArchivoLocal = CarpetaDestino & "\" & NombreArchivo
            ftp = DirectCast(Net.FtpWebRequest.Create(DireccionCompleta), System.Net.FtpWebRequest)
            ' Proxy = Nothing makes the request connect directly instead of through a configured
            ' proxy.
            ftp.Proxy = Nothing
            ftp.Credentials = New Net.NetworkCredential(Usuario, Clave)
            ftp.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            Dim dv() As Byte = IO.File.ReadAllBytes(ArchivoLocal) ' Cargamos
            Dim stream As IO.Stream = ftp.GetRequestStream
            stream.Write(dv, 0, dv.Length)
            stream.Close()
            stream.Dispose()
            stream = Nothing
            Return True

        Catch ex As Exception
            ' Manejamos cualquier otro error
            MsgRet = ex.Message & vbCrLf & "El Archivo no pudo ser descargado, " & _
                "intente en otro momento"
            Return False
        End Try
    End Function



    ''' <summary>
    ''' Uploads the local file OrigenArchivo to the FTP server root, keeping only its name, so a
    ''' full path ending in PCLI_00001234_00037_PAQ_3.txt arrives as PCLI_00001234_00037_PAQ_3.txt.
    ''' Any error returns False with a message in MsgRet.
    ''' </summary>
    Public Function EnviarArchivoFTP(ByVal OrigenArchivo As String, ByRef MsgRet As String) As Boolean
        Dim ftp As System.Net.FtpWebRequest
        Dim Usuario As String = ""
        Dim Clave As String = ""
        Dim Servidor As String = ""
        Dim NombreArchivo As String = ""
        Dim DireccionCompleta As String = ""
        Dim partes() As String = Nothing

        Try
            Usuario = "usuario@pedidos.example"
            Clave = "<FTP_PASSWORD>"
            Servidor = "www.pedidos.example"
            ' Splitting on backslash and taking the last element gives the bare file name; a path
            ' without backslashes is used whole.
            partes = Split(OrigenArchivo, "\")
            NombreArchivo = partes(UBound(partes))

            DireccionCompleta = "ftp://" & Servidor & "/" & NombreArchivo
            ftp = DirectCast(Net.FtpWebRequest.Create(DireccionCompleta), System.Net.FtpWebRequest)
            ftp.Proxy = Nothing
            ftp.Credentials = New Net.NetworkCredential(Usuario, Clave)
            ftp.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            ' The whole file is held in memory and written to the request stream in one call; the
            ' transfer completes when the stream is closed.
            Dim dv() As Byte = IO.File.ReadAllBytes(OrigenArchivo) ' Cargamos
            Dim stream As IO.Stream = ftp.GetRequestStream
            stream.Write(dv, 0, dv.Length)
            stream.Close()
            stream.Dispose()
            stream = Nothing

            Return True

        Catch ex As Exception
            ' Manejamos cualquier otro error
            MsgRet = ex.Message & vbCrLf & "El Archivo no pudo ser enviado, " & _
                "intente en otro momento"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates or updates the paquete_cliente summary row, then assigns the package number to every
    ''' order of the period in the caller's scope that still has nropaq = 0. The two statements run
    ''' separately, so if the second fails the row from the first remains. The totals written are
    ''' the four variables passed to GetValoresResumenPeriodo beforehand.
    ''' </summary>
    Private Function GrabarRegistroPaquete(ByVal Mcn As Connection, ByVal NumPer As Integer, _
                                           ByVal Vnd_NroVen As Long, ByVal Nv_id As Integer, _
                                           ByRef ArchivoSmj As String, ByRef MsgRet As String, _
                                           Optional ByVal nropaq As Long = 0, Optional ByVal SoloDistribucionPropia As Boolean = False) As Boolean
        Dim Condicion As String = ""
        Dim CantPedidos As Long
        Dim CantDist As Long
        Dim CantUnidades As Long
        Dim ValorPedidos As Double
        Dim sql As String = ""
        Try
            GetValoresResumenPeriodo(NumPer, CantPedidos, CantUnidades, CantDist, ValorPedidos, 0)
            ' For a new package the number is the next one from ProximoId over that period and
            ' vendor, and the row gets the database's NOW() as its date.
            If nropaq = 0 Then
                Condicion = " numper = " & NumPer & " and vnd_nroven = " & Vnd_NroVen
                nropaq = ProximoId(Mcn, "nropaq", "paquete_cliente", Condicion, -1)
                sql = "Insert Into paquete_cliente "
                sql = sql & vbCrLf
                sql = sql & "(numper,vnd_nroven,fecha_paq,nropaq,pedidos,unidades,pvp,distribuciones,nv_id)"
                sql = sql & vbCrLf
                sql = sql & " Values("
                sql = sql & NumPer
                sql = sql & "," & Vnd_NroVen
                sql = sql & ",NOW()"
                sql = sql & "," & nropaq
                sql = sql & vbCrLf
                sql = sql & "," & CantPedidos
                sql = sql & "," & CantUnidades
                ' ValorPedidos goes through FormatoNumero before being placed in the SQL text.
                sql = sql & "," & FormatoNumero(ValorPedidos)
                sql = sql & "," & CantDist
                sql = sql & "," & Nv_id
                sql = sql & ")"
            Else
                ' An existing package keeps its number and date; only its counters are rewritten.
                sql = "update paquete_cliente Set "
                sql = sql & vbCrLf
                sql = sql & " pedidos = " & CantPedidos
                sql = sql & ",unidades = " & CantUnidades
                sql = sql & ",pvp = " & FormatoNumero(ValorPedidos)
                sql = sql & ",distribuciones = " & CantDist
                sql = sql & vbCrLf
                sql = sql & " Where numper = " & NumPer
                sql = sql & " and vnd_nroVen = " & Vnd_NroVen
                sql = sql & " and nropaq = " & nropaq
            End If
            Mcn.Execute(sql)

            ' Only unpackaged orders are stamped, so orders already in other packages keep their
            ' numbers; for an existing package this adds the newly pending orders to it.
            sql = "update pedido set nropaq = " & nropaq
            sql = sql & " Where numper = " & NumPer
            Select Case Nv_id
                Case Niveles.NvGerencia
                    If SoloDistribucionPropia = False Then
                        sql = sql & " and nrovenger = " & Vnd_NroVen
                    Else
                        sql = sql & " and nrovendis = " & Vnd_NroVen
                    End If
                Case Niveles.NvDistribuidor
                    sql = sql & " and nrovendis = " & Vnd_NroVen
                Case Niveles.NvLiderasGrupo
                    sql = sql & " and nrovenlid = " & Vnd_NroVen
            End Select
            sql = sql & " and nropaq = 0"
            Mcn.Execute(sql)
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "Grabar paquete de pedidos"
            Return False
        End Try
    End Function

End Class
