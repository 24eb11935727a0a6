<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCumpleanios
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
        Me.LblMes = New System.Windows.Forms.Label()
        Me.CboMes = New System.Windows.Forms.ComboBox()
        Me.LW = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.BackColor = System.Drawing.Color.Black
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LblTitulo.Size = New System.Drawing.Size(540, 24)
        Me.LblTitulo.Text = "CUMPLEAÑOS"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMes
        '
        Me.LblMes.Location = New System.Drawing.Point(12, 37)
        Me.LblMes.Size = New System.Drawing.Size(40, 18)
        Me.LblMes.Text = "Mes"
        '
        'CboMes
        '
        Me.CboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMes.Location = New System.Drawing.Point(56, 34)
        Me.CboMes.Size = New System.Drawing.Size(160, 21)
        Me.CboMes.TabIndex = 0
        '
        'LW
        '
        Me.LW.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.LW.ForeColor = System.Drawing.Color.Maroon
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.Location = New System.Drawing.Point(12, 64)
        Me.LW.Size = New System.Drawing.Size(516, 260)
        Me.LW.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Nro"
        Me.ColumnHeader1.Width = 60
        Me.ColumnHeader2.Text = "Cliente"
        Me.ColumnHeader2.Width = 240
        Me.ColumnHeader3.Text = "Fecha Nac"
        Me.ColumnHeader3.Width = 90
        Me.ColumnHeader4.Text = "Teléfono"
        Me.ColumnHeader4.Width = 100
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(428, 332)
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 24)
        Me.BtnCerrar.TabIndex = 1
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmCumpleanios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(540, 366)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.LblMes, Me.CboMes, Me.LW, Me.BtnCerrar})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmCumpleanios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cumpleaños"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LblMes As System.Windows.Forms.Label
    Friend WithEvents CboMes As System.Windows.Forms.ComboBox
    Friend WithEvents LW As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
