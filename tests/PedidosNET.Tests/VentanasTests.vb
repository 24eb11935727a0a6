Public Class VentanasTests

    ''' <summary>Whether Mono's window system takes input for F (Form.Enabled does not show it).</summary>
    Private Function Habilitada(ByVal F As Form) As Boolean
        Dim X = Type.GetType("System.Windows.Forms.XplatUI, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
        Return X.GetMethod("IsEnabled", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, {F.Handle})
    End Function

    ''' <summary>Shows F as FrmInicial's menus do and clicks Cerrar from within its dialog loop, as a user would.</summary>
    Private Sub AbrirYCerrar(ByVal Principal As Form, ByVal F As Form, ByVal Cerrar As Button)
        AddHandler F.Shown, Sub() F.BeginInvoke(New MethodInvoker(AddressOf Cerrar.PerformClick))
        F.ShowDialog()
        Assert.True(Habilitada(Principal), F.GetType().Name)
    End Sub

    <Fact>
    Public Sub CerrarDevuelveElMandoALaVentanaPrincipal()
        Ingresar(100)
        Dim Principal As New Form
        Principal.Show()
        Dim F1 As New FrmMovCliente : AbrirYCerrar(Principal, F1, F1.BtnCerrar)
        Dim F2 As New FrmPremioIncorpora : AbrirYCerrar(Principal, F2, F2.BtnCerrar)
        Dim F3 As New FrmLstClientes : AbrirYCerrar(Principal, F3, F3.btnCerrar)
        Dim F4 As New FrmSolicitudes : AbrirYCerrar(Principal, F4, F4.BtnCerrar)
        Dim F5 As New FrmExportar : AbrirYCerrar(Principal, F5, F5.BtnCerrar)
        Principal.Close()
    End Sub

End Class
