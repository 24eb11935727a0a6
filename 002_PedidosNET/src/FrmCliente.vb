''' <summary>
''' New (IdCliente = 0) or edited client. The controls whose Tag is a Cliente property are mapped by
''' ModEntidades; the birth date is copied by hand so that an empty one reaches lgCliente's own checks.
''' A save sets Cancelado = False.
''' </summary>
Public Class FrmCliente

    Public IdCliente As Long = 0
    ''' <summary>
    ''' Filled by Iniciar when editing and refilled from the controls by GrabarCliente, so one
    ''' object carries the client from loading to saving.
    ''' </summary>
    Dim Cli As New Cliente

    Friend Function Iniciar(ByRef MsgRet As String) As Boolean
        CargarProvinciasManual(CbPrv)
        ' The level combo is filled before the new-client early return, so new and edited clients
        ' both get its list.
        If Not New lgGenerico().CargarCombo(CbNivel, "", True, MsgRet, "Select Nv_id,Nv_Desc From nivel_vendedor Order By 1") Then Return False
        ' BtnIni is enabled only when IdCliente is 0, so an edited client's TxIni number cannot be
        ' picked again here.
        BtnIni.Enabled = (IdCliente = 0)
        If IdCliente = 0 Then
            LimpiarForm(Me)
            Return True
        End If
        If Not New lgCliente().GetClientePorID(IdCliente, Cli, MsgRet) Then Return False
        If Not MostrarEntidadEnForm(Cli, Me, MsgRet) Then Return False
        TxFecNac.Text = Cli.Vnd_FecNac
        LblIni.Text = GetNombreCliente(Cli.Vnd_NroVen_Ini)
        Return True
    End Function

    Friend Function GrabarCliente(ByRef MsgRet As String) As Boolean
        Dim Loc_id As Long = 0
        If Not CargarEntidadDesdeForm(Cli, Me, "clientes", MsgRet) Then Return False
        Cli.Vnd_FecNac = TxFecNac.Text
        ' AltaLocalidad runs only when a locality text was typed; with none, Loc_id stays 0 and
        ' Cli.Loc_id is set to 0 below.
        If Cli.Loc_Desc <> "" AndAlso Not AltaLocalidad(Cli.Loc_Desc, Cli.Prv_id, Loc_id) Then
            MsgRet = "No se pudo registrar la localidad " & Cli.Loc_Desc
            Return False
        End If
        Cli.Loc_id = Loc_id
        If Not New lgCliente().Grabar(Cli, MsgRet) Then Return False
        ' Cancelado is shared state: clearing it lets the opener tell a saved client from a form
        ' closed without saving.
        Cancelado = False
        Return True
    End Function

    Private Sub FrmCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim MsgRet As String = ""
        Me.Text = IIf(IdCliente = 0, "Nuevo cliente", "Cliente " & IdCliente)
        If Not Iniciar(MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Clientes")
    End Sub

    Private Sub BtnIni_Click(sender As Object, e As EventArgs) Handles BtnIni.Click
        ' The current number and name are handed to SeleccionarCliente, and the boxes are
        ' rewritten from whatever it leaves in them.
        Dim NroVen As String = TxIni.Text
        Dim Nombre As String = LblIni.Text
        SeleccionarCliente(NroVen, Nombre)
        TxIni.Text = NroVen
        LblIni.Text = Nombre
    End Sub

    Private Sub BtnGrabar_Click(sender As Object, e As EventArgs) Handles BtnGrabar.Click
        Dim MsgRet As String = ""
        If GrabarCliente(MsgRet) Then
            Me.Close()
        Else
            MsgBox(MsgRet, MsgBoxStyle.Information, "Clientes")
        End If
    End Sub

End Class
