''' <summary>
''' Exercises ImprimirConRecordset against report files in the application's Reportes folder and
''' checks the report that CRPEAuto exposes as LastReport. The recordsets come from Consulta on the
''' shared connection Cn. Each instance calls Conectar in its constructor, so the connection is
''' opened before any test body runs.
''' </summary>
Public Class ImpresionTests

    Public Sub New()
        Conectar()
    End Sub

    ''' <summary>
    ''' Opens the query with a client-side static cursor, which lets RecordCount give the real row
    ''' count that the tests compare; a server-side forward-only cursor would give -1 instead.
    ''' </summary>
    Private Function Consulta(ByVal Sql As String) As ADODB.Recordset
        Dim Rs As New ADODB.Recordset
        Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        Rs.Open(Sql, Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
        Return Rs
    End Function

    <Fact>
    Public Sub ReporteConSubreporteRecibeLasFilas()
        Dim MsgRet As String = ""
        Dim Rpt As String = Application.StartupPath & "\Reportes\Est_GerDistrib.rpt"
        Dim Subs() As String = {"Est_Lideres.rpt"}
        ' The sub-report recordsets are paired with Subs by position, so index 0 here feeds
        ' Est_Lideres.rpt.
        Dim SubRs() As Object = {Consulta("Select Vnd_NroVen From clientes Where Nv_id = 3")}

        Assert.True(ImprimirConRecordset(Rpt, Consulta("Select Vnd_NroVen, Vnd_Ape From clientes Where Nv_id = 2"), 1, "PREVIEW", MsgRet, Subs, SubRs), MsgRet)
        Dim Hecho = CRPEAuto.ApplicationClass.LastReport
        Assert.Equal("Est_GerDistrib.rpt", Hecho.Name)
        Assert.Equal(2, Hecho.Recordset.RecordCount)
        Assert.Equal(2, Hecho.Subreports("Est_Lideres.rpt").Recordset.RecordCount)
        Assert.True(Hecho.PreviewWindow.Visible)
        ' Closing the preview keeps the window from outliving the test.
        Hecho.PreviewWindow.Close()
    End Sub

    <Fact>
    Public Sub ReporteInexistenteOSubreporteSinRecordset()
        Dim MsgRet As String = ""
        Dim Rs = Consulta("Select 1")

        Assert.False(ImprimirConRecordset(Application.StartupPath & "\Reportes\NoExiste.rpt", Rs, 1, "PREVIEW", MsgRet))
        Assert.Equal("El reporte que intenta imprimir no se encuentra", MsgRet)

        Dim Subs() As String = {"Est_Lideres.rpt"}
        ' A plain string in place of a recordset must be refused with its own message, and it
        ' overwrites the MsgRet left by the first call.
        Dim SubRs() As Object = {"texto"}
        Assert.False(ImprimirConRecordset(Application.StartupPath & "\Reportes\Est_GerDistrib.rpt", Rs, 1, "PREVIEW", MsgRet, Subs, SubRs))
        Assert.Equal("Se requiere un recordset en el parámetro SubRs.", MsgRet)
    End Sub

End Class
