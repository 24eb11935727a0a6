<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpEsqEstructura
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.LblDistrib = New System.Windows.Forms.Label()
        Me.CboDistrib = New System.Windows.Forms.ComboBox()
        Me.ChkByN = New System.Windows.Forms.CheckBox()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.BackColor = System.Drawing.Color.Black
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LblTitulo.Size = New System.Drawing.Size(400, 24)
        Me.LblTitulo.Text = "ESQUEMA DE ESTRUCTURA"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDistrib
        '
        Me.LblDistrib.Location = New System.Drawing.Point(12, 39)
        Me.LblDistrib.Size = New System.Drawing.Size(90, 18)
        Me.LblDistrib.Text = "Distribución"
        '
        'CboDistrib
        '
        Me.CboDistrib.DisplayMember = "Cliente"
        Me.CboDistrib.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDistrib.Location = New System.Drawing.Point(104, 36)
        Me.CboDistrib.Size = New System.Drawing.Size(284, 21)
        Me.CboDistrib.TabIndex = 0
        '
        'ChkByN
        '
        Me.ChkByN.Location = New System.Drawing.Point(104, 66)
        Me.ChkByN.Size = New System.Drawing.Size(200, 20)
        Me.ChkByN.TabIndex = 1
        Me.ChkByN.Text = "Blanco y negro"
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(180, 100)
        Me.BtnImprimir.Size = New System.Drawing.Size(100, 24)
        Me.BtnImprimir.TabIndex = 2
        Me.BtnImprimir.Text = "Imprimir"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(288, 100)
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 24)
        Me.BtnCerrar.TabIndex = 3
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmImpEsqEstructura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(400, 136)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.LblDistrib, Me.CboDistrib, Me.ChkByN, Me.BtnImprimir, Me.BtnCerrar})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmImpEsqEstructura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esquema de estructura"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LblDistrib As System.Windows.Forms.Label
    Friend WithEvents CboDistrib As System.Windows.Forms.ComboBox
    Friend WithEvents ChkByN As System.Windows.Forms.CheckBox
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
