''' <summary>
''' Lists the clients born in a chosen month within the user's structure. Load fills the month combo
''' and selects the current month, which raises SelectedIndexChanged and so runs Listar; each later
''' change of month runs it again. Listar rebuilds LW from a parameterized query on the shared
''' connection Cn and reports any error through MsgRet.
''' </summary>
Public Class FrmCumpleanios

    ''' <summary>
    ''' Clients of the user's structure born in month Mes (1 to 12), by day of birth.
    ''' </summary>
    Friend Function Listar(ByVal Mes As Integer, ByRef MsgRet As String) As Boolean
        Dim Rs As New ADODB.Recordset
        Dim Cmd As New ADODB.Command
        Dim Item As ListViewItem = Nothing
        Try
            LW.Items.Clear()
            Cmd.ActiveConnection = Cn
            ' Choose picks the filter column by level, with Math.Min capping Nv_id at 3: 1 gives
            ' NroVenGer, 2 gives NroVenDis, 3 or more gives NroVenLid (Nv_id 5 filters by
            ' NroVenLid). The date is formatted by the server with MascaraFecha.
            Cmd.CommandText = "Select Vnd_NroVen,CONCAT(Vnd_Ape,' ',Vnd_Nom),DATE_FORMAT(Vnd_FecNac,'" & MascaraFecha & "'),Vnd_TE From clientes" & _
                              " Where MONTH(Vnd_FecNac) = ? And " & Choose(Math.Min(CliActual.Nv_id, 3), "NroVenGer", "NroVenDis", "NroVenLid") & " = ?" & _
                              " Order By DAY(Vnd_FecNac),2"
            ' ADO binds the ? markers by position, so the month must be appended before the client
            ' number.
            Cmd.Parameters.Append(Cmd.CreateParameter("Mes", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , Mes))
            ' CInt throws OverflowException for a number beyond Integer range, and the Catch turns
            ' that into MsgRet.
            Cmd.Parameters.Append(Cmd.CreateParameter("NroVen", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , CInt(CliActual.Vnd_NroVen)))
            Rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            Rs.Open(Cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockUnspecified)
            Do While Not Rs.EOF
                ' The row text is the client number; the sub-items are the full name, the
                ' formatted birth date and the phone, in query column order.
                Item = LW.Items.Add(CStr(Rs(0).Value))
                Item.SubItems.Add(Rs(1).Value)
                Item.SubItems.Add(Rs(2).Value)
                Item.SubItems.Add(Rs(3).Value)
                Rs.MoveNext()
            Loop
            Rs.Close()
            Return True
        Catch ex As Exception
            MsgRet = ex.Message & vbCrLf & "(Cumpleaños)"
            Return False
        End Try
    End Function

    Private Sub FrmCumpleanios_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CboMes.Items.Clear()
        For i As Integer = 1 To 12
            CboMes.Items.Add(Meses(i))
        Next
        ' Month returns 1 to 12 and the combo index is 0-based, so March selects index 2; this
        ' assignment also triggers the first listing.
        CboMes.SelectedIndex = Month(Today) - 1
    End Sub

    Private Sub CboMes_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboMes.SelectedIndexChanged
        Dim Msg As String = ""
        ' Adding 1 turns the 0-based index back into the month number that the query compares with
        ' MONTH().
        If Not Listar(CboMes.SelectedIndex + 1, Msg) Then MsgBox(Msg, MsgBoxStyle.Information, "Cumpleaños")
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
