''' <summary>
''' Provides generic lookup, save and delete operations over two-column catalog tables through ADO,
''' finding out at run time which column holds the code and which the description.
''' ObtenerNombresCampos reads a table's first two columns from SysColumns. Most methods that take a
''' table name call it first and then build their SQL by concatenation, so they assume the first
''' column is a numeric code and the second a text description. Results travel as Genericos objects
''' or lists, which CargarCombo binds to a ComboBox. Error handling differs by method: some return
''' False with MsgRet, some swallow errors and some let them propagate.
''' </summary>
Public Class dtGenerico

    ''' <summary>
    ''' Returns the first column of Tabla as the code column and the second as the description
    ''' column. A table with fewer than two columns, or a name Object_id cannot resolve, leaves the
    ''' recordset at EOF, and reading Fields then raises an error to the caller.
    ''' </summary>
    Private Sub ObtenerNombresCampos(ByVal Mcn As ADODB.Connection, ByVal Tabla As String,
                                     ByRef CampoId As String, ByRef CampoDesc As String)
        Dim Sql As String = ""
        Dim Rs As New ADODB.Recordset

        Sql = "Select Name as Campo "
        Sql = Sql & " From SysColumns "
        ' Single quotes are doubled because the table name sits inside a SQL string literal passed
        ' to Object_id.
        Sql = Sql & " Where Id = Object_id('" & Replace(Tabla, "'", "''") & "')"
        ' ColId follows column definition order, which is what makes "first column is the code"
        ' hold.
        Sql = Sql & " Order By ColId "

        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        CampoId = Rs.Fields("Campo").Value
        Rs.MoveNext()
        CampoDesc = Rs.Fields("Campo").Value
        Rs.Close()

    End Sub

    ''' <summary>
    ''' Builds the code/description list for a whole table, sorted by description. Any error is
    ''' swallowed and the list built so far is returned. A failed query therefore yields an empty
    ''' list, or only the blank entry when PrimeroNulo is True, and callers cannot tell this from an
    ''' empty table.
    ''' </summary>
    Public Function GetListaRegistros(ByVal Mcn As ADODB.Connection, ByVal Tabla As String, Optional ByVal PrimeroNulo As Boolean = False) As List(Of Genericos)

        Dim ListaGenerica As New List(Of Genericos)
        Dim Regcustom As Genericos = Nothing
        Dim CampoCodigo As String = ""
        Dim CampoNombre As String = ""
        Dim Sql As String = ""
        Dim Rs As New ADODB.Recordset

        Try
            ' The blank entry (code Nothing, empty description) goes first so that a combo can
            ' offer "no selection" at index 0.
            If PrimeroNulo Then
                Regcustom = New Genericos(Nothing, "")
                ListaGenerica.Add(Regcustom)
            End If
            ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoNombre)
            Sql = "Select " & CampoCodigo & " as Codigo," & CampoNombre & " As Descripcion"
            Sql = Sql & " From " & Tabla
            ' Ordinal 2 sorts by the description column without naming it.
            Sql = Sql & " Order By 2 "
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Do While Rs.EOF = False
                Regcustom = New Genericos(Rs.Fields(0).Value, Rs.Fields(1).Value)
                ListaGenerica.Add(Regcustom)
                Rs.MoveNext()
            Loop
            Rs.Close()
            Return ListaGenerica

        Catch ex As Exception

            Return ListaGenerica

        End Try

    End Function

    ''' <summary>
    ''' The query must return the code in column 0 and the description in column 1; column names are
    ''' ignored. A query that fails raises its error to the caller.
    ''' </summary>
    Public Function GetRegistrosPorSql(ByVal Mcn As ADODB.Connection, ByVal Sql As String, Optional ByVal PrimeroNulo As Boolean = False) As List(Of Genericos)

        Dim ListaGenerica As New List(Of Genericos)
        Dim Regcustom As Genericos = Nothing
        Dim Rs As New ADODB.Recordset

        Try
            If PrimeroNulo Then
                Regcustom = New Genericos(Nothing, "")
                ListaGenerica.Add(Regcustom)
            End If
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Do While Rs.EOF = False
                Regcustom = New Genericos(Rs.Fields(0).Value, Rs.Fields(1).Value)
                ListaGenerica.Add(Regcustom)
                Rs.MoveNext()
            Loop
            Rs.Close()
            Return ListaGenerica

        Catch ex As Exception

            ' Throw with no operand rethrows the same exception and keeps its original stack
            ' trace.
            Throw

        End Try
    End Function

    ''' <summary>
    ''' When no row matches, this returns a Genericos holding only what its parameterless
    ''' constructor sets, not Nothing. Errors are not caught. Codigo is concatenated without quotes,
    ''' so the code column must be numeric.
    ''' </summary>
    Public Function GetRegistroPorId(ByVal Mcn As ADODB.Connection, ByVal Codigo As Long, ByVal Tabla As String) As Genericos
        Dim Regcustom As New Genericos
        Dim Sql As String = ""
        Dim Rs As New ADODB.Recordset
        Dim CampoCodigo As String = ""
        Dim CampoNombre As String = ""

        ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoNombre)
        Sql = "Select " & CampoCodigo & " as Codigo, " & CampoNombre & " As Descripcion From " & Tabla
        Sql = Sql & " Where " & CampoCodigo & " = " & Codigo
        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        ' With a client-side static cursor, RecordCount is the real row count, so this test
        ' detects an empty result.
        If Rs.RecordCount > 0 Then
            Regcustom.Codigo = Rs.Fields("Codigo").Value
            Regcustom.Descripcion = Rs.Fields("Descripcion").Value
        End If
        Rs.Close()
        Return Regcustom
    End Function

    ''' <summary>
    ''' Matches the description exactly (=, not LIKE) and can return several rows when descriptions
    ''' repeat. An empty list means no match, and errors propagate.
    ''' </summary>
    Public Function GetRegistrosPorDescripcion(ByVal Mcn As ADODB.Connection, ByVal Descripcion As String, ByVal Tabla As String) As List(Of Genericos)
        Dim ListaGenerica As New List(Of Genericos)
        Dim Regcustom As Genericos = Nothing
        Dim Sql As String = ""
        Dim Rs As New ADODB.Recordset
        Dim CampoCodigo As String = ""
        Dim CampoNombre As String = ""

        ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoNombre)

        Sql = "Select " & CampoCodigo & " as Codigo, " & CampoNombre & " As Descripcion From " & Tabla
        Sql = Sql & " Where " & CampoNombre & " = '" & Replace(Descripcion, "'", "''") & "'"
        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Do While Rs.EOF = False
            Regcustom = New Genericos
            Regcustom.Codigo = Rs.Fields("Codigo").Value
            Regcustom.Descripcion = Rs.Fields("Descripcion").Value
            ListaGenerica.Add(Regcustom)
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return ListaGenerica
    End Function

    ''' <summary>
    ''' Inserts when _Generico.Codigo equals Nothing and otherwise updates the description. On any
    ''' error it returns False, with MsgRet suffixed by the table name.
    ''' </summary>
    Public Function Grabar(ByVal Mcn As ADODB.Connection, ByRef _Generico As Genericos, ByVal Tabla As String, ByRef MsgRet As String) As Boolean
        Dim CampoCodigo As String = ""
        Dim CampoDescripcion As String = ""
        Dim Sql As String = ""

        Try

            ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoDescripcion)

            If _Generico.Codigo = Nothing Then
                ' The new code is written into the caller's object before the insert runs, so the
                ' caller sees it after success. If Execute fails, the object still holds that
                ' code.
                _Generico.Codigo = ProximoId(Mcn, CampoCodigo, Tabla, "", -1)
                Sql = "Insert Into " & Tabla
                Sql = Sql & "(" & CampoCodigo & "," & CampoDescripcion & ")"
                Sql = Sql & " Values("
                Sql = Sql & _Generico.Codigo
                Sql = Sql & ",'" & Replace(_Generico.Descripcion, "'", "''") & "'"
                Sql = Sql & ")"

            Else
                Sql = "Update " & Tabla & " Set "
                Sql = Sql & CampoDescripcion & " = '" & Replace(_Generico.Descripcion, "'", "''") & "'"
                ' Only the description is updated, and the code only identifies the row. An update
                ' that matches no row still returns True.
                Sql = Sql & " Where " & CampoCodigo & " = " & _Generico.Codigo
            End If
            Mcn.Execute(Sql)
            Return True

        Catch ex As Exception

            MsgRet = ex.Message & vbCrLf & "(Grabar " & Tabla & ")"
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Shows FrmABMGenerico modally for Tabla and hands back whatever the form left in RegGenerico.
    ''' True only means no exception occurred while the dialog was shown, not that a record was
    ''' saved.
    ''' </summary>
    Public Function AltaRegistro(ByVal Mcn As ADODB.Connection, ByVal Tabla As String, ByRef _Generico As Genericos,
                                 ByRef MsgRet As String, Optional ByVal GenerarCodigo As Boolean = False) As Boolean
        Dim F As New FrmABMGenerico

        Try
            F.Tabla = Tabla
            F.CerrarAlGrabar = True
            F.GenerarCodigo = GenerarCodigo
            F.ShowDialog()
            _Generico = F.RegGenerico
            F.Dispose()
            Return True

        Catch ex As Exception
            MsgRet = ex.Message
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Counts the rows in Tabla whose CampoId column equals ValorCodigo. It returns False without
    ''' querying when ExisteTabla or ExisteCampo returns False, so a listed table lacking that
    ''' column counts as having no related rows.
    ''' </summary>
    Private Function HayRegistrosRelacionados(ByVal Mcn As ADODB.Connection, ByVal Tabla As String, ByVal CampoId As String, ByVal ValorCodigo As Long) As Boolean
        Dim Rs As New ADODB.Recordset
        Dim Sql As String = ""

        If ExisteTabla(Mcn, Tabla) = False Then Return False
        If ExisteCampo(Mcn, Tabla, CampoId, "") = False Then Return False
        Sql = "Select Count(*) as Cant From " & Tabla & " Where " & CampoId & " = " & ValorCodigo
        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        HayRegistrosRelacionados = Rs.Fields("Cant").Value > 0
        Rs.Close()
    End Function

    ''' <summary>
    ''' ListaTablas is a "|"-separated list of dependent tables; for example "Pedidos|Facturas"
    ''' gives two entries. Each is checked using the main table's code column name. All deletes run
    ''' in one transaction, dependents first and then the main row.
    ''' </summary>
    Public Function Eliminar(ByVal Mcn As ADODB.Connection, ByVal Tabla As String, ByVal ValorCodigo As Long,
                                ByVal ListaTablas As String, ByVal EliminarEnCascada As Boolean, ByRef MsgRet As String) As Boolean

        Dim CampoCodigo As String = ""
        Dim CampoDesc As String = ""
        Dim ArraySplit() As String
        Dim x As Integer = 0
        Dim Sql As String = ""
        Dim HayError As Boolean

        Try

            ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoDesc)
            ArraySplit = Split(ListaTablas, "|")
            Mcn.BeginTrans()
            ' HayError marks an open transaction, so the Catch block rolls back only after
            ' BeginTrans and never after a rollback or commit already done. An error in
            ' ObtenerNombresCampos leaves it False, and nothing is rolled back.
            HayError = True
            For x = 0 To UBound(ArraySplit)
                If HayRegistrosRelacionados(Mcn, ArraySplit(x), CampoCodigo, ValorCodigo) Then
                    ' Without cascade, the first table with related rows stops the operation, and
                    ' its name goes into MsgRet.
                    If EliminarEnCascada = False Then
                        HayError = False
                        Mcn.RollbackTrans()
                        MsgRet = "La tabla " & ArraySplit(x) & " tiene registros relacionados. La acción se cancela"
                        Return False
                    End If
                    Sql = "Delete From " & ArraySplit(x)
                    Sql = Sql & " Where " & CampoCodigo & " = " & ValorCodigo
                    Mcn.Execute(Sql)
                End If
            Next

            Sql = "Delete From " & Tabla
            Sql = Sql & " Where " & CampoCodigo & " = " & ValorCodigo
            ' The main row is deleted only after its dependents, inside the same transaction, so a
            ' failure here also undoes those dependent deletes.
            Mcn.Execute(Sql)
            Mcn.CommitTrans()
            HayError = False

            Return True

        Catch ex As Exception
            If HayError Then
                Mcn.RollbackTrans()
            End If
            MsgRet = ex.Message & vbCrLf & "(Eliminar Registro)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens Sql into the recordset the caller supplies, closing it first when its State is
    ''' nonzero. Rs must already be an object because its State is read, and the caller owns the
    ''' opened recordset.
    ''' </summary>
    Public Function GetRecordsetDatos(ByVal Mcn As ADODB.Connection, ByVal Sql As String,
                                      ByRef Rs As ADODB.Recordset, ByRef MsgRet As String) As Boolean
        Try
            If Rs.State Then Rs.Close()
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Return True

        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(GetRecordsetDatos)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest existing code plus one, or 1 for an empty table; for example, a maximum
    ''' of 41 gives 42. On error it returns Nothing, which as a Long is 0.
    ''' </summary>
    Public Function GetProximoCodigo(ByVal Mcn As ADODB.Connection, ByVal Tabla As String) As Long
        Dim Sql As String = ""
        Dim Rs As New ADODB.Recordset
        Dim CampoCodigo As String = ""
        Dim CampoDesc As String = ""

        Try
            ObtenerNombresCampos(Mcn, Tabla, CampoCodigo, CampoDesc)
            Sql = "Select Coalesce(Max(" & CampoCodigo & ") + 1,1) as Cod From " & Tabla
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
            Dim UltimoCodigo As Long = Rs.Fields(0).Value
            Rs.Close()
            Return UltimoCodigo

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Behaves like GetRecordsetDatos, except that it closes Rs only when State is exactly
    ''' adStateOpen and tags errors with "(Obtener registros)".
    ''' </summary>
    Public Function GetRegistrosGralesPorSql(ByVal Mcn As ADODB.Connection, ByVal Sql As String, ByRef Rs As ADODB.Recordset,
                                          ByRef MsgRet As String) As Boolean
        Try

            If Rs.State = ADODB.ObjectStateEnum.adStateOpen Then Rs.Close()
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Return True

        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Obtener registros)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A non-empty Sql takes precedence over Tabla. Errors from GetRegistrosPorSql reach the Catch
    ''' and set MsgRet. GetListaRegistros swallows its own errors, so the table path returns True
    ''' even when loading failed.
    ''' </summary>
    Public Function CargarCombo(ByVal Mcn As ADODB.Connection, ByRef Combo As System.Windows.Forms.ComboBox, ByVal Tabla As String, ByVal PrimeroNulo As Boolean, ByRef MsgRet As String, Optional ByVal Sql As String = "", Optional ByVal GenerarCodigo As Boolean = False) As Boolean
        Dim Lista As New List(Of Genericos)
        Dim psC As Long = Nothing

        Try

            If Sql <> "" Then
                Lista = GetRegistrosPorSql(Mcn, Sql, PrimeroNulo)
            Else
                Lista = GetListaRegistros(Mcn, Tabla, PrimeroNulo)
            End If
            ' GenerarCodigo replaces each code with its list position. With PrimeroNulo, the blank
            ' entry gets 0 and the first real row gets 1.
            If GenerarCodigo Then
                For psC = 0 To Lista.Count - 1
                    Lista(psC).Codigo = psC
                Next
            End If
            ' The DisplayMember and ValueMember names must match the Genericos property names for
            ' the binding to show descriptions and return codes.
            Combo.DataSource = Lista
            Combo.DisplayMember = "Descripcion"
            Combo.ValueMember = "Codigo"
            Combo.Refresh()
            ' With PrimeroNulo, this makes the blank entry the initial selection.
            If Combo.Items.Count > 0 Then
                Combo.SelectedIndex = 0
            End If
            Combo.Refresh()
            Return True

        Catch ex As Exception
            MsgRet = ex.Message
            Return False
        End Try
    End Function
End Class
