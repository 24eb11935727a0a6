<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportar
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
        Me.LblPeriodo = New System.Windows.Forms.Label()
        Me.LblResumen = New System.Windows.Forms.Label()
        Me.LW = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.BackColor = System.Drawing.Color.Black
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LblTitulo.Size = New System.Drawing.Size(600, 24)
        Me.LblTitulo.Text = "EXPORTAR PEDIDOS"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPeriodo
        '
        Me.LblPeriodo.Location = New System.Drawing.Point(12, 32)
        Me.LblPeriodo.Size = New System.Drawing.Size(576, 18)
        '
        'LblResumen
        '
        Me.LblResumen.ForeColor = System.Drawing.Color.Maroon
        Me.LblResumen.Location = New System.Drawing.Point(12, 54)
        Me.LblResumen.Size = New System.Drawing.Size(576, 18)
        '
        'LW
        '
        Me.LW.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.HideSelection = False
        Me.LW.Location = New System.Drawing.Point(12, 80)
        Me.LW.MultiSelect = False
        Me.LW.Size = New System.Drawing.Size(576, 200)
        Me.LW.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Paquete"
        Me.ColumnHeader1.Width = 70
        Me.ColumnHeader2.Text = "Cliente"
        Me.ColumnHeader2.Width = 250
        Me.ColumnHeader3.Text = "Pedidos"
        Me.ColumnHeader3.Width = 70
        Me.ColumnHeader4.Text = "Unidades"
        Me.ColumnHeader4.Width = 70
        Me.ColumnHeader5.Text = "PVP"
        Me.ColumnHeader5.Width = 90
        '
        'LblMsg
        '
        Me.LblMsg.Location = New System.Drawing.Point(12, 290)
        Me.LblMsg.Size = New System.Drawing.Size(300, 18)
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(330, 286)
        Me.BtnExportar.Size = New System.Drawing.Size(125, 26)
        Me.BtnExportar.TabIndex = 0
        Me.BtnExportar.Text = "Generar paquete"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(463, 286)
        Me.BtnCerrar.Size = New System.Drawing.Size(125, 26)
        Me.BtnCerrar.TabIndex = 1
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmExportar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(600, 322)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.LblPeriodo, Me.LblResumen, Me.LW, Me.LblMsg, Me.BtnExportar, Me.BtnCerrar})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmExportar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar Pedidos"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LblPeriodo As System.Windows.Forms.Label
    Friend WithEvents LblResumen As System.Windows.Forms.Label
    Friend WithEvents LW As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
