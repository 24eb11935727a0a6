<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCambioPass
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxActual = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxNueva = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxConfirma = New System.Windows.Forms.TextBox()
        Me.BtnGrabar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Contraseña actual"
        '
        'TxActual
        '
        Me.TxActual.Location = New System.Drawing.Point(160, 12)
        Me.TxActual.Name = "TxActual"
        Me.TxActual.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxActual.Size = New System.Drawing.Size(150, 20)
        Me.TxActual.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nueva contraseña"
        '
        'TxNueva
        '
        Me.TxNueva.Location = New System.Drawing.Point(160, 42)
        Me.TxNueva.Name = "TxNueva"
        Me.TxNueva.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxNueva.Size = New System.Drawing.Size(150, 20)
        Me.TxNueva.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Confirme la contraseña"
        '
        'TxConfirma
        '
        Me.TxConfirma.Location = New System.Drawing.Point(160, 72)
        Me.TxConfirma.Name = "TxConfirma"
        Me.TxConfirma.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxConfirma.Size = New System.Drawing.Size(150, 20)
        Me.TxConfirma.TabIndex = 3
        '
        'BtnGrabar
        '
        Me.BtnGrabar.Location = New System.Drawing.Point(106, 108)
        Me.BtnGrabar.Name = "BtnGrabar"
        Me.BtnGrabar.Size = New System.Drawing.Size(100, 26)
        Me.BtnGrabar.TabIndex = 4
        Me.BtnGrabar.Text = "Grabar"
        Me.BtnGrabar.UseVisualStyleBackColor = True
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(210, 108)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 26)
        Me.BtnCerrar.TabIndex = 5
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'FrmCambioPass
        '
        Me.AcceptButton = Me.BtnGrabar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(324, 146)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnGrabar)
        Me.Controls.Add(Me.TxConfirma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxNueva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxActual)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCambioPass"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambiar Contraseña"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxActual As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxNueva As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxConfirma As System.Windows.Forms.TextBox
    Friend WithEvents BtnGrabar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
