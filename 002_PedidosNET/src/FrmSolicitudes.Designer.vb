<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSolicitudes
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
        Me.LW = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.CboPremio = New System.Windows.Forms.ComboBox()
        Me.NudCantidad = New System.Windows.Forms.NumericUpDown()
        Me.BtnGrabar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.NudCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.BackColor = System.Drawing.Color.Black
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LblTitulo.Size = New System.Drawing.Size(640, 24)
        Me.LblTitulo.Text = "SOLICITUDES DE PREMIOS"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LW
        '
        Me.LW.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.LW.ForeColor = System.Drawing.Color.Maroon
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.HideSelection = False
        Me.LW.Location = New System.Drawing.Point(12, 32)
        Me.LW.MultiSelect = False
        Me.LW.Size = New System.Drawing.Size(616, 220)
        Me.LW.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "NroCli"
        Me.ColumnHeader1.Width = 60
        Me.ColumnHeader2.Text = "Cliente"
        Me.ColumnHeader2.Width = 220
        Me.ColumnHeader3.Text = "Premio"
        Me.ColumnHeader3.Width = 70
        Me.ColumnHeader4.Text = "Descripción"
        Me.ColumnHeader4.Width = 200
        Me.ColumnHeader5.Text = "Cant."
        Me.ColumnHeader5.Width = 50
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 262)
        Me.BtnNuevo.Size = New System.Drawing.Size(100, 24)
        Me.BtnNuevo.TabIndex = 0
        Me.BtnNuevo.Text = "Nuevo"
        '
        'LblCliente
        '
        Me.LblCliente.Location = New System.Drawing.Point(120, 267)
        Me.LblCliente.Size = New System.Drawing.Size(508, 18)
        Me.LblCliente.Text = "Elija el cliente con Nuevo"
        '
        'CboPremio
        '
        Me.CboPremio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPremio.Location = New System.Drawing.Point(12, 294)
        Me.CboPremio.Size = New System.Drawing.Size(380, 21)
        Me.CboPremio.TabIndex = 1
        '
        'NudCantidad
        '
        Me.NudCantidad.Location = New System.Drawing.Point(400, 294)
        Me.NudCantidad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudCantidad.Size = New System.Drawing.Size(60, 20)
        Me.NudCantidad.TabIndex = 2
        Me.NudCantidad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BtnGrabar
        '
        Me.BtnGrabar.Location = New System.Drawing.Point(528, 292)
        Me.BtnGrabar.Size = New System.Drawing.Size(100, 24)
        Me.BtnGrabar.TabIndex = 3
        Me.BtnGrabar.Text = "Grabar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(12, 330)
        Me.BtnEliminar.Size = New System.Drawing.Size(100, 24)
        Me.BtnEliminar.TabIndex = 4
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(528, 330)
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 24)
        Me.BtnCerrar.TabIndex = 5
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmSolicitudes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(640, 364)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.LW, Me.BtnNuevo, Me.LblCliente, Me.CboPremio, Me.NudCantidad, Me.BtnGrabar, Me.BtnEliminar, Me.BtnCerrar})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmSolicitudes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solicitudes de Premios"
        CType(Me.NudCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LW As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents CboPremio As System.Windows.Forms.ComboBox
    Friend WithEvents NudCantidad As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnGrabar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
