''' <summary>
''' Data access for prize requests in solicitudpremio. It lists the current period's requests within
''' the user's structure, builds and saves the incorporation-promotion rows, and inserts, updates,
''' checks and deletes single requests. List reads go through CargarLista, which maps each row of a
''' prepared command into a SolicitudPremio. The period comes from NumPerActual, and the structure
''' column comes from CamposNivel indexed by the user's Nv_id, so the array order must follow the
''' values of Niveles.
''' </summary>
Public Class dtSolicitudPremio

    ''' <summary>
    ''' Requests of the incorporation promotion carry this prom_id, the chosen article and no prize code.
    ''' </summary>
    Private Const PromIncorporaciones As Integer = 1
    ''' <summary>
    ''' Index 0 holds an empty string so that the Niveles values 1 to 3 point to NroVenGer,
    ''' NroVenDis and NroVenLid.
    ''' </summary>
    Private ReadOnly CamposNivel() As String = {"", "NroVenGer", "NroVenDis", "NroVenLid"}

    ''' <summary>
    ''' Opens the rows of Cmd and adds one SolicitudPremio per row to Lista.
    ''' </summary>
    Private Function CargarLista(ByVal Cmd As ADODB.Command, ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String) As Boolean
        Dim R As New ADODB.Recordset
        Dim Sol As SolicitudPremio = Nothing
        Lista = New List(Of SolicitudPremio)
        R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        R.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Do While Not R.EOF
            Sol = New SolicitudPremio
            ' A mapping failure stops the load and returns False; Lista keeps the rows read before
            ' it.
            If Not SetearValoresRecordsetEntidad(R, Sol, MsgRet) Then Return False
            Lista.Add(Sol)
            R.MoveNext()
        Loop
        R.Close()
        Return True
    End Function

    Public Function GetListaSolicitudes(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String, _
                                        Optional ByVal NroVenDis As Long = 0, Optional ByVal NroVenLid As Long = 0) As Boolean
        Dim Sql As String = ""
        ' The values list starts with the period, matching the first ?.
        Dim Valores As New List(Of Object) From {CInt(NumPerActual)}
        Try
            Sql = "Select s.*,CONCAT(c.Vnd_Ape,' ',c.Vnd_Nom) As Cliente,COALESCE(p.pre_desc,a.art_desc,'') As Pre_Desc"
            Sql &= " From solicitudpremio s Inner Join clientes c On c.vnd_nroven = s.vnd_nroven"
            Sql &= " Left Join premio p On p.pre_codigo = s.pre_codigo Left Join articulo a On a.art_id = s.art_id"
            Sql &= " Where s.numper = ?"
            ' A user at level 3 or below is filtered by their own number in that level's column:
            ' distribuidor 300 adds "And c.NroVenDis = ?" with 300. Users at higher level numbers
            ' see every client of the period.
            If CliActual.Nv_id <= Niveles.NvLiderasGrupo Then Sql &= " And c." & CamposNivel(CliActual.Nv_id) & " = ?" : Valores.Add(CInt(CliActual.Vnd_NroVen))
            ' These arguments narrow the result further, on the client's distribution and leader
            ' columns.
            If NroVenDis <> 0 Then Sql &= " And c.NroVenDis = ?" : Valores.Add(CInt(NroVenDis))
            If NroVenLid <> 0 Then Sql &= " And c.NroVenLid = ?" : Valores.Add(CInt(NroVenLid))
            Sql &= " Order By Cliente,s.sol_id"
            Return CargarLista(Comando(Mcn, Sql, Valores.ToArray), Lista, MsgRet)
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Lista de solicitudes)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' One row per client of the user's structure who presented clients in the previous or the
    ''' current period (Vnd_NroVen_Ini and the client's NumPer), with the article already requested.
    ''' </summary>
    Public Function GetListaPromoIncorporaciones(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Try
            Sql = "Select c.Vnd_NroVen,CONCAT(c.Vnd_Ape,' ',c.Vnd_Nom) As Cliente,"
            ' In MySQL/MariaDB a comparison yields 1 or 0, so each SUM counts the presented
            ' clients from one period: the previous period for CantIncAnt and the current one for
            ' CantIncAct.
            Sql &= "SUM(i.NumPer = ?) As CantIncAnt,SUM(i.NumPer = ?) As CantIncAct,"
            ' MAX picks a single article when the client has several promotion requests; with no
            ' request the result is ''.
            Sql &= "COALESCE((Select MAX(s.art_id) From solicitudpremio s Where s.vnd_nroven = c.Vnd_NroVen And s.numper = ? And s.prom_id = ?),'') As Art_id"
            Sql &= " From clientes c Inner Join clientes i On i.Vnd_NroVen_Ini = c.Vnd_NroVen"
            ' Math.Min caps higher levels at 3, the leader column, so CamposNivel is never indexed
            ' past its end.
            Sql &= " Where i.NumPer In (?,?) And c." & CamposNivel(Math.Min(CliActual.Nv_id, 3)) & " = ?"
            Sql &= " Group By c.Vnd_NroVen,Cliente Order By Cliente"
            ' The values follow the ? order: previous and current period for the sums, current
            ' period and promotion for the subquery, the two periods for In, then the user's
            ' number. For period 103 that gives 102, 103, 103, 1, 102, 103 and the user.
            Return CargarLista(Comando(Mcn, Sql, CInt(NumPerActual - 1), CInt(NumPerActual), CInt(NumPerActual), PromIncorporaciones, _
                                       CInt(NumPerActual - 1), CInt(NumPerActual), CInt(CliActual.Vnd_NroVen)), Lista, MsgRet)
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Promoción por incorporaciones)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the current period's promotion requests of each client of Lista by its chosen article, if any.
    ''' </summary>
    Public Function GrabarSolicitudesPremiosIncorporaciones(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String) As Boolean
        Try
            ' One transaction covers the whole list, so a failure on any client undoes the changes
            ' already made for earlier ones.
            Mcn.BeginTrans()
            For Each Sol As SolicitudPremio In Lista
                ' Deleting and then inserting replaces the client's promotion request. A blank
                ' article leaves the client with no request.
                Comando(Mcn, "Delete From solicitudpremio Where numper = ? And vnd_nroven = ? And prom_id = ?", CInt(NumPerActual), CInt(Sol.Vnd_NroVen), PromIncorporaciones).Execute()
                If Trim(Sol.Art_id) <> "" Then
                    ' The row is inserted with nropaq 0, an empty prize code and quantity 1; only
                    ' the period, client, promotion and article vary.
                    Comando(Mcn, "Insert Into solicitudpremio (numper,vnd_nroven,nropaq,pre_codigo,cantidad,prom_id,art_id) Values (?,?,0,'',1,?,?)", _
                            CInt(NumPerActual), CInt(Sol.Vnd_NroVen), PromIncorporaciones, Sol.Art_id).Execute()
                End If
            Next
            Mcn.CommitTrans()
            Return True
        Catch ex As Exception
            Try
                ' Rollback errors are ignored, so the message returned is the one from the
                ' original failure.
                Mcn.RollbackTrans()
            Catch
            End Try
            MsgRet = ex.Message & vbCrLf & "(Grabar solicitudes por incorporaciones)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same client, prize and period.
    ''' </summary>
    Public Function ExisteSolicitud(ByVal Mcn As ADODB.Connection, ByVal _Solicitud As SolicitudPremio) As Boolean
        Dim R As New ADODB.Recordset
        R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        R.Open(Comando(Mcn, "Select sol_id From solicitudpremio Where vnd_nroven = ? And pre_codigo = ? And numper = ?", _
                       CInt(_Solicitud.Vnd_NroVen), _Solicitud.Pre_Codigo, _Solicitud.NumPer), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        ' Any row with the same client, prize and period counts, whatever its quantity;
        ' RecordCount works because of the client-side cursor.
        ExisteSolicitud = R.RecordCount > 0
        R.Close()
    End Function

    ''' <summary>
    ''' Sol_id 0 inserts with ProximoId (written back into _Solicitud); any other rewrites that request.
    ''' </summary>
    Public Function Grabar(ByVal Mcn As ADODB.Connection, ByVal _Solicitud As SolicitudPremio, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Try
            If _Solicitud.Sol_id = 0 Then
                _Solicitud.Sol_id = ProximoId(Mcn, "sol_id", "solicitudpremio")
                ' Both statements list their placeholders in the same order with sol_id last, so
                ' one Comando call serves both insert and update.
                Sql = "Insert Into solicitudpremio (numper,vnd_nroven,nropaq,pre_codigo,cantidad,prom_id,art_id,sol_id) Values (?,?,?,?,?,?,?,?)"
            Else
                Sql = "Update solicitudpremio Set numper = ?,vnd_nroven = ?,nropaq = ?,pre_codigo = ?,cantidad = ?,prom_id = ?,art_id = ? Where sol_id = ?"
            End If
            With _Solicitud
                Comando(Mcn, Sql, .NumPer, CInt(.Vnd_NroVen), .nropaq, .Pre_Codigo, .Cantidad, CInt(.Prom_id), .Art_id, CInt(.Sol_id)).Execute()
            End With
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Grabar solicitud de premio)"
            Return False
        End Try
    End Function

    Public Function Eliminar(ByVal Mcn As ADODB.Connection, ByVal Sol_id As Long, ByRef MsgRet As String) As Boolean
        Try
            ' A Sol_id with no row deletes nothing and still returns True.
            Comando(Mcn, "Delete From solicitudpremio Where sol_id = ?", CInt(Sol_id)).Execute()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Eliminar solicitud de premio)"
            Return False
        End Try
    End Function

End Class
