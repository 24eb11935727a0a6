''' <summary>
''' Exports the current period's pending orders as a package. Load shows the period name and calls
''' CargarDatos for the summary and the package list. Exportar asks lgExportar to generate the
''' package, handing it LblMsg for messages, and on success reloads the summary and list so that
''' they show the new package.
''' </summary>
Public Class FrmExportar

    ''' <summary>
    ''' The period's pending summary and the user's packages of the period.
    ''' </summary>
    Friend Sub CargarDatos()
        Dim Pedidos As Long = 0, Unidades As Long = 0, Distrib As Long = 0, PVP As Double = 0
        ' The four counters start at 0 and are displayed as GetValoresResumenPeriodo leaves them.
        GetValoresResumenPeriodo(NumPerActual, Pedidos, Unidades, Distrib, PVP)
        LblResumen.Text = "Pedidos: " & Pedidos & "    Unidades: " & Unidades & "    Distribuciones: " & Distrib & "    PVP: " & FormatoNumero(PVP)
        CargarPaquetesLW(LW)
    End Sub

    ''' <summary>
    ''' Registers a package of the pending orders; MsgRet holds the refusal.
    ''' </summary>
    Friend Function Exportar(ByRef MsgRet As String) As Boolean
        Dim Archivo As String = ""
        If Not New lgExportar().GenerarArchivoPedidos(NumPerActual, CliActual.Vnd_NroVen, CliActual.Nv_id, Archivo, MsgRet, 0, LblMsg) Then Return False
        LblMsg.Text = "Paquete registrado"
        ' Reloading after a success updates both the pending totals and the package list.
        CargarDatos()
        Return True
    End Function

    Private Sub FrmExportar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LblPeriodo.Text = GetNomPeriodo(NumPerActual)
        CargarDatos()
    End Sub

    Private Sub BtnExportar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExportar.Click
        Dim Msg As String = ""
        If Not Exportar(Msg) Then
            ' Clears whatever text the generator left in LblMsg before the refusal is shown.
            LblMsg.Text = ""
            MsgBox(Msg, MsgBoxStyle.Information, "Exportar Pedidos")
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
