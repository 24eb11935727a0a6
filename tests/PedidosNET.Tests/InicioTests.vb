''' <summary>
''' Covers login through FrmIngreso, the status line of FrmInicial, password change through
''' FrmCambioPass and the load-blocking flag. These share the globals CliActual and Cancelado and
''' the connection Cn.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub IngresoDeUsuarioDemoMuestraNombreYRol()
        Dim MsgRet As String = ""
        RecargarBase()
        Assert.True(New FrmIngreso().ValidarIngreso("22200200", "1234", MsgRet), MsgRet)
        Assert.Equal(200L, CliActual.Vnd_NroVen)
        Assert.False(Cancelado)
        ' ValidarIngreso cleared Cancelado on success, as asserted above. It is set back here so
        ' this login's state does not carry into other tests.
        Cancelado = True

        Dim f As New FrmInicial
        f.MostrarDatosCliente()
        Assert.Equal("LOPEZ BEATRIZ - DISTRIBUIDOR", f.StatusStrip1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub IngresoConClaveErroneaOVaciaRechazado()
        Dim MsgRet As String = ""
        Dim f As New FrmIngreso
        Conectar()
        ' A fresh Cliente makes the final 0 prove that none of the rejected attempts filled
        ' CliActual.
        CliActual = New Cliente
        Assert.False(f.ValidarIngreso("22200200", "4321", MsgRet))
        Assert.Equal("Documento o contraseña incorrectos", MsgRet)
        Assert.False(f.ValidarIngreso("22200200", "", MsgRet))
        Assert.False(f.ValidarIngreso("99999999", "1234", MsgRet))
        Assert.Equal(0L, CliActual.Vnd_NroVen)
        Assert.True(Cancelado)
    End Sub

    <Fact>
    Public Sub CambioDeClaveHabilitaLaNuevaYNoLaVieja()
        Dim MsgRet As String = ""
        Dim f As New FrmCambioPass
        Dim g As New FrmIngreso
        Ingresar(201)
        Assert.False(f.CambiarClave("9999", "abcd", "abcd", MsgRet))
        Assert.False(f.CambiarClave("1234", "abcd", "abce", MsgRet))
        Assert.False(f.CambiarClave("1234", "", "", MsgRet))
        Assert.True(f.CambiarClave("1234", "abcd", "abcd", MsgRet), MsgRet)

        ' The change is stored, so the old password now fails for this document and the new one
        ' succeeds.
        Assert.False(g.ValidarIngreso("25201201", "1234", MsgRet))
        Assert.True(g.ValidarIngreso("25201201", "abcd", MsgRet), MsgRet)
        Cancelado = True
    End Sub

    <Fact>
    Public Sub CargaBloqueadaInformaCampaniaCerrada()
        RecargarBase()
        Assert.True(GetCargaHabilitada())
        Cn.Execute("Update parametros Set par_bloquearcarga = 1")
        Assert.False(GetCargaHabilitada())
        ' The flag is returned to 0 so loading stays enabled for the tests that follow.
        Cn.Execute("Update parametros Set par_bloquearcarga = 0")
    End Sub

End Class
