''' <summary>
''' Opens the program's connection the way ModAdo.Main does (Cfg\Conexion.txt names the server),
''' reloads the demo database and logs a demo user in, as FrmIngreso leaves CliActual.
''' </summary>
Public Module Base

    Public Sub Conectar()
        Dim MsgRet As String = ""
        Dim IP As String = ""
        CargarMeses()
        Assert.True(GetValoresConexion(MsgRet, IP), MsgRet)
        Assert.Equal("127.0.0.1", IP)
        Assert.True(ConectarMySQL(MsgRet, IP), MsgRet)
        NumPerActual = GetNumPerActual()
    End Sub

    ''' <summary>Loads a fresh ped_demo from db/schema.sql and db/demo.sql and connects again.</summary>
    Public Sub RecargarBase()
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(Dir, "002_PedidosNET", "db"))
            Dir = IO.Path.GetDirectoryName(Dir.TrimEnd("/"c))
        Loop
        Dir = IO.Path.Combine(Dir, "002_PedidosNET", "db")
        Dim P = Process.Start(New ProcessStartInfo("bash", "-c ""mariadb -e 'drop database if exists ped_demo; create database ped_demo' && mariadb ped_demo < schema.sql && mariadb ped_demo < demo.sql""") With {.WorkingDirectory = Dir, .UseShellExecute = False})
        P.WaitForExit()
        Assert.Equal(0, P.ExitCode)
        Conectar()
    End Sub

    ''' <summary>Fresh database, and the demo client NroVen as the logged-in user.</summary>
    Public Sub Ingresar(ByVal NroVen As Long)
        Dim MsgRet As String = ""
        RecargarBase()
        CliActual = New Cliente
        Assert.True(New lgCliente().GetClientePorID(NroVen, CliActual, MsgRet), MsgRet)
    End Sub

End Module
