Public Class dtArticulo
    ''' <summary>
    ''' Crea un Articulo con los datos del Recordset indicado
    ''' </summary>
    ''' <param name="R">Recordset deseado</param>
    ''' <returns>Articulo en caso de exito</returns>
    Private Function GetArticuloFromRecordSet(ByVal R As ADODB.Recordset) As Articulo
        ''Creando El Artículo
        Dim NwArticulo As New Articulo(R.Fields("Art_id").Value, R.Fields("Tp_id").Value, R.Fields("Art_Desc").Value, R.Fields("Art_Precio").Value, R.Fields("Cat_id").Value, R.Fields("Und50").Value, R.Fields("Art_CatLg").Value)

        Return NwArticulo
    End Function
#Region "Funciones SELECT"
    ''' <summary>
    ''' Devuelve un Artículo en base al código indicado y en caso de exito True, Saca del error
    ''' </summary>
    ''' <param name="Mcn">Conexión con la base de Datos</param>
    ''' <param name="Codigo">Codigo del articulo</param>
    ''' <param name="_Articulo">Articulo devuelto</param>
    ''' <param name="MsgRet">Mensaje de retorno</param>
    ''' <returns>True en caso de exito</returns>
    Public Function GetArticuloPorID(ByVal Mcn As ADODB.Connection, ByVal Codigo As String, ByRef _Articulo As Articulo, ByRef MsgRet As String) As Boolean
        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Dim Cont As Int32 = 0
        Try
            Sql = "SELECT * FROM articulo WHERE Art_id = ?"
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Mcn
            Cmd.CommandText = Sql
            ' ADO rejects a variable-length parameter of size 0, so the size is at least 1. A
            ' Codigo of Nothing is sent as an empty string.
            Cmd.Parameters.Append(Cmd.CreateParameter("Art_id", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(Codigo)), If(Codigo, "")))
            ' A client-side static cursor is what makes RecordCount below give the real row count;
            ' other cursor types can report -1, and then a found article would be taken as not
            ' found.
            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            If R.RecordCount > 0 Then
                _Articulo = Nothing
                ' If several rows share the code, only the first one is used.
                _Articulo = GetArticuloFromRecordSet(R)
            Else
                ' On this path, and on errors, _Articulo is left as the caller passed it.
                MsgRet = "No se encontró un artículo para el código " & Codigo
                R.Close()
                Return False
            End If
            R.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Get Artículo)"
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Devuelve una lista de Codigos de articulos existentes en la base de datos
    ''' </summary>
    ''' <param name="Mcn">Conexión con la base de Datos</param>
    ''' <remarks>La lista contedrá solo los códidos de artículos</remarks>
    Public Function GetListaCodigos(ByVal Mcn As ADODB.Connection, Optional SoloUnd50 As Boolean = False) As List(Of String)
        Dim ListaCodigos As New List(Of String)
        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Dim Codigo As String = ""
        Try
            Sql = "Select Art_id From articulo "
            'Filtrando por la Unidad de 50 Cajas 
            If SoloUnd50 = True Then
                Sql &= " Where und50 = 1 "
            End If
            Sql &= " Order By Art_id ASC "
            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

            While Not R.EOF
                ' Column 0 is Art_id, the only column selected.
                Codigo = R.Fields(0).Value
                ListaCodigos.Add(Codigo)
                R.MoveNext()
            End While
            R.Close()
            Return ListaCodigos
        Catch ex As Exception
            ' Errors reach the caller, so a failure is not taken for an empty table.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Devuele una lista con todos los items de la tabla
    ''' </summary>
    ''' <param name="Mcn">Conexión con la base de Datos</param>
    Public Function GetListaRegistros(ByVal Mcn As ADODB.Connection, Optional SoloUnd50 As Boolean = False) As List(Of Articulo)
        Dim ListaArticulos As New List(Of Articulo)
        Dim ArtAux As Articulo = Nothing
        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Try
            Sql = "Select * From articulo "
            ' Offers are always excluded here, unlike GetListaCodigos, which lists them too.
            Sql &= " Where art_esoferta = 0"
            'Filtrando por la Unidad de 50 Cajas 
            If SoloUnd50 = True Then
                Sql &= " And und50 = 1 "
            End If
            Sql &= " Order By Art_id ASC "
            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            While Not R.EOF

                ArtAux = GetArticuloFromRecordSet(R)
                ListaArticulos.Add(ArtAux)

                R.MoveNext()
            End While
            R.Close()
            Return ListaArticulos
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Devuelve una lista de Articulos que en el campo id, se encuentren que empiecen con el código indicado
    ''' </summary>
    ''' <param name="Mcn">Conexión con la base de Datos</param>
    ''' <param name="Codigo">Codigo del articulo</param>
    ''' <remarks>Nos demuestra los artículos que empiezen por el Código  Ejemplo: Codigo = 4321, nos devuelve todos los artículos que empiecen por 4321</remarks>
    Public Function BuscarArticulosPorFiltro(ByVal Mcn As ADODB.Connection, ByVal Codigo As String) As List(Of Articulo)
        Dim Lista As New List(Of Articulo)
        Dim Articulo As Articulo = Nothing
        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Try
            Sql = "SELECT * FROM Articulo WHERE Art_id LIKE ? "
            Sql &= "ORDER BY Art_id ASC"
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = Mcn
            Cmd.CommandText = Sql
            ' The size is one more than the prefix because of the appended "%". For example,
            ' "4321" becomes "4321%" with size 5. An empty or Nothing prefix sends just "%", which
            ' matches every article. Any "%" or "_" inside Codigo also acts as a wildcard.
            Cmd.Parameters.Append(Cmd.CreateParameter("Art_id", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(Codigo) + 1, Codigo & "%"))
            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            While Not R.EOF
                Articulo = GetArticuloFromRecordSet(R)
                Lista.Add(Articulo)
                R.MoveNext()
            End While

            R.Close()
            Return Lista
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

End Class
