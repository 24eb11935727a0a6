Public Class FrmCambioPass

    ''' <summary>
    ''' The current password is checked as the login checks it; the new one must be given and
    ''' confirmed, and is saved with CambiarPassword.
    ''' </summary>
    Friend Function CambiarClave(ByVal Actual As String, ByVal Nueva As String, ByVal Confirma As String, ByRef MsgRet As String) As Boolean
        If GetValorMD5Cadena(Actual) <> CliActual.pass_ingr Then
            MsgRet = "La contraseña actual no es correcta"
            Return False
        End If
        If Nueva = "" Or Nueva <> Confirma Then
            MsgRet = "Ingrese la nueva contraseña y su confirmación iguales"
            Return False
        End If
        If Not CambiarPassword(Nueva, MsgRet) Then Return False

        MsgRet = "La contraseña fue cambiada"
        Return True
    End Function

    Private Sub BtnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGrabar.Click
        Dim MsgRet As String = ""
        Dim Ok As Boolean = CambiarClave(TxActual.Text, TxNueva.Text, TxConfirma.Text, MsgRet)

        MsgBox(MsgRet, MsgBoxStyle.Information, "Cambiar Contraseña")
        If Ok Then Me.Close()
    End Sub

    ' The default instance is reused, so the typed passwords are cleared on closing.
    Private Sub FrmCambioPass_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TxActual.Text = ""
        TxNueva.Text = ""
        TxConfirma.Text = ""
    End Sub

End Class
