''' <summary>
''' Login screen. ValidarIngreso looks the client up by document number and compares the MD5 value
''' of the typed password with the stored pass_ingr. A failure clears the password box and returns
''' focus to the document box. TxDoc takes each key through ControlarTextoNum.
''' </summary>
Public Class FrmIngreso

    ''' <summary>
    ''' The user is the client of the document whose pass_ingr matches the password typed; on
    ''' success CliActual is that client and Cancelado is cleared.
    ''' </summary>
    Friend Function ValidarIngreso(ByVal NroDoc As String, ByVal Pass As String, ByRef MsgRet As String) As Boolean
        Dim Cli As New Cliente

        ' Val gives 0 for an empty or non-numeric document, so such input is refused before any
        ' lookup.
        If Val(NroDoc) = 0 Or Pass = "" Then
            MsgRet = "Ingrese el número de documento y la contraseña"
            Return False
        End If
        If Not New lgCliente().GetClientePorDocumento(Val(NroDoc), Cli, MsgRet) Then Return False
        ' Both sides are hash values, so the stored password is never compared as plain text.
        If Cli.pass_ingr <> GetValorMD5Cadena(Pass) Then
            MsgRet = "Documento o contraseña incorrectos"
            Return False
        End If

        CliActual = Cli
        Cancelado = False
        Return True
    End Function

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim MsgRet As String = ""

        If ValidarIngreso(TxDoc.Text, TxPass.Text, MsgRet) Then
            Me.Close()
        Else
            MsgBox(MsgRet, MsgBoxStyle.Information, "Ingreso al sistema")
            TxPass.Text = ""
            TxDoc.Focus()
        End If
    End Sub

    Private Sub TxDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxDoc.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ControlarTextoNum(TxDoc, KeyAscii, 0, False, False, False)
        ' The code that ControlarTextoNum may have changed is written back, so the box receives it
        ' in place of the typed key.
        e.KeyChar = Chr(KeyAscii)
    End Sub

End Class
