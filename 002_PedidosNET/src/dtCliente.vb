Imports ADODB

''' <summary>
''' Reads and writes rows of the clientes table over ADODB, and moves clients between leaders,
''' distributors and managers. Lookups, lists and Grabar each build one SQL statement, open a
''' client-side static recordset or execute directly, and copy rows into Cliente or ClienteLst
''' objects through SetearValoresRecordsetEntidad. The methods return True or False and put any
''' error text, with a short context tag, into the ByRef MsgRet. BajarLider, SubirRevendedor and
''' MoverRevendedor share one order of steps: read the current structure, begin a transaction on
''' Mcn, rewrite clientes rows, ask the user before moving current-period pedido rows, record a
''' MovCliente through NewGrabarMovimiento, commit, then call GrabarTablaLog. Lists and the
''' structure report are scoped by the level and number of CliActual, and ModoConexion chooses
''' between Access syntax (value 1) and MySQL syntax.
''' </summary>
Public Class dtCliente
#Region "Consultas"
    ''' <summary>
    ''' Looks the client up in two steps: it resolves the document to a Vnd_NroVen and then hands
    ''' the full load to GetClientePorID, which returns the result and MsgRet. If several rows share
    ''' the document, only the first row's number is used. For example, NroDoc 30123456 found with
    ''' Vnd_NroVen 1520 ends as GetClientePorID(Mcn, 1520, ...).
    ''' </summary>
    Public Function GetClientePorDocumento(ByVal Mcn As ADODB.Connection, ByVal NroDoc As Long, ByRef _Cliente As PedidosNET.Cliente, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim VendCod As Long = 0
        Try
            ' NroDoc is a Long, so it is concatenated as a bare numeric literal with no quotes.
            Sql = "Select Vnd_NroVen From clientes Where NroDoc = " & NroDoc
            ' A client-side static cursor makes RecordCount hold the real row count; a server-side
            ' forward-only cursor would report -1, and the If below would treat that as no rows.
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                VendCod = rs.Fields(0).Value
                ' The recordset is closed before delegating because GetClientePorID opens its own
                ' recordset.
                rs.Close()
                Return GetClientePorID(Mcn, VendCod, _Cliente, MsgRet)
            Else
                MsgRet = "No se encuentran clientes con el documento " & NroDoc
                Return False
            End If
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Cliente por documento)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads every column of the row whose Vnd_NroVen matches into a new Cliente, which replaces
    ''' whatever object the caller passed. When no row matches, it still returns True and leaves
    ''' _Cliente and MsgRet as they were, so callers must check the object themselves to tell a miss
    ''' from a hit.
    ''' </summary>
    Public Function GetClientePorID(ByVal Mcn As ADODB.Connection, ByVal Vnd_NroVen As Long, ByRef _Cliente As PedidosNET.Cliente, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim VendCod As Integer = 0
        Try
            Sql = "Select * From clientes Where Vnd_NroVen = " & Vnd_NroVen
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                'Meter los datos en la Tabla
                _Cliente = Nothing
                ' A fresh instance keeps values from a previously loaded client from surviving
                ' into the new one.
                _Cliente = New Cliente
                ' SetearValoresRecordsetEntidad fills MsgRet on failure. The recordset is closed
                ' here because this path returns before the Close below.
                If Not SetearValoresRecordsetEntidad(rs, _Cliente, MsgRet) Then
                    rs.Close()
                    Return False
                End If
            End If
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Cliente)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the manager, distributor and leader numbers stored on the client's row. NroVenDis
    ''' comes back as a String, and the other two as Long. When no row matches, the ByRef arguments
    ''' keep the values the caller passed in, and the method still returns True.
    ''' </summary>
    Public Function GetEstructuraCliente(ByVal Mcn As ADODB.Connection, ByVal Vnd_NroVen As Long, ByRef NroVenGer As Long, ByRef NroVenDis As String, ByRef NroVenLid As Long, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Try
            Sql = "Select NroVenGer,NroVenDis,NroVenLid From clientes Where Vnd_NroVen = " & Vnd_NroVen
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                ' If a column holds NULL, converting it to Long raises an exception, and the
                ' method then returns False through the Catch.
                NroVenGer = rs.Fields("NroVenGer").Value
                NroVenDis = rs.Fields("NroVenDis").Value
                NroVenLid = rs.Fields("NroVenLid").Value
            End If
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Estructura Cliente)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the document type and number of one client as strings. BajarLider and
    ''' MoverRevendedor call it to fill the TipoDocLid/NroDocLid, TipoDocDis/NroDocDis and
    ''' TipoDocGer/NroDocGer columns. When no row matches, the arguments stay unchanged and the
    ''' result is still True.
    ''' </summary>
    Public Function GetValoresDocumentoCliente(ByVal Mcn As ADODB.Connection, ByVal Vnd_NroVen As Long, ByRef TipoDoc As String, ByRef NroDoc As String, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Try
            Sql = "Select TipoDoc,NroDoc From clientes Where Vnd_NroVen = " & Vnd_NroVen
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                TipoDoc = rs.Fields("TipoDoc").Value
                NroDoc = rs.Fields("NroDoc").Value
            End If
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Estructura Cliente)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks whether a client other than Vnd_NroVen already has this document type and number.
    ''' Passing the client's own number excludes its row, so editing a client never matches itself.
    ''' It returns True only on a match, and then fills NomCli with surname and first name. A
    ''' database error also returns False, so a caller must look at MsgRet to tell an error from no
    ''' duplicate.
    ''' </summary>
    Public Function ExisteClienteDocumento(ByVal Mcn As ADODB.Connection, ByVal Vnd_NroVen As Long, ByRef TipoDoc As String, ByRef NroDoc As String, ByRef MsgRet As String, Optional ByRef NomCli As String = "") As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim Existe As Boolean = False
        Dim cmd As New ADODB.Command
        ' If() turns a Nothing argument into an empty string, so the .Length calls below cannot
        ' fail on null.
        Dim TipoDocVal As String = If(TipoDoc, "")
        Dim NroDocVal As String = If(NroDoc, "")
        Try
            Sql = "Select * From clientes "
            ' The ? placeholders are positional. The parameters are appended below in the same
            ' order, TipoDoc, NroDoc, Vnd_NroVen, and that order must match the placeholders.
            Sql &= " Where TipoDoc = ?"
            Sql &= " And NroDoc = ?"
            Sql &= " And Vnd_NroVen <> ?"
            cmd.ActiveConnection = Cn
            cmd.CommandText = Sql
            cmd.CommandType = CommandTypeEnum.adCmdText
            ' An ADO varchar parameter needs a positive size, so an empty value is still declared
            ' with size 1. Otherwise the size is the string's length, for example 3 for "DNI".
            cmd.Parameters.Append(cmd.CreateParameter("TipoDoc", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, TipoDocVal.Length), TipoDocVal))
            cmd.Parameters.Append(cmd.CreateParameter("NroDoc", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, NroDocVal.Length), NroDocVal))
            ' adBigInt is fixed-length, so the size argument is left out.
            cmd.Parameters.Append(cmd.CreateParameter("Vnd_NroVen", DataTypeEnum.adBigInt, ParameterDirectionEnum.adParamInput, , Vnd_NroVen))
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' The connection comes from cmd.ActiveConnection, so Type.Missing is passed in the
            ' ActiveConnection slot of Open.
            rs.Open(cmd, Type.Missing, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                Existe = True
                ' The name is built as surname, one space, first name, for example "PEREZ JUAN".
                NomCli = rs.Fields("Vnd_Ape").Value & " " & rs.Fields("Vnd_Nom").Value
            End If
            rs.Close()
            Return Existe
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Estructura Cliente)"
            Return False
        End Try
    End Function
