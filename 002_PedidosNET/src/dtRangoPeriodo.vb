''' <summary>
''' Reads rows of the RangoPeriodo table through an open ADO connection supplied by the caller. Each
''' row becomes a RangoPeriodo object through one shared row mapper. One method looks up a single
''' period by NumPer and reports failure through a Boolean plus a message; the other returns every
''' row ordered by NumPer.
''' </summary>
Public Class dtRangoPeriodo

    Private Function GetRangoPeriodoFromRecordSet(ByVal R As ADODB.Recordset) As RangoPeriodo
        ' Maps only the current row and does not move the cursor; callers position and advance it.
        ' Field values are passed as Objects in the order NumPer, Desde, Hasta, MesPN.
        Dim RngPer As New RangoPeriodo(R.Fields("NumPer").Value, R.Fields("Desde").Value, R.Fields("Hasta").Value, R.Fields("MesPN").Value)
        Return RngPer
    End Function

    ''' <summary>
    ''' Devuelve un objeto Rango por Id
    ''' </summary>
    ''' <param name="Mcn">Conexion</param>
    ''' <param name="NumPer">Numero de Periodo</param>
    ''' <param name="_RangoPeriodo">Objeto RangoPeriodo</param>
    ''' <param name="MsgRet">Mensaje en caso de error</param>
    ''' <returns>True o False dependiendo del resutlado</returns>
    Public Function GetRangoPeriodoPorNumPer(ByVal Mcn As ADODB.Connection _
                                             , ByVal NumPer As Long _
                                             , ByRef _RangoPeriodo As RangoPeriodo _
                                             , ByRef MsgRet As String) As Boolean

        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Dim Cantidad As Integer = 0

        Try
            ' NumPer is a Long, so concatenation yields plain digits; for example 12 gives "...
            ' WHERE NumPer = 12".
            Sql = "SELECT * FROM RangoPeriodo WHERE NumPer = " & NumPer
            With R
                ' A client-side cursor makes RecordCount an actual count rather than -1, which the
                ' test below relies on.
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If .RecordCount > 0 Then
                    _RangoPeriodo = Nothing
                    ' Only the first matching row is mapped. On the not-found and error paths,
                    ' _RangoPeriodo stays as the caller passed it.
                    _RangoPeriodo = GetRangoPeriodoFromRecordSet(R)
                Else
                    MsgRet = "No se encontró un periodo para el número de periodo " & NumPer
                    .Close()
                    Return False
                End If
                .Close()
            End With

            Return True

        Catch ex As Exception
            If R.State Then R.Close()
            MsgRet = ex.Message
            Return False
        End Try

    End Function

    Public Function GetListaRegistros(ByVal Mcn As ADODB.Connection) As List(Of RangoPeriodo)
        Dim Lista As New List(Of RangoPeriodo)
        Dim _Rango As RangoPeriodo = Nothing
        Dim Sql As String = ""
        Dim R As New ADODB.Recordset
        Try
            Sql = "SELECT * FROM RangoPeriodo ORDER BY NumPer ASC"
            With R
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .Open(Sql, Mcn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                Do Until .EOF
                    _Rango = Nothing
                    _Rango = GetRangoPeriodoFromRecordSet(R)
                    Lista.Add(_Rango)
                    .MoveNext()
                Loop
                .Close()
            End With

            Return Lista
        Catch ex As Exception
            ' No message is returned: the caller gets the rows mapped before the failure, possibly
            ' none.
            Return Lista
        End Try
    End Function

End Class
