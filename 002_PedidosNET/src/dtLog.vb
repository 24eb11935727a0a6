''' <summary>
''' Writes one row to the logs table with the action, its detail, the current database time and the
''' Vnd_NroVen value, and returns False with MsgRet when the insert fails.
''' </summary>
Public Class dtLog

    Public Function Grabar(ByVal Mcn As ADODB.Connection, ByRef _clsLog As clsLog, Optional ByRef MsgRet As String = "") As Boolean
        Dim Sql As String = ""

        Try
            Sql = "Insert Into logs (Accion,Detalle,Fecha,Vnd_NroVen) "
            Sql = Sql & vbCrLf
            Sql = Sql & " Values("
            Sql = Sql & vbCrLf
            Sql = Sql & "'" & Replace(_clsLog.Accion, "'", "''") & "'"
            Sql = Sql & ",'" & Replace(_clsLog.Detalle, "'", "''") & "'"
            Sql = Sql & vbCrLf
            ' NOW() is evaluated by the database, so the stored timestamp is the server's time,
            ' not the client's.
            Sql = Sql & ",NOW()"
            Sql = Sql & "," & _clsLog.Vnd_NroVen
            Sql = Sql & vbCrLf
            Sql = Sql & ")"
            Mcn.Execute(Sql)
            Return True

        Catch ex As Exception
            MsgRet = ex.Message
            Return False
        End Try
    End Function
End Class