#End Region
#Region "Grabaciones"
    ''' <summary>
    ''' A Vnd_NroVen of 0 marks a new client: it receives the next number from ProximoId and is
    ''' INSERTed with every column. Any other value UPDATEs the row with that number. Text values
    ''' are wrapped in quotes after EscaparSql, numeric properties are concatenated raw, and empty
    ''' date strings become NULL. Because _Cliente is ByRef and the number is written into it before
    ''' Execute, the caller sees the new number even when the insert then fails.
    ''' </summary>
    Public Function Grabar(ByVal Mcn As ADODB.Connection, ByRef _Cliente As PedidosNET.Cliente, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Try
            If _Cliente.Vnd_NroVen = 0 Then
                ' The number is assigned before the SQL is built, because the INSERT writes it as
                ' a column value.
                _Cliente.Vnd_NroVen = ProximoId(Mcn, "Vnd_NroVen", "clientes", "", -1)
                Sql = "Insert Into clientes "
                Sql &= vbCrLf
                ' The column names here and the values appended below are matched by position, so
                ' adding or moving a column means changing both lists in the same place.
                Sql &= "(TipoDoc,NroDoc,Vnd_NroVen,Vnd_Ape,Vnd_Nom,Vnd_FecIngr,Est_Id,Hijos"
                Sql &= vbCrLf
                Sql &= ",Vnd_Direcc,Prv_id,Loc_id,Loc_Desc,Vnd_TE,Vnd_Fax"
                Sql &= vbCrLf
                Sql &= ",Vnd_Mail,Vnd_FecNac,NroVenGer,TipoDocGer,NroDocGer"
                Sql &= ",NroVenDis,TipoDocDis,NroDocDis,NroVenLid,TipoDocLid,NroDocLid"
                Sql &= vbCrLf
                Sql &= ",Vnd_NroVen_Ini,TipoDocIni,NroDocIni,Nv_id,Vnd_CanPres"
                Sql &= ",Div_id,Sexo,NumPer,vnd_modif,vnd_demovil,nrovenprop,pass_base,pass_ingr)"
                Sql &= vbCrLf
                Sql &= " Values("
                Sql &= vbCrLf
                Sql &= "'" & EscaparSql(_Cliente.TipoDoc) & "'"
                Sql &= "," & _Cliente.NroDoc
                Sql &= "," & _Cliente.Vnd_NroVen
                Sql &= vbCrLf
                ' UPPER runs inside the database, so surname, first name, address and locality are
                ' stored uppercase whatever the case of the input.
                Sql &= ",UPPER('" & EscaparSql(_Cliente.Vnd_Ape) & "')"
                Sql &= ",UPPER('" & EscaparSql(_Cliente.Vnd_Nom) & "')"
                Sql &= vbCrLf
                ' An empty date string is stored as NULL. Otherwise Access parses the text with
                ' DateValue, and MySQL parses it with STR_TO_DATE in day/month/year order, so
                ' "05/03/1990" becomes 5 March 1990.
                If _Cliente.Vnd_FecIngr <> "" Then
                    If ModoConexion = 1 Then
                        Sql &= ",DateValue('" & EscaparSql(_Cliente.Vnd_FecIngr) & "')" 'ACCESS
                    Else
                        Sql &= ",STR_TO_DATE('" & EscaparSql(_Cliente.Vnd_FecIngr) & "','%d/%m/%Y')" 'MySql
                    End If
                Else
                    Sql &= ",NULL"
                End If
                Sql &= vbCrLf
                Sql &= "," & _Cliente.Est_Id
                Sql &= "," & _Cliente.Hijos
                Sql &= ",UPPER('" & EscaparSql(_Cliente.Vnd_Direcc) & "')"
                Sql &= vbCrLf
                Sql &= "," & _Cliente.Prv_id
                Sql &= "," & _Cliente.Loc_id
                Sql &= ",UPPER('" & EscaparSql(_Cliente.Loc_Desc) & "')"
                Sql &= vbCrLf
                Sql &= ",'" & EscaparSql(_Cliente.Vnd_TE) & "'"
                Sql &= ",'" & EscaparSql(_Cliente.Vnd_Fax) & "'"
                Sql &= ",'" & EscaparSql(_Cliente.Vnd_Mail) & "'"
                Sql &= vbCrLf
                If _Cliente.Vnd_FecNac <> "" Then
                    If ModoConexion = 1 Then
                        Sql &= ",DateValue('" & EscaparSql(_Cliente.Vnd_FecNac) & "')" 'ACCESS
                    Else
                        Sql &= ",STR_TO_DATE('" & EscaparSql(_Cliente.Vnd_FecNac) & "','%d/%m/%Y')" 'MySql
                    End If
                Else
                    Sql &= ",NULL"
                End If
                Sql &= "," & _Cliente.NroVenGer
                Sql &= ",'" & EscaparSql(_Cliente.TipoDocGer) & "'"
                Sql &= "," & _Cliente.NroDocGer
                Sql &= vbCrLf
                Sql &= "," & _Cliente.NroVenDis
                Sql &= ",'" & EscaparSql(_Cliente.TipoDocDis) & "'"
                Sql &= "," & _Cliente.NroDocDis
                Sql &= vbCrLf
                Sql &= "," & _Cliente.NroVenLid
                Sql &= ",'" & EscaparSql(_Cliente.TipoDocLid) & "'"
                Sql &= "," & _Cliente.NroDocLid
                Sql &= vbCrLf
                Sql &= "," & _Cliente.Vnd_NroVen_Ini
                Sql &= ",'" & EscaparSql(_Cliente.TipoDocIni) & "'"
                Sql &= "," & _Cliente.NroDocIni
                Sql &= vbCrLf
                Sql &= "," & _Cliente.Nv_id
                Sql &= "," & _Cliente.Vnd_CanPres
                Sql &= vbCrLf
                Sql &= "," & _Cliente.Div_id
                Sql &= vbCrLf
                Sql &= ",'" & EscaparSql(_Cliente.Sexo) & "'"
                Sql &= "," & _Cliente.NumPer
                ' The INSERT sets vnd_modif and vnd_demovil to 1. The UPDATE branch and the move
                ' methods also set vnd_modif to 1, but they never touch vnd_demovil.
                Sql &= ",1" 'vnd_modif
                Sql &= ",1" 'vnd_demovil
                Sql &= "," & _Cliente.nrovenprop
                Sql &= vbCrLf
                ' Both password columns receive the same fixed literal on insert; the UPDATE
                ' branch never changes them.
                Sql &= ",'DEFAULT_PASSWORD_HASH'" 'PASS BASE
                Sql &= ",'DEFAULT_PASSWORD_HASH'" 'pass_ingr
                Sql &= vbCrLf
                Sql &= ")"
            Else
                ' The UPDATE leaves Vnd_NroVen, vnd_demovil, nrovenprop and the two password
                ' columns unchanged.
                Sql = "Update clientes Set "
                Sql &= vbCrLf
                Sql &= " TipoDoc = '" & EscaparSql(_Cliente.TipoDoc) & "'"
                Sql &= ",NroDoc = " & _Cliente.NroDoc
                Sql &= vbCrLf
                Sql &= ",Vnd_Ape = UPPER('" & EscaparSql(_Cliente.Vnd_Ape) & "')"
                Sql &= ",Vnd_Nom = UPPER('" & EscaparSql(_Cliente.Vnd_Nom) & "')"
                Sql &= vbCrLf
                If _Cliente.Vnd_FecIngr <> "" Then
                    If ModoConexion = 1 Then
                        Sql &= ",Vnd_FecIngr = DateValue('" & EscaparSql(_Cliente.Vnd_FecIngr) & "')" 'ACCESS
                    Else
                        Sql &= ",Vnd_FecIngr = STR_TO_DATE('" & EscaparSql(_Cliente.Vnd_FecIngr) & "','%d/%m/%Y')" 'MySql
                    End If
                Else
                    Sql &= ",Vnd_FecIngr = NULL"
                End If
                Sql &= vbCrLf
                Sql &= ",Est_Id = " & _Cliente.Est_Id
                Sql &= ",Hijos = " & _Cliente.Hijos
                Sql &= ",Vnd_Direcc = UPPER('" & EscaparSql(_Cliente.Vnd_Direcc) & "')"
                Sql &= vbCrLf
                Sql &= ",Prv_id = " & _Cliente.Prv_id
                Sql &= ",Loc_id = " & _Cliente.Loc_id
                Sql &= ",Loc_Desc = UPPER('" & EscaparSql(_Cliente.Loc_Desc) & "')"
                Sql &= vbCrLf
                Sql &= ",Vnd_TE = '" & EscaparSql(_Cliente.Vnd_TE) & "'"
                Sql &= ",Vnd_Fax = '" & EscaparSql(_Cliente.Vnd_Fax) & "'"
                Sql &= ",Vnd_Mail = '" & EscaparSql(_Cliente.Vnd_Mail) & "'"
                Sql &= vbCrLf
                If _Cliente.Vnd_FecNac <> "" Then
                    If ModoConexion = 1 Then
                        Sql &= ",Vnd_FecNac = DateValue('" & EscaparSql(_Cliente.Vnd_FecNac) & "')"
                    Else
                        Sql &= ",Vnd_FecNac = STR_TO_DATE('" & EscaparSql(_Cliente.Vnd_FecNac) & "','%d/%m/%Y')"
                    End If
                Else
                    Sql &= ",Vnd_FecNac = NULL"
                End If
                Sql &= ",NroVenGer = " & _Cliente.NroVenGer
                Sql &= ",TipoDocGer = '" & EscaparSql(_Cliente.TipoDocGer) & "'"
                Sql &= ",NroDocGer = " & _Cliente.NroDocGer
                Sql &= vbCrLf
                Sql &= ",NroVenDis = " & _Cliente.NroVenDis
                Sql &= ",TipoDocDis = '" & EscaparSql(_Cliente.TipoDocDis) & "'"
                Sql &= ",NroDocDis = " & _Cliente.NroDocDis
                Sql &= ",NroVenLid = " & _Cliente.NroVenLid
                Sql &= ",TipoDocLid = '" & EscaparSql(_Cliente.TipoDocLid) & "'"
                Sql &= ",NroDocLid = " & _Cliente.NroDocLid
                Sql &= vbCrLf
                Sql &= ",Vnd_NroVen_Ini = " & _Cliente.Vnd_NroVen_Ini
                Sql &= ",TipoDocIni = '" & EscaparSql(_Cliente.TipoDocIni) & "'"
                Sql &= ",NroDocIni = " & _Cliente.NroDocIni
                Sql &= ",Nv_id = " & _Cliente.Nv_id
                Sql &= ",Vnd_CanPres = " & _Cliente.Vnd_CanPres
                Sql &= vbCrLf
                Sql &= ",Div_id = " & _Cliente.Div_id
                Sql &= vbCrLf
                Sql &= ",Sexo = '" & EscaparSql(_Cliente.Sexo) & "'"
                Sql &= ",NumPer = " & _Cliente.NumPer
                Sql &= ",vnd_modif = 1"
                ' If no row has this number, the UPDATE changes nothing and the method still
                ' returns True.
                Sql &= " Where Vnd_NroVen = " & _Cliente.Vnd_NroVen
            End If
            ' One Execute with no transaction of its own, so it joins whatever transaction the
            ' caller has open on Mcn.
            Mcn.Execute(Sql)
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Grabar Cliente)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal. Nothing becomes an empty
    ''' string and each single quote is doubled. When ModoConexion is not 1, backslashes are doubled
    ''' too, because MySQL treats a backslash as an escape character inside string literals. For
    ''' example, O'Neil\ becomes O''Neil\\ for MySQL and O''Neil\ for Access. Neither replacement
    ''' adds the character the other one looks for, so the order of the two steps does not change
    ''' the result.
    ''' </summary>
    Private Function EscaparSql(ByVal Valor As String) As String
        If Valor Is Nothing Then Return ""
        Valor = Valor.Replace("'", "''")
        If ModoConexion <> 1 Then Valor = Valor.Replace("\", "\\")
        Return Valor
    End Function
#End Region

#Region "Listado"
    ''' <summary>
    ''' Lists number and full name of the distributors that CliActual may see, one ClienteLst per
    ''' row. If CliActual's level matches none of the three cases, no Where clause is added and
    ''' every client is listed.
    ''' </summary>
    Public Function GetListaDistribuidores(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of ClienteLst), ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim _cli As ClienteLst = Nothing
        Try
            If ModoConexion = 1 Then
                Sql = "Select Vnd_NroVen,Vnd_Ape + ' ' + Vnd_Nom as Cliente "
            Else
                Sql = "Select Vnd_NroVen,CONCAT(Vnd_Ape , ' ' , Vnd_Nom) as Cliente "
            End If
            Sql &= " From clientes "
            Select Case CliActual.Nv_id
                ' For a manager: rows of its own tree with Nv_id up to 2.
                Case Niveles.NvGerencia
                    Sql &= " Where NroVenGer = " & CliActual.Vnd_NroVen
                    Sql &= " And Nv_id <= 2 " 'Gerente o Distribuidor
                Case Niveles.NvDistribuidor
                    Sql &= " Where NroVenDis = " & CliActual.Vnd_NroVen
                    Sql &= " And Nv_id = 2 "
                ' A leader sees the distributors under its own distributor, not under itself.
                Case Niveles.NvLiderasGrupo
                    Sql &= " Where NroVenDis = " & CliActual.NroVenDis
                    Sql &= " And Nv_id = 2 "
            End Select
            ' Order By 2 sorts by the second selected column, the concatenated name.
            Sql &= " Order By 2 " 'Apellido y Nombre
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' The list is cleared only after the query has opened, so if the query fails the
            ' caller's previous entries stay in the list.
            Lista.Clear()
            Do While Not rs.EOF
                _cli = New ClienteLst
                If Not SetearValoresRecordsetEntidad(rs, _cli, MsgRet) Then
                    rs.Close()
                    Return False
                End If
                Lista.Add(_cli)
                rs.MoveNext()
            Loop
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Lista de Distribuidores)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists clients under the given distributor with Nv_id up to 3, each with the number of pedido
    ''' rows that name them as NroVenLid. The left join keeps clients with no orders, and
    ''' Count(p.Pd_id) skips the NULLs it produces, so such a client shows 0. The count is not
    ''' limited to a period.
    ''' </summary>
    Public Function GetListaLideres(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of ClienteLst), ByVal NroVenDis As Long, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim _cli As ClienteLst = Nothing
        Try
            If ModoConexion = 1 Then
                Sql = "Select c.Vnd_NroVen,Vnd_Ape + ' ' + Vnd_Nom as Cliente,Count(p.Pd_id) as Cantidad "
            Else
                Sql = "Select c.Vnd_NroVen,CONCAT(Vnd_Ape , ' ' , Vnd_Nom) as Cliente,Count(p.Pd_id) as Cantidad "
            End If
            Sql &= " From clientes c left join pedido p on c.vnd_nroven = p.NroVenLid"
            Sql &= " Where c.NroVenDis = " & NroVenDis
            Sql &= " And c.Nv_id <= 3 "
            ' Surname and first name appear in Group By because they are selected without an
            ' aggregate.
            Sql &= " Group By c.Vnd_NroVen,Vnd_Ape,Vnd_Nom "
            Sql &= " Order By 2 " 'Apellido y Nombre
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            Lista.Clear()
            Do While Not rs.EOF
                _cli = New ClienteLst
                If Not SetearValoresRecordsetEntidad(rs, _cli, MsgRet) Then
                    rs.Close()
                    Return False
                End If
                Lista.Add(_cli)
                rs.MoveNext()
            Loop
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Lista de Distribuidores)"
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists the clients whose leader is NroVenLid, each with the total Pd_CanArt of their own
    ''' orders across all periods. Coalesce turns the NULL sum of a client with no orders into 0.
    ''' </summary>
    Public Function GetListaRevendedores(ByVal Mcn As ADODB.Connection, ByRef Lista As List(Of ClienteLst), ByVal NroVenLid As Long, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim _cli As ClienteLst = Nothing
        Try
            If ModoConexion = 1 Then
                Sql = "Select c.Vnd_NroVen,Vnd_Ape + ' ' + Vnd_Nom as Cliente,Coalesce(Sum(Pd_CanArt),0) as Cantidad "
            Else
                Sql = "Select c.Vnd_NroVen,CONCAT(Vnd_Ape , ' ' , Vnd_Nom) as Cliente,Coalesce(Sum(Pd_CanArt),0) as Cantidad "
            End If
            Sql &= " From clientes c Left Join pedido p On c.Vnd_NroVen = p.Vnd_NroVen "
            Sql &= " Where c.NroVenLid = " & NroVenLid
            Sql &= " Group By c.Vnd_NroVen,Vnd_Ape,Vnd_Nom "
            Sql &= " Order By 2 " 'Apellido y Nombre
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            Lista.Clear()
            Do While Not rs.EOF
                _cli = New ClienteLst
                If Not SetearValoresRecordsetEntidad(rs, _cli, MsgRet) Then
                    rs.Close()
                    Return False
                End If
                Lista.Add(_cli)
                rs.MoveNext()
            Loop
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Lista de Distribuidores)"
            Return False
        End Try
    End Function
