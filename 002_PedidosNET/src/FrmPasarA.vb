''' <summary>
''' Destination pick for FrmMovCliente.Mover (default instance): lists the clients of level Nv_id_Mostrar
''' in the gerencia NroVenGer (or else the distribution NroVenDis) except NroVenExcl. Accepting a row
''' sets NroVen_Sel and Cancelado = False.
''' </summary>
Public Class FrmPasarA

    ''' <summary>
    ''' Level of the clients listed; this and the three fields below are set by the caller before
    ''' the form is shown.
    ''' </summary>
    Public Nv_id_Mostrar As Integer = 0
    Public NroVenGer As Long = 0
    Public NroVenDis As Long = 0
    Public NroVenExcl As Long = 0

    Friend Function Listar(ByRef MsgRet As String) As Boolean
        Dim Cmd As New ADODB.Command
        Dim Rs As New ADODB.Recordset
        Dim Item As ListViewItem = Nothing
        Try
            Cmd.ActiveConnection = Cn
            ' NroVenGer wins when it is not 0, else NroVenDis is used: with NroVenGer 0 and
            ' NroVenDis 15 the filter is NroVenDis = 15. The parameter below uses the same test,
            ' so column and value always match.
            Cmd.CommandText = "Select Vnd_NroVen,Vnd_Ape,Vnd_Nom From clientes Where Nv_id = ? And " & _
                IIf(NroVenGer <> 0, "NroVenGer", "NroVenDis") & " = ? And Vnd_NroVen <> ? Order By Vnd_Ape,Vnd_Nom"
            Cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            ' The parameters are appended in the order of the ? markers: level, structure number,
            ' excluded number.
            Cmd.Parameters.Append(Cmd.CreateParameter("Nv_id", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , Nv_id_Mostrar))
            Cmd.Parameters.Append(Cmd.CreateParameter("NroVen", ADODB.DataTypeEnum.adBigInt, ADODB.ParameterDirectionEnum.adParamInput, , IIf(NroVenGer <> 0, NroVenGer, NroVenDis)))
            Cmd.Parameters.Append(Cmd.CreateParameter("NroVenExcl", ADODB.DataTypeEnum.adBigInt, ADODB.ParameterDirectionEnum.adParamInput, , NroVenExcl))
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Cmd, Type.Missing, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            LW.Items.Clear()
            Do While Not Rs.EOF
                ' The row text is the client number, which Aceptar reads back with Val.
                Item = LW.Items.Add(Rs.Fields("Vnd_NroVen").Value)
                Item.SubItems.Add(Rs.Fields("Vnd_Ape").Value & " " & Rs.Fields("Vnd_Nom").Value)
                Rs.MoveNext()
            Loop
            Rs.Close()
            ' The first row is preselected so that Accept works at once.
            If LW.Items.Count > 0 Then LW.Items(0).Selected = True
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Pasar a)"
            Return False
        End Try
    End Function

    Friend Function Aceptar() As Boolean
        ' With no selected row, nothing is set and the form stays open.
        If LW.SelectedItems.Count = 0 Then Return False
        ' NroVen_Sel is shared state read by the caller once the form closes.
        NroVen_Sel = Val(LW.SelectedItems(0).Text)
        Cancelado = False
        Return True
    End Function

    Private Sub FrmPasarA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim MsgRet As String = ""
        If Not Listar(MsgRet) Then MsgBox(MsgRet, MsgBoxStyle.Information, "Pasar a")
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click, LW.DoubleClick
        If Aceptar() Then Me.Close()
    End Sub

End Class
