<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListadoPedidos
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
        Me.PicVert = New System.Windows.Forms.PictureBox()
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxNroCli = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxNroPed = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.LW = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicVert
        '
        Me.PicVert.Image = My.Resources.Resources.BarraVertAzul
        Me.PicVert.Location = New System.Drawing.Point(0, 0)
        Me.PicVert.Name = "PicVert"
        Me.PicVert.Size = New System.Drawing.Size(52, 420)
        Me.PicVert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicVert.TabStop = False
        '
        'LblTitulo
        '
        Me.LblTitulo.BackColor = System.Drawing.Color.Black
        Me.LblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(52, 0)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(708, 24)
        Me.LblTitulo.Text = "EDITAR PEDIDOS"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 38)
        Me.Label1.Text = "Período:"
        '
        'CboPeriodo
        '
        Me.CboPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodo.Location = New System.Drawing.Point(120, 35)
        Me.CboPeriodo.Name = "CboPeriodo"
        Me.CboPeriodo.Size = New System.Drawing.Size(170, 21)
        Me.CboPeriodo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(305, 38)
        Me.Label2.Text = "Cliente:"
        '
        'TxNroCli
        '
        Me.TxNroCli.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxNroCli.Location = New System.Drawing.Point(355, 35)
        Me.TxNroCli.MaxLength = 9
        Me.TxNroCli.Name = "TxNroCli"
        Me.TxNroCli.Size = New System.Drawing.Size(80, 20)
        Me.TxNroCli.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(450, 38)
        Me.Label3.Text = "Pedido:"
        '
        'TxNroPed
        '
        Me.TxNroPed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxNroPed.Location = New System.Drawing.Point(500, 35)
        Me.TxNroPed.MaxLength = 9
        Me.TxNroPed.Name = "TxNroPed"
        Me.TxNroPed.Size = New System.Drawing.Size(80, 20)
        Me.TxNroPed.TabIndex = 2
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(650, 33)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(100, 24)
        Me.BtnBuscar.TabIndex = 3
        Me.BtnBuscar.Text = "Buscar"
        '
        'LW
        '
        Me.LW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LW.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.LW.ForeColor = System.Drawing.Color.Maroon
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.HideSelection = False
        Me.LW.Location = New System.Drawing.Point(60, 66)
        Me.LW.MultiSelect = False
        Me.LW.Name = "LW"
        Me.LW.Size = New System.Drawing.Size(690, 300)
        Me.LW.TabIndex = 4
        Me.LW.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Pedido"
        Me.ColumnHeader1.Width = 70
        Me.ColumnHeader2.Text = "Grupo"
        Me.ColumnHeader2.Width = 60
        Me.ColumnHeader3.Text = "Fecha"
        Me.ColumnHeader3.Width = 80
        Me.ColumnHeader4.Text = "Cliente"
        Me.ColumnHeader4.Width = 260
        Me.ColumnHeader5.Text = "Tipo"
        Me.ColumnHeader5.Width = 120
        Me.ColumnHeader6.Text = "Unidades"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 70
        '
        'BtnEditar
        '
        Me.BtnEditar.Location = New System.Drawing.Point(60, 380)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(100, 26)
        Me.BtnEditar.TabIndex = 5
        Me.BtnEditar.Text = "Editar"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(170, 380)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(100, 26)
        Me.BtnEliminar.TabIndex = 6
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(650, 380)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 26)
        Me.BtnCerrar.TabIndex = 7
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmListadoPedidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(760, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.Label1, Me.CboPeriodo, Me.Label2, Me.TxNroCli, Me.Label3, Me.TxNroPed,
            Me.BtnBuscar, Me.LW, Me.BtnEditar, Me.BtnEliminar, Me.BtnCerrar, Me.PicVert})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmListadoPedidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos"
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicVert As System.Windows.Forms.PictureBox
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxNroCli As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxNroPed As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents LW As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