#End Region
#Region "Movimientos"
    ''' <summary>
    ''' Counts the pedido rows of the current period NumPerActual that belong to NroVen at the given
    ''' level. The manager, distributor and leader levels match on the corresponding upline column,
    ''' and level 4 matches the order's own Vnd_NroVen. Nivel must be one of these four values,
    ''' because the And clauses assume a Where was added. There is no Try, so a database error
    ''' reaches the caller; inside the move methods, that caller's Catch rolls the transaction back.
    ''' </summary>
    Public Function CantidadPedidosPendientes(ByVal Mcn As ADODB.Connection, ByVal NroVen As Long, ByVal Nivel As Integer, Optional ByVal SoloSinEmpaquetar As Boolean = True) As Long
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim Cantidad As Long = 0
        Sql = "Select Count(*) as Pedidos From pedido "
        Select Case Nivel
            Case Niveles.NvGerencia 'Gerente
                Sql &= " Where NroVenGer = " & NroVen
            Case Niveles.NvDistribuidor 'Distribuidor
                Sql &= " Where NroVenDis = " & NroVen
            Case Niveles.NvLiderasGrupo 'Lider
                Sql &= " Where NroVenLid = " & NroVen
            Case 4 'Revendedor
                Sql &= " Where Vnd_NroVen = " & NroVen
        End Select
        Sql &= " And NumPer = " & NumPerActual
        ' With SoloSinEmpaquetar, only orders with nropaq = 0 are counted.
        If SoloSinEmpaquetar Then Sql &= " And nropaq = 0 "
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(Sql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
        ' Count(*) always returns exactly one row, so the field is read without checking
        ' RecordCount.
        Cantidad = rs.Fields("Pedidos").Value
        rs.Close()
        Return Cantidad
    End Function
#End Region
#Region "Grabación"
    ''' <summary>
    ''' Builds an INSERT into movclientes from the MovCliente's properties with
    ''' GenerarSqlInsertEntidad and executes it on Mcn. Because it uses the same connection, the row
    ''' is part of any transaction the caller has open. A generation failure keeps the helper's
    ''' message and adds this context tag.
    ''' </summary>
    Public Function NewGrabarMovimiento(ByVal Mcn As ADODB.Connection, ByRef _MovCli As MovCliente, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Try
            If Not GenerarSqlInsertEntidad("movclientes", _MovCli, Sql, MsgRet, "Mov_id") Then
                MsgRet = MsgRet + vbCrLf + "(Grabar Movimiento de Clientes)"
                Return False
            End If
            Mcn.Execute(Sql)
            Return True
        Catch ex As Exception
            MsgRet = ex.Message + vbCrLf + "(Grabar Movimiento de Clientes)"
            Return False
        End Try
    End Function
#End Region
#Region "Movimientos"
    ''' <summary>
    ''' Demotes leader NroVen to reseller (Nv_id 4). Its distributor becomes the leader of the
    ''' former leader itself, of every client that had it as leader, and of their current-period
    ''' orders. Every change happens in one transaction: a "C" movement is recorded for each
    ''' affected client and a "B" movement for the demoted leader, and a failure or the user
    ''' answering No undoes everything.
    ''' </summary>
    Public Function BajarLider(ByVal Mcn As ADODB.Connection, ByVal NroVen As Long, ByRef MsgRet As String, Optional ByVal SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim RsP As ADODB.Recordset = New ADODB.Recordset
        Dim TransActiva As Boolean = False
        Dim NroVenGer As Long = 0, NroVenLid As Long = 0, NroVenDis As Long = 0, Nv_id As Long = 0
        Dim TipoDoc As String = "", NroDoc As String = ""
        Dim Cantidad As Long = 0, Existen As Long = 0
        Dim Respuesta As Integer = 0
        Dim Mnsj As String = ""
        Dim Mov As MovCliente = Nothing
        Try
            ' The NroVenDis obtained here becomes the new leader number used in every update
            ' below.
            Call EstructuraCliente(NroVen, NroVenGer, NroVenDis, NroVenLid, Nv_id)
            ' The distributor's document type and number are what TipoDocLid and NroDocLid are set
            ' to below.
            Call GetValoresDocumentoCliente(Mcn, NroVenDis, TipoDoc, NroDoc, "")
            ' TransActiva records that a transaction is open, so the Catch rolls back only when
            ' BeginTrans has actually run.
            Mcn.BeginTrans()
            TransActiva = True
            'Cambiar el nrovenlid y cambiar el Nv_id = 4
            Sql = "Update clientes Set "
            Sql &= " NroVenLid = " & NroVenDis
            Sql &= ",TipoDocLid = '" & TipoDoc & "'"
            Sql &= ",NroDocLid = " & NroDoc
            Sql &= ",Nv_id = 4 " 'Lo paso a Revendedor
            Sql &= ",vnd_modif = 1 "
            Sql &= " Where Vnd_NroVen = " & NroVen
            Mcn.Execute(Sql)
            'Primero, busco los clientes a moverles el Lider
            Sql = "Select vnd_nroven,nrovenger,nrovendis,nrovenlid from clientes "
            Sql &= " Where NroVenLid = " & NroVen
            RsP.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            RsP.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' A movement is written for each downline client before its row changes, so the old
            ' values still come from the row. For example, client 2050 under leader 1200 and
            ' distributor 300 gets old leader 1200 and new leader 300.
            Do While Not RsP.EOF
                Mov = New MovCliente
                Mov.Vnd_NroVen = RsP.Fields("vnd_nroven").Value
                Mov.NroVenLid = NroVen
                Mov.NroVenDis = RsP.Fields("nrovendis").Value
                Mov.NroVenGer = RsP.Fields("nrovenger").Value
                Mov.Nv_id = 4
                Mov.Tip_Mov = "C" 'Es un cambio
                Mov.NroVenLidNew = RsP.Fields("nrovendis").Value 'Su Distribuidor
                Mov.NroVenDisNew = RsP.Fields("nrovendis").Value
                Mov.NroVenGerNew = RsP.Fields("nrovenger").Value
                Mov.Nv_id_New = 4
                Mov.Fecha = FechaServer()
                Mov.NumPer = NumPerActual
                ' If one movement fails, the recordset is closed and every change made so far,
                ' including the leader's own row, is rolled back.
                If Not NewGrabarMovimiento(Mcn, Mov, MsgRet) Then
                    RsP.Close()
                    Mcn.RollbackTrans()
                    Return False
                End If
                RsP.MoveNext()
            Loop
            RsP.Close()
            'Actualizar los clientes que se caen de línea con este lider
            Sql = "Update clientes Set "
            Sql &= " NroVenLid = " & NroVenDis
            Sql &= ",TipoDocLid = '" & TipoDoc & "'"
            Sql &= ",NroDocLid = " & NroDoc
            Sql &= ",vnd_modif = 1 "
            Sql &= " Where NroVenLid = " & NroVen
            Mcn.Execute(Sql)
            ' The count uses the leader level, so it counts current-period orders whose NroVenLid
            ' is NroVen.
            Cantidad = CantidadPedidosPendientes(Mcn, NroVen, Niveles.NvLiderasGrupo, SoloSinEmpaquetar) 'Como era Lider
            If Cantidad > 0 Then
                Mnsj = "El Lider " & GetNombreCliente(NroVen) & " tiene pedidos en el periodo actual que serán movidos a la nueva estructura."
                Mnsj &= vbCrLf
                Mnsj &= "¿Desea continuar de todos modos?"
                ' The transaction stays open while the dialog waits for the user; No rolls back
                ' the client updates already made.
                Respuesta = MsgBox(Mnsj, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Control de pedidos")
                If Respuesta = MsgBoxResult.No Then
                    Mcn.RollbackTrans()
                    Return False
                End If
                ' The leader's own orders move to the distributor and are marked Nv_id 4. The next
                ' statement covers the remaining orders it led, which keep their Nv_id.
                Sql = "Update pedido Set "
                Sql &= " NroVenLid = " & NroVenDis
                Sql &= ",Nv_id = 4 "
                Sql &= " Where Vnd_NroVen = " & NroVen
                Sql &= " And NumPer = " & NumPerActual
                If SoloSinEmpaquetar Then Sql &= " And nropaq = 0"
                Mcn.Execute(Sql)
                'Estos son pedidos del Lider,llevados a Revendedor
                Sql = "Update pedido Set "
                Sql &= " NroVenLid = " & NroVenDis
                Sql &= " Where NroVenLid = " & NroVen
                Sql &= " And NumPer = " & NumPerActual
                If SoloSinEmpaquetar Then Sql &= " And nropaq = 0"
                Mcn.Execute(Sql)
            End If
            ' The movement for the leader itself records old level leader and new level 4, with
            ' the distributor as both new leader and new distributor.
            Mov = New MovCliente
            Mov.Vnd_NroVen = NroVen
            Mov.NroVenLid = NroVenLid
            Mov.NroVenDis = NroVenDis
            Mov.NroVenGer = NroVenGer
            Mov.Nv_id = Niveles.NvLiderasGrupo 'Lider
            Mov.Tip_Mov = "B" 'Es una baja
            Mov.NroVenLidNew = NroVenDis
            Mov.NroVenDisNew = NroVenDis
            Mov.NroVenGerNew = NroVenGer
            Mov.Nv_id_New = 4
            Mov.Fecha = FechaServer()
            Mov.NumPer = NumPerActual
            If Not NewGrabarMovimiento(Mcn, Mov, MsgRet) Then
                Mcn.RollbackTrans()
                Return False
            End If
            ' The commit happens before GrabarTablaLog, so the log call runs outside the
            ' transaction. Detalle reads, for example, "NroLid = 1200 SoloSinEmpaquetar SI".
            Mcn.CommitTrans()
            TransActiva = False
            Accion = "Bajar Lider"
            Detalle = "NroLid = " & NroVen
            If SoloSinEmpaquetar Then
                Detalle &= " SoloSinEmpaquetar SI"
            Else
                Detalle &= " SoloSinEmpaquetar NO"
            End If
            Call GrabarTablaLog(Accion, Detalle)
            Return True
        Catch ex As Exception
            If TransActiva Then
                Mcn.RollbackTrans()
            End If
            MsgRet = ex.Message & vbCrLf & "(Movimiento de clientes)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Promotes reseller NroVen to leader: its row becomes its own leader with Nv_id 3, and its
    ''' current-period orders follow. With MoverPresentados, every reseller whose Vnd_NroVen_Ini is
    ''' NroVen is moved under it through MoverRevendedor inside the same transaction. An "S"
    ''' movement is then recorded and the transaction is committed and logged.
    ''' </summary>
    Public Function SubirRevendedor(ByVal Mcn As ADODB.Connection, ByVal NroVen As Long, ByRef MsgRet As String, Optional ByVal MoverPresentados As Boolean = False, Optional ByVal SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim TransActiva As Boolean = False
        Dim NroVenGer As Long = 0, NroVenLid As Long = 0, NroVenDis As Long = 0, Nv_id As Long = 0
        Dim Cantidad As Long = 0, Existen As Long = 0
        Dim Respuesta As Integer
        Dim Mnsj As String
        Dim Mov As MovCliente = Nothing
        Try
            Call EstructuraCliente(NroVen, NroVenGer, NroVenDis, NroVenLid, Nv_id)
            Mcn.BeginTrans()
            TransActiva = True
            'Cambiar el nrovenlid y cambiar el Nv_id 
            Sql = "Update clientes Set "
            Sql &= " NroVenLid = " & NroVen 'Es el Lider
            Sql &= ",Nv_id = 3 " 'Pasa a Lider
            ' tipodoc and nrodoc are column names here, so the row's own document is copied into
            ' its leader document columns inside the database, with no value read into VB.
            Sql &= ",TipoDocLid = tipodoc"
            Sql &= ",NroDocLid = nrodoc"
            Sql &= ",vnd_modif = 1 "
            Sql &= " Where Vnd_NroVen = " & NroVen
            Mcn.Execute(Sql)
            ' Level 4 counts the orders whose Vnd_NroVen is NroVen.
            Cantidad = CantidadPedidosPendientes(Mcn, NroVen, 4, SoloSinEmpaquetar)
            If Cantidad > 0 Then
                Mnsj = "El Revendedor " & GetNombreCliente(NroVen) & " tiene pedidos en el período actual que serán movidos a la nueva estructura."
                Mnsj &= vbCrLf
                Mnsj &= "¿Desea continuar de todos modos?"
                Respuesta = MsgBox(Mnsj, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Control de pedidos")
                If Respuesta = MsgBoxResult.No Then
                    Mcn.RollbackTrans()
                    Return False
                End If
                Sql = "Update pedido Set "
                Sql &= " NroVenLid = " & NroVen
                ' Promoted orders are marked Nv_id 3 along with the new leader number.
                Sql &= ",Nv_id = 3 " 'Lider
                Sql &= " Where Vnd_NroVen = " & NroVen
                Sql &= " And NumPer = " & NumPerActual
                If SoloSinEmpaquetar Then Sql &= " And nropaq = 0 "
                Mcn.Execute(Sql)
            End If
            If MoverPresentados Then
                'Actualizo los presentados por este revendedor
                Sql = "Select Vnd_NroVen From clientes "
                Sql &= " Where Vnd_NroVen_Ini = " & NroVen
                Sql &= " And Nv_id = 4 " 'Revendedor
                rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
                rs.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
                Do While Not rs.EOF
                    ' ConTransaccion False stops MoverRevendedor from beginning or committing its
                    ' own transaction, so its work joins this one. When it fails, the rollback
                    ' happens here. Each moved reseller that has pending orders shows its own
                    ' confirmation dialog.
                    If Not MoverRevendedor(Mcn, rs.Fields("Vnd_NroVen").Value, NroVen, MsgRet, False, SoloSinEmpaquetar) Then
                        rs.Close()
                        Mcn.RollbackTrans()
                        Return False
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            Mov = New MovCliente
            Mov.Vnd_NroVen = NroVen
            Mov.NroVenLid = NroVenLid
            Mov.NroVenDis = NroVenDis
            Mov.NroVenGer = NroVenGer
            ' The movement records old level 4 and new level NvLiderasGrupo, with NroVen as the
            ' new leader.
            Mov.Nv_id = 4 'Sube de Revendedor a Lider
            Mov.Tip_Mov = "S" 'Es una subida
            Mov.NroVenLidNew = NroVen
            Mov.NroVenDisNew = NroVenDis
            Mov.NroVenGerNew = NroVenGer
            Mov.Nv_id_New = Niveles.NvLiderasGrupo
            Mov.Fecha = FechaServer()
            Mov.NumPer = NumPerActual
            If Not NewGrabarMovimiento(Mcn, Mov, MsgRet) Then
                Mcn.RollbackTrans()
                Return False
            End If
            Mcn.CommitTrans()
            TransActiva = False
            Accion = "Subir revendedor"
            Detalle = "NroVen = " & NroVen
            If SoloSinEmpaquetar Then
                Detalle &= " - SoloSinEmpaquetar = SI"
            Else
                Detalle &= " - SoloSinEmpaquetar = NO"
            End If
            Call GrabarTablaLog(Accion, Detalle)
            Return True
        Catch ex As Exception
            If TransActiva Then
                Mcn.RollbackTrans()
            End If
            MsgRet = ex.Message & vbCrLf & "(Subir Revendedor)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts reseller NroVen under NewLider. It copies the new leader's manager and distributor
    ''' numbers, the document type and number of the new leader, distributor and manager, and the
    ''' new leader's Div_id. It then moves current-period orders after confirmation and records a
    ''' "C" movement holding old and new structure. The old structure is read before any update so
    ''' the movement can record it.
    ''' </summary>
    Public Function MoverRevendedor(ByVal Mcn As ADODB.Connection, ByVal NroVen As Long, ByVal NewLider As Long, ByRef MsgRet As String, Optional ByVal ConTransaccion As Boolean = True, Optional ByVal SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim TransActiva As Boolean = False
        Dim NroVenGerOld As Long = 0, NroVenDisOld As Long = 0, NroVenLidOld As Long = 0
        Dim NroVenGerNew As Long = 0, NroVenDisNew As Long = 0, NroVenLidNew As Long = 0
        Dim NewDivId As Long = 0, TipoDocLidNew As String = "", NroDocLidNew As String = ""
        Dim TipoDocDisNew As String = "", NroDocDisNew As String = ""
        Dim TipoDocGerNew As String = "", NroDocGerNew As String = ""
        Dim Cantidad As Long = 0
        Dim Respuesta As Integer = 0
        Dim Mnsj As String = ""
        Dim Mov As MovCliente = Nothing
        Try
            'Tomo los datos actuales
            Call EstructuraCliente(NroVen, NroVenGerOld, NroVenDisOld, NroVenLidOld, 0)
            'Tomo los datos del Nuevo Lider
            Call EstructuraCliente(NewLider, NroVenGerNew, NroVenDisNew, NroVenLidNew, 0)
            ' The new leader's distributor and manager numbers from the previous call select whose
            ' document values are fetched in the next two lines.
            Call GetValoresDocumentoCliente(Mcn, NewLider, TipoDocLidNew, NroDocLidNew, "")
            Call GetValoresDocumentoCliente(Mcn, NroVenDisNew, TipoDocDisNew, NroDocDisNew, "")
            Call GetValoresDocumentoCliente(Mcn, NroVenGerNew, TipoDocGerNew, NroDocGerNew, "")
            ' The new leader's Div_id is read through a parameterized query and then written onto
            ' the moved reseller.
            NewDivId = Comando(Mcn, "Select Div_id From clientes Where Vnd_NroVen = ?", NewLider).Execute().Fields(0).Value
            ' When ConTransaccion is False, no transaction is begun here; the caller must already
            ' have one open on Mcn, as SubirRevendedor does.
            If ConTransaccion Then
                Mcn.BeginTrans()
                TransActiva = True
            End If
            Sql = "Update clientes Set "
            Sql &= " NroVenGer = " & NroVenGerNew
            Sql &= ",NroVenDis = " & NroVenDisNew
            Sql &= ",NroVenLid = " & NewLider
            Sql &= ",Div_id = " & NewDivId
            Sql &= ",TipoDocLid = '" & TipoDocLidNew & "'"
            Sql &= ",NroDocLid = " & NroDocLidNew
            Sql &= ",TipoDocDis = '" & TipoDocDisNew & "'"
            Sql &= ",NroDocDis = " & NroDocDisNew
            Sql &= ",TipoDocGer = '" & TipoDocGerNew & "'"
            Sql &= ",NroDocGer = " & NroDocGerNew
            Sql &= ",vnd_modif = 1 "
            Sql &= " Where Vnd_NroVen = " & NroVen
            Mcn.Execute(Sql)
            Cantidad = CantidadPedidosPendientes(Mcn, NroVen, 4, SoloSinEmpaquetar)
            If Cantidad > 0 Then
                Mnsj = "El Revendedor " & GetNombreCliente(NroVen) & " tiene pedidos del periodo actual que serán movidos a la nueva estructura."
                Mnsj &= vbCrLf
                Mnsj &= "¿Desea continuar de todos modos?"
                Respuesta = MsgBox(Mnsj, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Control de pedidos")
                If Respuesta = MsgBoxResult.No Then
                    ' Only a transaction this method began is rolled back. When the method runs
                    ' nested, returning False leaves the rollback to the caller.
                    If ConTransaccion Then Mcn.RollbackTrans()
                    Return False
                End If
                ' Orders take the new manager, distributor and leader numbers; Nv_id is not
                ' changed, since the reseller stays at level 4.
                Sql = "Update pedido Set "
                Sql &= " NroVenGer = " & NroVenGerNew
                Sql &= ",NroVenDis = " & NroVenDisNew
                Sql &= ",NroVenLid = " & NewLider
                Sql &= " Where Vnd_NroVen = " & NroVen
                Sql &= " And NumPer = " & NumPerActual
                If SoloSinEmpaquetar Then Sql &= " And nropaq = 0 "
                Mcn.Execute(Sql)
            End If
            Mov = New MovCliente
            Mov.Vnd_NroVen = NroVen
            Mov.NroVenLid = NroVenLidOld
            Mov.NroVenDis = NroVenDisOld
            Mov.NroVenGer = NroVenGerOld
            Mov.Nv_id = 4
            Mov.Tip_Mov = "C"
            Mov.NroVenLidNew = NewLider
            Mov.NroVenDisNew = NroVenDisNew
            Mov.NroVenGerNew = NroVenGerNew
            Mov.Nv_id_New = 4
            Mov.Fecha = FechaServer()
            Mov.NumPer = NumPerActual
            If Not NewGrabarMovimiento(Mcn, Mov, MsgRet) Then
                If ConTransaccion Then Mcn.RollbackTrans()
                Return False
            End If
            If ConTransaccion Then Mcn.CommitTrans()
            ' TransActiva is cleared in both modes, so a later exception in the log call never
            ' triggers a rollback.
            TransActiva = False
            Accion = "Cambiar Rev de Lider"
            Detalle = "NroVen = " & NroVen
            If SoloSinEmpaquetar Then
                Detalle &= " - SoloSinEmpaquetar = SI"
            Else
                Detalle &= " - SoloSinEmpaquetar = NO"
            End If
            Call GrabarTablaLog(Accion, Detalle)

            Return True
        Catch ex As Exception
            ' In nested mode TransActiva is never True, so errors are only reported through MsgRet
            ' and the False result.
            If TransActiva Then Mcn.RollbackTrans()
            MsgRet = ex.Message & vbCrLf & "Mover revendedor"
            Return False
        End Try
    End Function

#End Region
#Region "Reportes"
    ''' <summary>
    ''' Prints the structure diagram. The main recordset holds vt_clientes rows with Nv_id up to 2.
    ''' A manager gets its own tree, optionally narrowed to one distributor; any other user gets the
    ''' rows whose NroVenDis is CliActual. A second recordset holds rows with Nv_id up to 3 under
    ''' the same scope and feeds the Est_Lideres.rpt subreport, and both go to ImprimirConRecordset.
    ''' </summary>
    Public Function ImprimirEsquemaestructura(ByVal Mcn As ADODB.Connection, ByRef MsgRet As String, Optional ByVal NroVenDis As Long = 0, Optional ByVal ByN As Boolean = False) As Boolean
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim rsSubRep As New ADODB.Recordset
        Dim Nombres_SubRepts(0) As String
        Dim Valores_SubReps(0) As Object
        Dim RptName As String = ""
        Try
            If CliActual.Nv_id = Niveles.NvGerencia Then 'Gerente
                Sql = "Select va.NroVenger as NroGer ,va.Gerente "
                Sql &= ",va.NroVenDis as NroDis,va.Distribuidor "
                Sql &= ",va.Localidad "
                Sql &= ",'' as IniciadoPor "
                Sql &= ",0 as NroGerMadre "
                Sql &= ",'' As GerMadre "
                Sql &= " From vt_clientes va "
                Sql &= " Where va.Nv_id <= 2 "
                Sql &= " And va.NroVenGer = " & CliActual.Vnd_NroVen
                ' NroVenDis 0 means every distributor of the manager. The argument is ignored for
                ' users who are not managers.
                If NroVenDis <> 0 Then Sql &= " And va.NroVenDis = " & NroVenDis
            Else
                Sql = "Select va.NroVenGer as NroGer ,va.Gerente "
                Sql &= ",va.NroVenDis as NroDis,va.Distribuidor "
                Sql &= ",va.Localidad "
                Sql &= ",'' as IniciadoPor "
                Sql &= ",0 as NroGerMadre "
                Sql &= ",'' As GerMadre "
                Sql &= " From vt_clientes va "
                Sql &= " Where va.Nv_id <= 2 "
                Sql &= " And va.NroVenDis = " & CliActual.Vnd_NroVen
            End If
            rs2.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs2.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            'Traigo los lideres
            If ModoConexion = 1 Then
                Sql = "Select NroVenGer,NroVenDis,NroVenLid,Vnd_Ape + ' '+Vnd_Nom as Lider"
            Else
                Sql = "Select NroVenGer,NroVenDis,NroVenLid,CONCAT(Vnd_Ape , ' ', Vnd_Nom) as Lider"
            End If
            ' This filter repeats the scope of the main query, so the subreport holds leaders from
            ' the same part of the tree.
            Sql &= " From clientes Where Nv_id <= 3 "
            If CliActual.Nv_id = Niveles.NvGerencia Then 'Gerente
                Sql &= " And NroVenGer = " & CliActual.Vnd_NroVen
                If NroVenDis <> 0 Then Sql &= " And NroVenDis = " & NroVenDis
            Else
                Sql &= " And NroVenDis = " & CliActual.Vnd_NroVen
            End If
            rsSubRep.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rsSubRep.Open(Sql, Mcn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            ' Subreport names and recordsets are paired by array index; both arrays have one slot,
            ' index 0.
            Valores_SubReps(0) = rsSubRep
            Nombres_SubRepts(0) = "Est_Lideres.rpt"
            ' ByN chooses the report file ending in ByN.rpt. Both files are read from the Reportes
            ' folder under the application's startup path.
            If ByN = False Then
                RptName = Application.StartupPath & "\Reportes\Est_GerDistrib.rpt"
            Else
                RptName = Application.StartupPath & "\Reportes\Est_GerDistribByN.rpt"
            End If
            Return ImprimirConRecordset(RptName, rs2, 1, "PREVIEW", MsgRet, Nombres_SubRepts, Valores_SubReps, "")
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Esquema de estructura)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Searches clients for a grid. NroCli 0 searches by a name prefix. A number below 1000000 is
    ''' matched as a client number, and 1000000 or more as a document number: 4521 matches
    ''' vnd_Nroven, and 30111222 matches nrodoc. The inner join to the leader row keeps only clients
    ''' whose leader row exists. Lista is replaced by a new list, and True or False is returned
    ''' through the Object result.
    ''' </summary>
    Public Function GetListaClientes(Mcn As ADODB.Connection, ByRef Lista As List(Of Cliente), ApeNom As String, NroCli As Long, ByRef MsgRet As String, Optional ByVal Motor As Integer = 1) As Object
        Dim _cliente As Cliente = Nothing
        Dim Sql As String = ""
        Dim rs As New ADODB.Recordset
        Try
            Lista = New List(Of Cliente)
            If Motor = 1 Then
                'MSSQL
                Sql = "Select c.*,c2.Vnd_Ape + ' ' + c2.Vnd_Nom as Lider,coalesce(loc_Desc,'') as Loc_Desc "
                Sql &= vbCrLf
                Sql &= " from clientes c inner join clientes c2 on c.nrovenlid = c2.vnd_nroven"
                Sql &= vbCrLf
                Sql &= " Left Join Localidad l On c.prv_id = l.prv_id and c.loc_id = l.loc_id "
                Sql &= vbCrLf
                ' In this branch an empty ApeNom with NroCli 0 adds no Where, so every client is
                ' returned, and no level filter from CliActual is applied.
                If NroCli = 0 Then
                    If ApeNom <> "" Then Sql &= " Where c.Vnd_Ape + ' ' + c.Vnd_Nom like '" & EscaparSql(ApeNom) & "%'"
                Else
                    If NroCli < 1000000 Then
                        Sql &= " Where c.vnd_Nroven = " & NroCli
                    Else
                        Sql &= " Where c.nrodoc = " & NroCli
                    End If
                End If
                Sql &= vbCrLf
                Sql &= " Order by c.Vnd_Ape,c.Vnd_Nom"
            Else
                'MySql
                Sql = "Select c.*,concat(c2.Vnd_Ape , ' ' , c2.Vnd_Nom) as Lider "
                Sql &= vbCrLf
                Sql &= " from clientes c inner join clientes c2 on c.nrovenlid = c2.vnd_nroven"
                Sql &= vbCrLf
                Sql &= " Left Join Localidad l On c.prv_id = l.prv_id and c.loc_id = l.loc_id "
                Sql &= vbCrLf
                ' Here the Where is always present; an empty ApeNom gives like '%', which matches
                ' every row whose concatenated name is not NULL.
                If NroCli = 0 Then
                    Sql &= " Where concat(c.Vnd_Ape , ' ' , c.Vnd_Nom) like '" & EscaparSql(ApeNom) & "%'"
                Else
                    If NroCli < 1000000 Then
                        Sql &= " Where c.vnd_Nroven = " & NroCli
                    Else
                        Sql &= " Where c.nrodoc = " & NroCli
                    End If
                End If
                Sql &= vbCrLf
                ' The level filter starts with "and" because this branch always has a Where. A
                ' level other than the three handled adds no filter.
                Select Case CliActual.Nv_id
                    Case Niveles.NvGerencia 'Gerente
                        Sql &= " and c.nrovenger = " & CliActual.Vnd_NroVen
                    Case Niveles.NvDistribuidor 'Distribuidor
                        Sql &= " and c.nrovendis = " & CliActual.Vnd_NroVen
                    Case Niveles.NvLiderasGrupo 'Lider
                        Sql &= " and c.nrovenlid = " & CliActual.Vnd_NroVen
                End Select
                Sql &= vbCrLf
                Sql &= " Order by c.Vnd_Ape,c.Vnd_Nom"
            End If

            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(Sql, Cn, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockUnspecified)
            Do While Not rs.EOF
                _cliente = New Cliente
                ' Each row becomes a new Cliente through the shared mapper; a mapping failure
                ' returns False with MsgRet filled by the helper.
                If Not SetearValoresRecordsetEntidad(rs, _cliente, MsgRet) Then Return False
                Lista.Add(_cliente)
                rs.MoveNext()
            Loop
            rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener Lista de clientes)"
            Return False
        End Try
    End Function
#End Region

End Class
