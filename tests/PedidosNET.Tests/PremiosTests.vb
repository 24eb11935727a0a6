''' <summary>
''' Checks prize requests saved through lgSolicitudPremio.Grabar and package generation through
''' lgExportar.GenerarArchivoPedidos, and verifies the results with direct queries on Cn.
''' CantSolicitudes counts every row of solicitudpremio, which the rejection tests use to prove
''' nothing was written.
''' </summary>
Public Class PremiosTests

    Private Function Grabar(ByVal Sol As SolicitudPremio, ByRef MsgRet As String) As Boolean
        Return New lgSolicitudPremio().Grabar(Sol, MsgRet)
    End Function

    Private Function CantSolicitudes() As Long
        Return Cn.Execute("Select Count(*) From solicitudpremio").Fields(0).Value
    End Function

    <Fact>
    Public Sub SolicitudDentroDeLosPuntosSeGraba()
        Dim MsgRet As String = ""
        Dim Lista As List(Of SolicitudPremio) = Nothing
        Dim Sol As New SolicitudPremio With {.Vnd_NroVen = 1001, .Pre_Codigo = "BOLSO"}
        Ingresar(100)
        Assert.True(Grabar(Sol, MsgRet), MsgRet)
        ' Grabar writes the new id back into Sol, here 2.
        Assert.Equal(2L, Sol.Sol_id)
        Assert.True(New lgSolicitudPremio().GetListaSolicitudes(Lista, MsgRet, 200, 201), MsgRet)
        Dim S = Lista.Single(Function(x) x.Sol_id = 2)
        Assert.Equal({"ACOSTA FLORENCIA", "BOLSO", "BOLSO MATERO"}, {S.Cliente, S.Pre_Codigo, S.Pre_Desc})
        ' Cantidad was never set on Sol, yet it reads back as 1.
        Assert.Equal({103, 1}, {S.NumPer, S.Cantidad})
        ' With 300 as the only argument after MsgRet, the new request is not listed and the list
        ' comes back empty.
        Assert.True(New lgSolicitudPremio().GetListaSolicitudes(Lista, MsgRet, 300), MsgRet)
        Assert.Empty(Lista)
    End Sub

    <Fact>
    Public Sub SolicitudQueExcedeLosPuntosSeRechaza()
        Dim MsgRet As String = ""
        Ingresar(100)
        ' 500 points: 100 already requested plus 2 x 250.
        Assert.False(Grabar(New SolicitudPremio With {.Vnd_NroVen = 1001, .Pre_Codigo = "BOLSO", .Cantidad = 2}, MsgRet))
        Assert.Equal("El cliente ACOSTA FLORENCIA no tiene puntos suficientes para esta solicitud" & vbNewLine & "Intente bajar la cantidad solicitada", MsgRet)
        ' A client with no points gets a different message from one whose points fall short.
        Assert.False(Grabar(New SolicitudPremio With {.Vnd_NroVen = 1003, .Pre_Codigo = "REM01"}, MsgRet))
        Assert.Equal("El cliente CASTRO HILDA no tiene los puntos necesarios para solicitar premios", MsgRet)
        Assert.Equal(1L, CantSolicitudes())
    End Sub

    <Fact>
    Public Sub SolicitudRepetidaSeRechaza()
        Dim MsgRet As String = ""
        Ingresar(100)
        ' Client 1001 already has a REM01 request, so this one is refused as a repeat.
        Assert.False(Grabar(New SolicitudPremio With {.Vnd_NroVen = 1001, .Pre_Codigo = "REM01"}, MsgRet))
        Assert.Equal("Ya existe la solicitud de premio del cliente ACOSTA FLORENCIA", MsgRet)
        Assert.Equal(1L, CantSolicitudes())
    End Sub

    <Fact>
    Public Sub PaqueteRegistraYMarcaLosPedidosPendientes()
        Dim MsgRet As String = "", Archivo As String = ""
        Ingresar(100)
        Assert.True(New lgExportar().GenerarArchivoPedidos(NumPerActual, 100, 1, Archivo, MsgRet), MsgRet)
        Dim Rs = Cn.Execute("Select nropaq,pedidos,unidades,pvp,distribuciones,nv_id From paquete_cliente Where numper = 103 And vnd_nroven = 100")
        ' Fields are read by position in the Select order and compared as Double, so integer and
        ' decimal columns compare alike. The expected values are package 1, 1 order, 8 units, pvp
        ' 10800, 1 distribution and Nv_id 1.
        Assert.Equal({1.0, 1, 8, 10800, 1, 1}, Enumerable.Range(0, 6).Select(Function(i) CDbl(Rs(i).Value)))
        ' Order 1 now carries package number 1, which is why the second call finds nothing
        ' pending.
        Assert.Equal(1, Cn.Execute("Select nropaq From pedido Where pd_id = 1").Fields(0).Value)
        Assert.False(New lgExportar().GenerarArchivoPedidos(NumPerActual, 100, 1, Archivo, MsgRet))
        Assert.Equal("Ya no hay pedidos para armar nuevos paquetes.", MsgRet)
        Assert.Equal(1L, Cn.Execute("Select Count(*) From paquete_cliente").Fields(0).Value)
        ' With the own distribution only, the orders of the other distributions stay pending.
        Cn.Execute("Insert Into pedido (pd_id,vnd_nroven,nrovenger,nrovendis,nrovenlid,numper) Values (2,100,100,100,100,103),(3,1002,100,200,201,103)")
        Assert.True(New lgExportar().GenerarArchivoPedidos(NumPerActual, 100, 1, Archivo, MsgRet, SoloDistribucionPropia:=True), MsgRet)
        ' Order 2, of distribution 100, gets package 2; order 3, of distribution 200, keeps 0.
        Assert.Equal({2, 0}, {Cn.Execute("Select nropaq From pedido Where pd_id = 2").Fields(0).Value, Cn.Execute("Select nropaq From pedido Where pd_id = 3").Fields(0).Value})
    End Sub

End Class
