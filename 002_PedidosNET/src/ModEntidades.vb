Imports System.Reflection

''' <summary>
''' Builds UPDATE and INSERT statements from an entity object and copies values between entities,
''' ADO recordsets and tagged form controls, all by reflection over the entity's public properties.
''' A property takes part only when its name matches, ignoring case, a column of the target table or
''' recordset. The column's ADO data type then decides how the value is formatted or converted. The
''' SQL builders and CargarEntidadDesdeForm first read a one-row recordset of the table through the
''' shared connection Cn, only to learn column names and types. ModoConexion selects between the Top
''' 1 / Convert syntax (value 1) and the LIMIT / STR_TO_DATE syntax (any other value). Dates move
''' through entities as dd/MM/yyyy strings, which is the format the date SQL expects.
''' </summary>
Module ModEntidades

    ''' <summary>
    ''' Tells whether Campo appears in a pipe-separated list, ignoring case; for example
    ''' "Id|FechaAlta" excludes "ID" and "fechaalta".
    ''' </summary>
    Private Function EsCampoEscluir(ByVal ListaCampos As String, ByVal Campo As String) As Boolean
        Dim Campos() As String
        Dim i As Integer

        ' An empty list excludes nothing, so Split is never called on it.
        If ListaCampos = "" Then Return False

        ' Obtener lista de campos
        Campos = Split(ListaCampos, "|")

        For i = 0 To UBound(Campos)
            If UCase(Campos(i)) = UCase(Campo) Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Linear search of the recordset's fields by name, ignoring case, so property "Codigo" matches
    ''' column "CODIGO".
    ''' </summary>
    Private Function ExisteCampoPropiedad _
    (ByVal NomProp As String, ByVal R As ADODB.Recordset) As Boolean
        Dim Resp As Boolean = False
        Dim i As Integer

        For i = 0 To R.Fields.Count - 1
            If UCase(NomProp) = UCase(R.Fields(i).Name) Then
                Resp = True
                Exit For
            End If
        Next

        Return Resp
    End Function

    ''' <summary>
    ''' Turns a property value into an integer SQL literal using invariant culture: "42" gives "42"
    ''' and "-7" gives "-7", while "True"/"False" give "1"/"0" so Boolean properties can fill bit or
    ''' integer columns.
    ''' </summary>
    Private Function FormatoEntero(ByVal Valor As String) As String
        Dim N As Decimal
        Dim B As Boolean

        ' NumberStyles.Integer allows only an optional sign and digits, so "3.5" or "1,000" fail
        ' here and fall through to the Boolean test.
        If Decimal.TryParse(Valor, Globalization.NumberStyles.Integer, _
                            Globalization.CultureInfo.InvariantCulture, N) Then
            Return N.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        If Boolean.TryParse(Valor, B) Then Return If(B, "1", "0")

        ' Empty or non-integer text ends here; the calling builder's Catch turns the exception
        ' into MsgRet and a False result.
        Throw New ArgumentException("Valor entero no valido: " & Valor)
    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal: O'Brien becomes
    ''' O''Brien.
    ''' </summary>
    Private Function EscaparCadena(ByVal Valor As String) As String
        Dim Resp As String = Replace(Valor, "'", "''")
        ' Backslashes are doubled only when ModoConexion is not 1; in that mode a\b becomes a\\b.
        If ModoConexion <> 1 Then Resp = Replace(Resp, "\", "\\")
        Return Resp
    End Function

    ''' <summary>
    ''' Fills SqlUpd with "Update Tabla Set col = value, ..." plus " Where " and CondicionUdp
    ''' appended as given. Properties named in CamposExcluir or lacking a matching column are
    ''' skipped. Returns False with MsgRet set on any error.
    ''' </summary>
    Public Function GenerarSqlUpdateEntidad _
     (ByVal Tabla As String, ByRef Entidad As Object, _
      ByRef SqlUpd As String, ByVal CondicionUdp As String, _
      ByRef MsgRet As String, Optional ByVal CamposExcluir As String = "") As Boolean
        Dim Props As Object = Nothing
        Dim Prop As Object = Nothing
        Dim Tipo As System.Type = Entidad.GetType
        Dim sCampo As String = ""
        Dim sVal As String = ""
        Dim iVal As Double = 0
        Dim sFecha As String = ""
        Dim SqlCad As String = ""
        Dim R As New ADODB.Recordset
        Dim Orden As Integer = 0
        Dim Saltos As Integer = 0

        Try

            ' Rescatar el valor/es de la propiedad/es
            ' -------------------------------------------- 
            If ModoConexion = 1 Then
                ' Only the column metadata of this recordset is used, so a single row is
                ' requested.
                SqlCad = "Select Top 1 * From " & Tabla
            Else
                SqlCad = "Select * From " & Tabla & " LIMIT 1"
            End If

            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            ' A client-side static cursor is opened read-only in intent; R is closed on success
            ' and in the Catch.
            R.Open(SqlCad, Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

            SqlUpd = "Update " & Tabla & " Set "
            SqlUpd = SqlUpd & vbCrLf

            ' Obtener propiedades
            ' -------------------
            Props = Tipo.GetProperties

            Orden = 0 : Saltos = 0

            ' GetProperties returns public instance properties, each of which passes through the
            ' exclusion and column filters below.
            For Each Prop In Props


                sCampo = Prop.Name

                'Si el campo es parte de los campos de exclusion entonces siguiente campo
                If EsCampoEscluir(CamposExcluir, sCampo) Then Continue For

                'Si no existe el campo en el recordset entonces siguiente campo
                If Not ExisteCampoPropiedad(sCampo, R) Then Continue For

                ' Obtener Valor en formato cadena de la Propiedad
                ' -----------------------------------------------
                sVal = Prop.GetValue(Entidad, Nothing)

                ' Orden counts emitted assignments, so a comma goes before every one but the
                ' first. Saltos adds a line break before the 5th, 10th, 15th... assignment, only
                ' to keep the text readable.
                Orden = Orden + 1
                Saltos = Saltos + 1

                If Orden > 1 Then SqlUpd = SqlUpd & ","
                If Saltos = 5 Then
                    SqlUpd = SqlUpd & vbCrLf
                    Saltos = 0
                End If

                ' The column's ADO type, not the property's .NET type, picks the literal format.
                Select Case R.Fields(sCampo).Type

                    Case ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adTinyInt, _
                    ADODB.DataTypeEnum.adBigInt, _
                    ADODB.DataTypeEnum.adUnsignedInt, ADODB.DataTypeEnum.adUnsignedSmallInt, _
                    ADODB.DataTypeEnum.adUnsignedTinyInt, ADODB.DataTypeEnum.adBoolean
                        ' Integer and Boolean columns go through FormatoEntero, so a non-integer
                        ' value aborts the whole statement.
                        SqlUpd = SqlUpd & sCampo & " = " & FormatoEntero(sVal)
                    Case ADODB.DataTypeEnum.adSingle, ADODB.DataTypeEnum.adDouble, _
                    ADODB.DataTypeEnum.adDecimal, ADODB.DataTypeEnum.adCurrency, ADODB.DataTypeEnum.adNumeric
                        ' Commas become dots before Val, which reads only dot decimals: "12,5"
                        ' gives 12.5. Val stops at the first character it cannot read, so "12,5
                        ' kg" also gives 12.5.
                        SqlUpd = SqlUpd & sCampo & " = " & ModTeclas.FormatoNumero(Val(Replace(sVal, ",", ".")))
                    Case ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adDate, _
                    ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBDate
                        ' An empty or Nothing value writes SQL Null, so a cleared date on the form
                        ' clears the column.
                        If sVal <> "" Then
                            If ModoConexion = 1 Then
                                ' Style 103 and '%d/%m/%Y' both read the string as day/month/year,
                                ' so "05/03/2024" is 5 March.
                                SqlUpd = SqlUpd & sCampo & " = " & "Convert(DateTime,'" & EscaparCadena(sVal) & "',103)"
                            Else
                                SqlUpd = SqlUpd & sCampo & " = " & "STR_TO_DATE('" & EscaparCadena(sVal) & "','%d/%m/%Y')"
                            End If
                        Else
                            SqlUpd = SqlUpd & sCampo & " = " & "Null"
                        End If
                    Case ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adLongVarWChar, _
                    ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adLongVarChar, _
                    ADODB.DataTypeEnum.adVarWChar, ADODB.DataTypeEnum.adWChar
                        ' Text columns are quoted after EscaparCadena.
                        SqlUpd = SqlUpd & sCampo & " = " & "'" & EscaparCadena(sVal) & "'"
                End Select

            Next

            ' The Where clause is taken verbatim from the caller and must already be valid SQL.
            SqlUpd = SqlUpd & vbCrLf
            SqlUpd = SqlUpd & " Where " & CondicionUdp
            R.Close()

            Return True

        Catch ex As Exception
            ' R.State is nonzero only when the recordset is open, so a failed Open does not
            ' trigger a second error here. SqlUpd may hold partial text when False is returned.
            If R.State Then R.Close()
            MsgRet = ex.Message & vbCrLf & "(Generar Update)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies the current row of R into matching properties of Entidad. The recordset must already
    ''' be open and positioned by the caller; this function neither moves nor closes it.
    ''' </summary>
    Public Function SetearValoresRecordsetEntidad _
    (ByVal R As ADODB.Recordset, ByRef Entidad As Object, _
     ByRef MsgRet As String) As Boolean
        Dim Props As Object = Nothing
        Dim Prop As Object = Nothing
        Dim Tipo As System.Type = Entidad.GetType
        Dim sCampo As String = ""
        Dim sVal As String = ""
        Dim iVal As Double = 0
        Dim sFecha As String = ""

        ' Nothing is copied unless RecordCount is positive and R is not at EOF. In that case the
        ' function still returns True. A cursor that reports RecordCount as -1 also copies
        ' nothing.
        Try

            ' Rescatar el valor/es de la propiedad/es
            ' -------------------------------------------- 

            If R.RecordCount > 0 And Not R.EOF Then

                ' Obtener propiedades
                ' -------------------
                Props = Tipo.GetProperties

                For Each Prop In Props

                    sCampo = Prop.Name

                    'Si no existe el campo en el recordset entonces siguiente campo
                    If Not ExisteCampoPropiedad(sCampo, R) Then Continue For

                    ' Obtener Valor en formato cadena de la Propiedad
                    ' -----------------------------------------------
                    If Not IsDBNull(R.Fields(Prop.Name).Value) Then

                        ' sVal is kept only for the error message, which reports the last field
                        ' reached.
                        sVal = R.Fields(Prop.Name).Value

                        ' Numeric-looking values take the first branch even in text columns, which
                        ' is why character types are repeated there. Date values are not numeric
                        ' to IsNumeric and take the second branch.
                        If IsNumeric(R.Fields(Prop.Name).Value) Then
                            Select Case R.Fields(Prop.Name).Type
                                Case ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adTinyInt, _
                                    ADODB.DataTypeEnum.adBigInt, _
                                    ADODB.DataTypeEnum.adUnsignedInt, ADODB.DataTypeEnum.adUnsignedSmallInt, _
                                    ADODB.DataTypeEnum.adUnsignedTinyInt
                                    ' CInt rounds and throws on values beyond Int32, for example a
                                    ' large bigint; the Catch reports the field name and value.
                                    Prop.SetValue(Entidad, CInt(R.Fields(Prop.Name).Value), Nothing)
                                Case ADODB.DataTypeEnum.adCurrency
                                    ' Currency is read through Val and stored as Double.
                                    iVal = Val(R.Fields(Prop.Name).Value)
                                    Prop.SetValue(Entidad, iVal, Nothing)
                                Case ADODB.DataTypeEnum.adSingle, ADODB.DataTypeEnum.adDouble, _
                                    ADODB.DataTypeEnum.adDecimal
                                    Prop.SetValue(Entidad, CDbl(R.Fields(Prop.Name).Value), Nothing)
                                Case ADODB.DataTypeEnum.adNumeric
                                    ' Numeric columns are converted to the property's own type, so
                                    ' a Decimal or Integer property receives a matching value.
                                    Prop.SetValue(Entidad, Convert.ChangeType(R.Fields(Prop.Name).Value, Prop.PropertyType), Nothing)
                                Case ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adDate, _
                                    ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBDate
                                    ' Dates are stored as strings via implicit conversion, so the
                                    ' text follows the current culture's date format.
                                    sFecha = R.Fields(Prop.Name).Value
                                    Prop.SetValue(Entidad, sFecha, Nothing)
                                Case ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adVarChar, _
                                    ADODB.DataTypeEnum.adWChar, ADODB.DataTypeEnum.adVarWChar
                                    Prop.SetValue(Entidad, R.Fields(Prop.Name).Value, Nothing)
                            End Select
                        Else
                            Select Case R.Fields(Prop.Name).Type
                                Case ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adDate, _
                                    ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBDate
                                    sFecha = R.Fields(Prop.Name).Value
                                    Prop.SetValue(Entidad, sFecha, Nothing)
                                Case ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adVarChar, _
                                    ADODB.DataTypeEnum.adWChar, ADODB.DataTypeEnum.adVarWChar
                                    Prop.SetValue(Entidad, R.Fields(Prop.Name).Value, Nothing)
                            End Select
                        End If

                    End If

                Next

            End If

            ' Column types not listed in either Select Case leave their property untouched.
            Return True

        Catch ex As Exception
            ' Names the field and string value being processed when the conversion failed.
            MsgRet = ex.Message & vbCrLf & vbCrLf & "Campo " & sCampo & vbCrLf & " = " & sVal & vbCrLf & "(Obtener Campos)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds "Insert Into Tabla (col, ...) Values (val, ...)" from the entity, using the same
    ''' filters and value formatting as GenerarSqlUpdateEntidad.
    ''' </summary>
    Public Function GenerarSqlInsertEntidad _
    (ByVal Tabla As String, ByRef Entidad As Object, _
     ByRef SqlInsert As String, ByRef MsgRet As String, _
     Optional ByVal CamposExcluir As String = "") As Boolean

        Dim Props As Object = Nothing
        Dim Prop As Object = Nothing
        Dim Tipo As System.Type = Entidad.GetType
        Dim sCampo As String = ""
        Dim sVal As String = ""
        Dim iVal As Double = 0
        Dim sFecha As String = ""
        Dim SqlCad As String = ""
        Dim R As New ADODB.Recordset
        Dim Orden As Integer = 0
        Dim Saltos As Integer = 0

        Try

            ' Rescatar el valor/es de la propiedad/es
            ' -------------------------------------------- 
            If ModoConexion = 1 Then
                SqlCad = "Select Top 1 * From " & Tabla
            Else
                SqlCad = "Select * From " & Tabla & " LIMIT 1"
            End If

            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(SqlCad, Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

            ' The column list and value list come from two loops over the same Props array with
            ' identical filters, so positions line up. Any change to one loop's filters must be
            ' made in the other.
            SqlInsert = "Insert Into " & Tabla
            SqlInsert = SqlInsert & vbCrLf

            ' Obtener campos
            ' --------------
            Props = Tipo.GetProperties

            Orden = 0 : Saltos = 0

            For Each Prop In Props

                sCampo = Prop.Name

                'Si el campo es parte de los campos de exclusion entonces siguiente campo
                If EsCampoEscluir(CamposExcluir, sCampo) Then Continue For

                'Si no existe el campo en el recordset entonces siguiente campo
                If Not ExisteCampoPropiedad(sCampo, R) Then Continue For

                Orden = Orden + 1
                Saltos = Saltos + 1

                ' The opening parenthesis is emitted with the first qualifying column; a break is
                ' again inserted before every fifth column.
                If Orden = 1 Then
                    SqlInsert = SqlInsert & "(" & sCampo
                Else
                    SqlInsert = SqlInsert & "," & sCampo
                End If
                If Saltos = 5 Then
                    SqlInsert = SqlInsert & vbCrLf
                    Saltos = 0
                End If

            Next

            SqlInsert = SqlInsert & ")"
            SqlInsert = SqlInsert & vbCrLf
            SqlInsert = SqlInsert & " Values("
            SqlInsert = SqlInsert & vbCrLf

            ' The counters are reset so the comma and line-break logic starts fresh for the value
            ' list.
            Orden = 0 : Saltos = 0

            For Each Prop In Props

                sCampo = Prop.Name

                'Si el campo es parte de los campos de exclusion entonces siguiente campo
                If EsCampoEscluir(CamposExcluir, sCampo) Then Continue For

                'Si no existe el campo en el recordset entonces siguiente campo
                If Not ExisteCampoPropiedad(sCampo, R) Then Continue For

                ' Obtener Valor en formato cadena de la Propiedad
                ' -----------------------------------------------
                sVal = Prop.GetValue(Entidad, Nothing)

                Orden = Orden + 1
                Saltos = Saltos + 1

                If Orden > 1 Then SqlInsert = SqlInsert & ","
                If Saltos = 5 Then
                    SqlInsert = SqlInsert & vbCrLf
                    Saltos = 0
                End If

                Select Case R.Fields(sCampo).Type

                    Case ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adTinyInt, _
                    ADODB.DataTypeEnum.adBigInt, _
                    ADODB.DataTypeEnum.adUnsignedInt, ADODB.DataTypeEnum.adUnsignedSmallInt, _
                    ADODB.DataTypeEnum.adUnsignedTinyInt, ADODB.DataTypeEnum.adBoolean
                        SqlInsert = SqlInsert & FormatoEntero(sVal)
                    Case ADODB.DataTypeEnum.adSingle, ADODB.DataTypeEnum.adDouble, _
                    ADODB.DataTypeEnum.adDecimal, ADODB.DataTypeEnum.adCurrency, ADODB.DataTypeEnum.adNumeric
                        SqlInsert = SqlInsert & ModTeclas.FormatoNumero(Val(Replace(sVal, ",", ".")))
                    Case ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adDate, _
                    ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBDate
                        If sVal <> "" Then
                            If ModoConexion = 1 Then
                                SqlInsert = SqlInsert & "Convert(DateTime,'" & EscaparCadena(sVal) & "',103)"
                            Else
                                SqlInsert = SqlInsert & "STR_TO_DATE('" & EscaparCadena(sVal) & "','%d/%m/%Y')"
                            End If
                        Else
                            SqlInsert = SqlInsert & "Null"
                        End If
                    Case ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adLongVarWChar, _
                    ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adLongVarChar, _
                    ADODB.DataTypeEnum.adVarWChar, ADODB.DataTypeEnum.adWChar
                        SqlInsert = SqlInsert & "'" & EscaparCadena(sVal) & "'"
                End Select

            Next

            ' Closes the Values list; no trailing semicolon is added.
            SqlInsert = SqlInsert & ")"
            R.Close()

            Return True

        Catch ex As Exception
            ' On failure the recordset is closed if open, and SqlInsert may be left partly built.
            If R.State Then R.Close()
            MsgRet = ex.Message & vbCrLf & "(Generar Insert)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Finds the first control directly on Frm whose Tag equals Campo, ignoring case, and returns
    ''' it through Ctrl. Only Frm.Controls is searched, so controls inside panels or group boxes are
    ''' not found. Ctrl is left unchanged when nothing matches.
    ''' </summary>
    Private Function ExisteTag(ByVal Campo As String, ByVal Frm As Form, ByRef Ctrl As Control) As Boolean
        Dim Resp As Boolean = Nothing
        Dim C As Control = Nothing

        For Each C In Frm.Controls

            If Not C.Tag Is Nothing Then
                If UCase(C.Tag) = UCase(Campo) Then
                    Ctrl = C
                    Resp = True
                    Exit For
                End If
            End If

        Next

        Return Resp

    End Function

    ''' <summary>
    ''' Reads a control as a number. TypeName gives the runtime class name, so a control derived
    ''' from TextBox under another class name falls through and returns 0.
    ''' </summary>
    Public Function GetValorNumericoControl(ByVal Ctrl As Control) As Double
        Dim Resp As Double = Nothing
        Dim C As ComboBox = Nothing
        Dim CK As CheckBox = Nothing
        Dim CR As RadioButton = Nothing

        Select Case UCase(TypeName(Ctrl))

            Case "TEXTBOX"
                ' "3,75" becomes "3.75" and Val gives 3.75; text Val cannot read gives 0.
                Resp = Val(Replace(Ctrl.Text, ",", "."))
            Case "COMBOBOX"
                C = Ctrl
                ' SelectedValue is used only when an item is selected; it must convert to Double
                ' or the caller's Catch fires. With no selection the result is 0.
                If C.SelectedIndex >= 0 Then Resp = C.SelectedValue
            Case "CHECKBOX"
                CK = Ctrl
                ' Checked gives 1, unchecked gives 0, matching the 1/0 that MostrarEntidadEnForm
                ' tests for.
                Resp = IIf(CK.Checked = True, 1, 0)
            Case "RADIOBUTTON"
                CR = Ctrl
                Resp = IIf(CR.Checked = True, 1, 0)

        End Select

        Return Resp
    End Function

    ''' <summary>
    ''' Reads a TextBox's text, or a ComboBox's displayed text when an item is selected; every other
    ''' control gives "".
    ''' </summary>
    Public Function GetValorTextoControl(ByVal Ctrl As Control) As String
        Dim Resp As String = ""
        Dim C As ComboBox = Nothing
        Dim CK As CheckBox = Nothing
        Dim CR As RadioButton = Nothing

        Select Case UCase(TypeName(Ctrl))

            Case "TEXTBOX"
                Resp = Ctrl.Text
            Case "COMBOBOX"
                C = Ctrl
                If C.SelectedIndex >= 0 Then Resp = Ctrl.Text
        End Select

        Return Resp
    End Function

    ''' <summary>
    ''' Fills the entity from the form. A property is set only when it names a table column and a
    ''' control tagged with the same name exists. The recordset is opened only to read column types.
    ''' </summary>
    Public Function CargarEntidadDesdeForm _
     (ByVal Entidad As Object, ByVal Frm As Form, _
      ByVal Tabla As String, _
      ByRef MsgRet As String) As Boolean
        Dim Props As Object = Nothing
        Dim Prop As Object = Nothing
        Dim Tipo As System.Type = Entidad.GetType
        Dim sCampo As String = ""
        Dim sVal As String = ""
        Dim iVal As Double = 0
        Dim sFecha As String = ""
        Dim SqlCad As String = ""
        Dim R As New ADODB.Recordset
        Dim Orden As Integer = 0
        Dim Saltos As Integer = 0
        Dim Ctrl As Control = Nothing

        Try

            ' Rescatar el valor/es de la propiedad/es
            ' --------------------------------------------               
            If ModoConexion = 1 Then
                SqlCad = "Select Top 1 * From " & Tabla
            Else
                SqlCad = "Select * From " & Tabla & " LIMIT 1"
            End If
            R.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            R.Open(SqlCad, Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

            ' Obtener propiedades
            ' -------------------
            Props = Tipo.GetProperties

            For Each Prop In Props

                sCampo = Prop.Name

                ' Obtener el valor del control y setearlo en la 
                ' propiedad de la entidad
                ' ------------------------------------------------
                'Si el control no existe entonces siguiente campo
                If Not ExisteCampoPropiedad(sCampo, R) Then Continue For
                ' ExisteTag fills Ctrl; the Continue here ensures a Ctrl left over from an earlier
                ' property is never used.
                If Not ExisteTag(sCampo, Frm, Ctrl) Then Continue For

                ' Obtener Valor en formato cadena de la Propiedad
                ' -----------------------------------------------
                Select Case R.Fields(Prop.Name).Type

                    Case ADODB.DataTypeEnum.adSmallInt, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adTinyInt, _
                    ADODB.DataTypeEnum.adBigInt, _
                    ADODB.DataTypeEnum.adUnsignedInt, ADODB.DataTypeEnum.adUnsignedSmallInt, _
                    ADODB.DataTypeEnum.adUnsignedTinyInt

                        ' CInt uses banker's rounding, so a TextBox value of 2.5 stores 2 and 3.5
                        ' stores 4.
                        Prop.SetValue(Entidad, CInt(GetValorNumericoControl(Ctrl)), Nothing)
                    Case ADODB.DataTypeEnum.adCurrency
                        iVal = GetValorNumericoControl(Ctrl)
                        Prop.SetValue(Entidad, iVal, Nothing)
                    Case ADODB.DataTypeEnum.adSingle, ADODB.DataTypeEnum.adDouble, _
                    ADODB.DataTypeEnum.adDecimal, ADODB.DataTypeEnum.adNumeric
                        Prop.SetValue(Entidad, GetValorNumericoControl(Ctrl), Nothing)
                    Case ADODB.DataTypeEnum.adDBTimeStamp, ADODB.DataTypeEnum.adDate, _
                    ADODB.DataTypeEnum.adDBTime, ADODB.DataTypeEnum.adDBDate
                        sVal = GetValorTextoControl(Ctrl)
                        ' The control text is parsed by CDate with the current culture and
                        ' rewritten as dd/MM/yyyy, the format the UPDATE and INSERT date SQL
                        ' reads. Empty text stores "", which those builders write as Null.
                        sFecha = If(sVal = "", "", CDate(sVal).ToString("dd/MM/yyyy"))
                        Prop.SetValue(Entidad, sFecha, Nothing)
                    Case ADODB.DataTypeEnum.adChar, ADODB.DataTypeEnum.adWChar, _
                    ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adVarWChar
                        sVal = GetValorTextoControl(Ctrl)
                        Prop.SetValue(Entidad, sVal, Nothing)
                End Select

            Next
            ' Columns of other types, such as Boolean or long text, leave their properties
            ' unchanged.
            R.Close()

            Return True

        Catch ex As Exception
            If R.State Then R.Close()
            MsgRet = ex.Message & vbCrLf & "(Cargar entidad desde formulario)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Pushes each property value into the control tagged with its name. No database access is
    ''' involved. An exception stops the loop, leaving earlier controls already updated.
    ''' </summary>
    Public Function MostrarEntidadEnForm _
    (ByVal Entidad As Object, ByRef Frm As Form, ByRef MsgRet As String) As Boolean

        Dim Props As Object = Nothing
        Dim Prop As Object = Nothing
        Dim Tipo As System.Type = Entidad.GetType
        Dim sCampo As String = ""
        Dim Ctrl As Control = Nothing
        Dim sVal As String = ""
        Dim C As ComboBox = Nothing
        Dim CK As CheckBox = Nothing
        Dim CR As RadioButton = Nothing

        Try

            ' Obtener propiedades
            ' -------------------
            Props = Tipo.GetProperties

            For Each Prop In Props

                sCampo = Prop.Name

                'Si el control no existe entonces siguiente campo
                If Not ExisteTag(sCampo, Frm, Ctrl) Then Continue For

                ' Obtener Valor en formato cadena de la Propiedad
                ' -----------------------------------------------
                sVal = Prop.GetValue(Entidad, Nothing)
                ' Each value arrives as a string from the implicit conversion above, so numbers
                ' and flags are re-read with Val.
                Select Case UCase(TypeName(Ctrl))

                    Case "TEXTBOX"
                        Ctrl.Text = sVal
                    Case "COMBOBOX"
                        C = Ctrl
                        ' The combo is positioned by value, so its items must expose
                        ' Long-compatible values; text such as "7" selects the item whose value is
                        ' 7.
                        C.SelectedValue = CLng(Val(sVal))
                    Case "CHECKBOX"
                        CK = Ctrl
                        ' Only a value of exactly 1 checks the box; 0, empty or any other number
                        ' unchecks it.
                        If Val(sVal) = 1 Then
                            CK.Checked = True
                        Else
                            CK.Checked = False
                        End If
                    Case "RADIOBUTTON"
                        CR = Ctrl
                        CR.Checked = (Val(sVal) = 1)

                End Select

            Next

            Return True

        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Mostrar entidad en formulario)"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Resets every control directly on Frm that has a non-empty Tag: text is emptied, combos get
    ''' SelectedValue 0, and check boxes and radio buttons are unchecked.
    ''' </summary>
    Public Sub LimpiarForm _
    (ByRef Frm As Form)
        Dim C As Control = Nothing
        Dim Cmb As ComboBox = Nothing
        Dim Ck As CheckBox = Nothing
        Dim Cr As RadioButton = Nothing

        For Each C In Frm.Controls
            If C.Tag Is Nothing Then Continue For
            ' Untagged controls are left alone; the Nothing check above runs first, so this
            ' comparison never sees a missing Tag.
            If C.Tag = "" Then Continue For
            ' Errors are swallowed per control, so one control whose value cannot be set, such as
            ' a combo that rejects SelectedValue 0, does not stop the others from being cleared.
            Try
                Select Case UCase(TypeName(C))
                    Case "TEXTBOX"
                        C.Text = ""
                    Case "COMBOBOX"
                        Cmb = C
                        Cmb.SelectedValue = 0
                    Case "CHECKBOX"
                        Ck = C
                        Ck.Checked = False
                    Case "RADIOBUTTON"
                        Cr = C
                        Cr.Checked = False
                End Select
            Catch ex As Exception

            End Try
        Next

    End Sub

End Module
