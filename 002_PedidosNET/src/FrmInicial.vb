''' <summary>
''' Main menu window that runs the program's startup and opens its other screens. Load calls
''' ModAdo.Main and ends the process if it returns False. The first Shown event then does the rest
''' in order: it shows the logo, checks GetCargaHabilitada, shows the login dialog, writes the
''' user's name and level to the status bar, and hides client movement for higher levels. Each menu
''' item opens another form modally. Some handlers catch exceptions and show the message in a box.
''' State is shared through ModAdo.CliActual, the connection Cn and the Cancelado flag.
''' </summary>
Public Class FrmInicial
    ''' <summary>
    ''' Set True in Load and cleared on entering Shown, so the startup sequence in Shown can run at
    ''' most once.
    ''' </summary>
    Dim Primero As Boolean
    Public Sub MostrarImagen()
        Dim Bmp As Bitmap

        ' Dir returns an empty string when the file is missing, so without the logo the picture
        ' box is left as it was. The box starts just below the menu strip.
        If Dir(Application.StartupPath & "\Imagenes\Logo.jpg") <> "" Then
            Bmp = New Bitmap(Application.StartupPath & "\Imagenes\Logo.jpg")
            P1.Left = 0
            P1.Top = MenuStrip1.Height
            P1.Width = Me.Width
            P1.Height = Me.Height
            P1.Image = Bmp
        End If
    End Sub

    Public Sub MostrarDatosCliente()
        Dim TxtBar As String = ""

        TxtBar = ModAdo.CliActual.Vnd_Ape & " " & ModAdo.CliActual.Vnd_Nom
        ' A level not listed here adds no suffix, so the bar shows only surname and first name.
        Select Case ModAdo.CliActual.Nv_id
            Case Niveles.NvGerencia
                TxtBar = TxtBar & " - GERENTE COMERCIAL"
            Case Niveles.NvDistribuidor
                TxtBar = TxtBar & " - DISTRIBUIDOR"
            Case Niveles.NvLiderasGrupo
                TxtBar = TxtBar & " - LÍDER DE GRUPO"
        End Select

        StatusStrip1.Items(0).Text = TxtBar

    End Sub

    Private Sub CargaDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargaDeClientesToolStripMenuItem.Click
        Dim f As New FrmLstClientes
        f.ShowDialog()
        f = Nothing
    End Sub

    Private Sub FrmInicial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Primero = True

        ' End stops the process at once, so the Shown sequence never runs after a failed Main.
        If Not ModAdo.Main() Then End

    End Sub

    Private Sub FrmInicial_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Dim Txt As String = ""

        If Primero Then
            Primero = False

            ' Lets pending paint messages run so the form is drawn before the modal message box
            ' and login dialog block.
            Application.DoEvents()

            MostrarImagen()

            ' When loading is not enabled the campaign is treated as closed: the notice is shown,
            ' the connection is closed and the program ends before the login dialog appears.
            If Not GetCargaHabilitada() Then
                Txt = "NORTESOL ha cerrado la campaña actual"
                Txt = Txt & vbCrLf
                Txt = Txt & "En breve los datos de la nube serán actualizados con todas las novedades y cambios "
                Txt = Txt & "Cuando se termine con las modificaciones se rehabilitará el acceso "
                Txt = Txt & vbCrLf
                Txt = Txt & vbCrLf
                Txt = Txt & "Sepa disculpar las molestias y desde yá muchas gracias "
                MsgBox(Txt, MsgBoxStyle.Information, "Aviso del Sistema")
                Cn.Close()
                Cn = Nothing
                End
            End If

            ' Uses the default instance of FrmIngreso. Cancelado is read after the dialog closes,
            ' and if it is set the connection is closed and the program ends.
            FrmIngreso.ShowDialog()
            If Cancelado Then
                Cn.Close()
                End
            End If

            ' CliActual is read only here, after a successful login has returned.
            MostrarDatosCliente()

            ' Relies on the numeric order of Niveles: NvLiderasGrupo and every greater value lose
            ' the menu item.
            If ModAdo.CliActual.Nv_id >= Niveles.NvLiderasGrupo Then
                MovimientoDeClientesToolStripMenuItem.Visible = False
            End If

        End If
    End Sub

    Private Sub NuevoPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoPedidoToolStripMenuItem.Click
        Dim fP As New FrmPedido
        Dim Err As Exception

        ' An exception raised while the dialog is open is shown as a message instead of escaping
        ' the click handler.
        Try
            fP.ShowDialog()
            fP = Nothing
        Catch Err
            MsgBox(Err.Message, MsgBoxStyle.Information, "Pedidos")
        End Try

    End Sub

    Private Sub EditarPedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarPedidosToolStripMenuItem.Click
        Dim fLst As New FrmListadoPedidos
        Dim Err As Exception

        Try
            fLst.ShowDialog()
            fLst = Nothing
        Catch Err
            MsgBox(Err.Message, MsgBoxStyle.Information, "Pedidos")
        End Try

    End Sub

    Private Sub ExportarPedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarPedidosToolStripMenuItem.Click
        Dim f As New FrmExportar
        Dim Err As Exception

        Try
            f.ShowDialog()
            f = Nothing

        Catch Err
            MsgBox(Err.Message, MsgBoxStyle.Information, "Exportar Pedidos")
        End Try
    End Sub

    Private Sub SolicitudesDePremiosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolicitudesDePremiosToolStripMenuItem.Click
        Dim f As New FrmSolicitudes
        f.ShowDialog()
        f = Nothing
    End Sub

    Private Sub MovimientoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimientoDeClientesToolStripMenuItem.Click
        Dim f As FrmMovCliente
        Dim Err As Exception

        Try
            ' Repeats the level check from startup, so the form still refuses these users if the
            ' handler is reached another way.
            If ModAdo.CliActual.Nv_id >= Niveles.NvLiderasGrupo Then
                MsgBox("El movimiento de clientes no está disponible para líederes de grupo", MsgBoxStyle.Information, "Clientes")
                Exit Sub
            End If

            f = New FrmMovCliente
            f.ShowDialog()
            f = Nothing
        Catch Err
            MsgBox(Err.Message, MsgBoxStyle.Information, "Movimiento de clientes")
            Exit Sub
        End Try
    End Sub

    Private Sub ListadoPedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoPedidosToolStripMenuItem.Click
        ' Uses the form's default instance rather than a new object, so the same instance can be
        ' shown again on later clicks.
        FrmImpPedidos.ShowDialog()
    End Sub

    Private Sub CambiarContraseñaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarContraseñaToolStripMenuItem.Click
        FrmCambioPass.ShowDialog()
    End Sub

    Private Sub EsquemaDeEstructuraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsquemaDeEstructuraToolStripMenuItem.Click
        FrmImpEsqEstructura.ShowDialog()
    End Sub

    Private Sub CumpleañosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumpleañosToolStripMenuItem.Click
        FrmCumpleanios.ShowDialog()
    End Sub

    Private Sub SolicitarPremioPorIncorporacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolicitarPremioPorIncorporacionesToolStripMenuItem.Click
        ' There is no Try here, unlike the order handlers, so an exception from this dialog leaves
        ' the click handler unhandled.
        Dim f As New FrmPremioIncorpora

        f.ShowDialog()
        f = Nothing
    End Sub
End Class
