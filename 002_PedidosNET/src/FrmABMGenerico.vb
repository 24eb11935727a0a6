''' <summary>
''' Adds one row (code and description) to the lookup table Tabla; RegGenerico holds what was saved.
''' </summary>
Public Class FrmABMGenerico

    Public Tabla As String = ""
    Public CerrarAlGrabar As Boolean = False
    Public GenerarCodigo As Boolean = False
    Public RegGenerico As New Genericos

    Private Sub FrmABMGenerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Alta en " & Tabla
    End Sub

    Private Sub btnGrabar_Click(sender As Object, e As EventArgs) Handles btnGrabar.Click
        Dim Lg As New lgGenerico
        Dim Reg As New Genericos(0, Trim(TxDescripcion.Text))
        Dim MsgRet As String = ""

        If Lg.Grabar(Reg, Tabla, MsgRet) = False Then
            MsgBox(MsgRet, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        RegGenerico = Reg
        If CerrarAlGrabar Then Me.Close() Else TxDescripcion.Text = ""
    End Sub

End Class
