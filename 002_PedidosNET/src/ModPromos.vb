''' <summary>
''' Looks up prize records in the premiodisponiblepedido table through the shared ADO connection
''' ModAdo.Cn. Each function opens a client-side static recordset, reads at most the first row,
''' closes the recordset, and falls back to a default when nothing matched. Only the code-to-ID
''' lookup passes its argument as a Command parameter. The other lookups concatenate a numeric
''' argument into the SQL text.
''' </summary>
Module ModPromos

    Public Function ExistenPremiosPromoPeriodo(ByVal NumPer As Integer) As Boolean

        Dim Sql As String
        Dim rs As New ADODB.Recordset
        Dim Resultado As Boolean

        Resultado = False

        Sql = "Select * From premiodisponiblepedido Where NumPer = " & NumPer

        ' A client-side cursor makes RecordCount report the real number of rows, which the test
        ' below relies on; the same setup is repeated in the other lookups.
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(Sql, ModAdo.Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

        Resultado = (rs.RecordCount > 0)

        rs.Close()
        Return Resultado

    End Function

    Public Function GetIDPremioDesdeCodigo(ByVal Pre_Codigo As String) As String

        Dim Sql As String
        Dim rs As New ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Dim Resultado As Long

        Resultado = 0

        Sql = "Select Pre_Id From premiodisponiblepedido Where Pre_Codigo = ?"

        Cmd.ActiveConnection = ModAdo.Cn
        Cmd.CommandText = Sql
        ' The size is at least 1 so an empty code still builds a valid adVarChar parameter, and
        ' appending "" turns a Nothing argument into an empty string.
        Cmd.Parameters.Append(Cmd.CreateParameter("Pre_Codigo", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(Len(Pre_Codigo), 1), Pre_Codigo & ""))

        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

        ' With no matching code, Resultado keeps its initial 0.
        If rs.RecordCount > 0 Then
            Resultado = rs(0).Value
        End If

        rs.Close()
        Return Resultado

    End Function

    Public Function GetCodigoPremioDesdeID(ByVal Pre_id As Long) As String

        Dim Sql As String
        Dim rs As New ADODB.Recordset
        Dim Resultado As String

        Resultado = ""

        Sql = "Select Pre_Codigo From premiodisponiblepedido Where Pre_id = " & Pre_id

        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(Sql, ModAdo.Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

        ' With no matching ID, the empty string set above is returned.
        If rs.RecordCount > 0 Then
            Resultado = rs(0).Value
        End If

        rs.Close()
        Return Resultado

    End Function

    Public Function GetUnidadesPremiosPromoPeriodo(ByVal NumPer As Integer) As Integer

        Dim Sql As String
        Dim rs As New ADODB.Recordset
        Dim Resultado As Integer

        Resultado = 0

        Sql = "Select Unidades From premiodisponiblepedido Where NumPer = " & NumPer

        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open(Sql, ModAdo.Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)

        ' Unidades is read from the first row only, and there is no RecordCount check, so the
        ' period should first be confirmed with ExistenPremiosPromoPeriodo.
        Resultado = rs("Unidades").Value

        rs.Close()
        Return Resultado

    End Function

End Module
