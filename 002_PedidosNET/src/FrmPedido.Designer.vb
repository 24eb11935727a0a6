<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPedido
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
        Me.LblPeriodo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxNroVen = New System.Windows.Forms.TextBox()
        Me.BtnBuscarCli = New System.Windows.Forms.Button()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxArt = New System.Windows.Forms.TextBox()
        Me.BtnBuscarArt = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxCant = New System.Windows.Forms.TextBox()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.LW = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.GrpSmj = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Tx50 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Tx50Op = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboPremio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxObs = New System.Windows.Forms.TextBox()
        Me.BtnGrabar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSmj.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicVert
        '
        Me.PicVert.Image = My.Resources.Resources.BarraVertAzul
        Me.PicVert.Location = New System.Drawing.Point(0, 0)
        Me.PicVert.Name = "PicVert"
        Me.PicVert.Size = New System.Drawing.Size(52, 480)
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
        Me.LblTitulo.Text = "NUEVO PEDIDO"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(60, 34)
        Me.Label1.Text = "Período:"
        '
        'LblPeriodo
        '
        Me.LblPeriodo.AutoSize = True
        Me.LblPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblPeriodo.Location = New System.Drawing.Point(140, 34)
        Me.LblPeriodo.Name = "LblPeriodo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 62)
        Me.Label2.Text = "Cliente:"
        '
        'TxNroVen
        '
        Me.TxNroVen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxNroVen.Location = New System.Drawing.Point(140, 59)
        Me.TxNroVen.MaxLength = 9
        Me.TxNroVen.Name = "TxNroVen"
        Me.TxNroVen.Size = New System.Drawing.Size(80, 20)
        Me.TxNroVen.TabIndex = 0
        '
        'BtnBuscarCli
        '
        Me.BtnBuscarCli.Location = New System.Drawing.Point(224, 58)
        Me.BtnBuscarCli.Name = "BtnBuscarCli"
        Me.BtnBuscarCli.Size = New System.Drawing.Size(30, 22)
        Me.BtnBuscarCli.TabIndex = 1
        Me.BtnBuscarCli.Text = "..."
        '
        'LblCliente
        '
        Me.LblCliente.ForeColor = System.Drawing.Color.Maroon
        Me.LblCliente.Location = New System.Drawing.Point(260, 62)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(490, 16)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 92)
        Me.Label3.Text = "Artículo:"
        '
        'TxArt
        '
        Me.TxArt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxArt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxArt.Location = New System.Drawing.Point(140, 89)
        Me.TxArt.MaxLength = 20
        Me.TxArt.Name = "TxArt"
        Me.TxArt.Size = New System.Drawing.Size(100, 20)
        Me.TxArt.TabIndex = 2
        '
        'BtnBuscarArt
        '
        Me.BtnBuscarArt.Location = New System.Drawing.Point(244, 88)
        Me.BtnBuscarArt.Name = "BtnBuscarArt"
        Me.BtnBuscarArt.Size = New System.Drawing.Size(30, 22)
        Me.BtnBuscarArt.TabIndex = 3
        Me.BtnBuscarArt.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(284, 92)
        Me.Label4.Text = "Cantidad:"
        '
        'TxCant
        '
        Me.TxCant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxCant.Location = New System.Drawing.Point(350, 89)
        Me.TxCant.MaxLength = 5
        Me.TxCant.Name = "TxCant"
        Me.TxCant.Size = New System.Drawing.Size(60, 20)
        Me.TxCant.TabIndex = 4
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Location = New System.Drawing.Point(420, 87)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(90, 24)
        Me.BtnAgregar.TabIndex = 5
        Me.BtnAgregar.Text = "Agregar"
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(516, 87)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(90, 24)
        Me.BtnQuitar.TabIndex = 6
        Me.BtnQuitar.Text = "Quitar"
        '
        'LW
        '
        Me.LW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LW.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.LW.ForeColor = System.Drawing.Color.Maroon
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.HideSelection = False
        Me.LW.Location = New System.Drawing.Point(60, 118)
        Me.LW.MultiSelect = False
        Me.LW.Name = "LW"
        Me.LW.Size = New System.Drawing.Size(690, 230)
        Me.LW.TabIndex = 7
        Me.LW.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Código"
        Me.ColumnHeader1.Width = 80
        Me.ColumnHeader2.Text = "Descripción"
        Me.ColumnHeader2.Width = 250
        Me.ColumnHeader3.Text = "Tipo"
        Me.ColumnHeader3.Width = 110
        Me.ColumnHeader4.Text = "Cant."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Text = "Precio"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 90
        Me.ColumnHeader6.Text = "Importe"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 90
        '
        'GrpSmj
        '
        Me.GrpSmj.Controls.Add(Me.Label5)
        Me.GrpSmj.Controls.Add(Me.Tx50)
        Me.GrpSmj.Controls.Add(Me.Label6)
        Me.GrpSmj.Controls.Add(Me.Tx50Op)
        Me.GrpSmj.Controls.Add(Me.Label7)
        Me.GrpSmj.Controls.Add(Me.CboPremio)
        Me.GrpSmj.Location = New System.Drawing.Point(60, 354)
        Me.GrpSmj.Name = "GrpSmj"
        Me.GrpSmj.Size = New System.Drawing.Size(690, 52)
        Me.GrpSmj.TabIndex = 8
        Me.GrpSmj.Text = "Semijoyas"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Text = "Unidad 50%:"
        Me.Tx50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tx50.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Tx50.Location = New System.Drawing.Point(88, 19)
        Me.Tx50.MaxLength = 20
        Me.Tx50.Name = "Tx50"
        Me.Tx50.Size = New System.Drawing.Size(90, 20)
        Me.Tx50.TabIndex = 0
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(190, 22)
        Me.Label6.Text = "Opcional 50%:"
        Me.Tx50Op.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tx50Op.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Tx50Op.Location = New System.Drawing.Point(280, 19)
        Me.Tx50Op.MaxLength = 20
        Me.Tx50Op.Name = "Tx50Op"
        Me.Tx50Op.Size = New System.Drawing.Size(90, 20)
        Me.Tx50Op.TabIndex = 1
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(384, 22)
        Me.Label7.Text = "Remera promo:"
        Me.CboPremio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPremio.Location = New System.Drawing.Point(470, 18)
        Me.CboPremio.Name = "CboPremio"
        Me.CboPremio.Size = New System.Drawing.Size(210, 21)
        Me.CboPremio.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(60, 416)
        Me.Label8.Text = "Observaciones:"
        '
        'TxObs
        '
        Me.TxObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxObs.Location = New System.Drawing.Point(150, 413)
        Me.TxObs.MaxLength = 255
        Me.TxObs.Name = "TxObs"
        Me.TxObs.Size = New System.Drawing.Size(600, 20)
        Me.TxObs.TabIndex = 9
        '
        'BtnGrabar
        '
        Me.BtnGrabar.Location = New System.Drawing.Point(540, 446)
        Me.BtnGrabar.Name = "BtnGrabar"
        Me.BtnGrabar.Size = New System.Drawing.Size(100, 26)
        Me.BtnGrabar.TabIndex = 10
        Me.BtnGrabar.Text = "Grabar"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(650, 446)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 26)
        Me.BtnCerrar.TabIndex = 11
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.Label1, Me.LblPeriodo, Me.Label2, Me.TxNroVen, Me.BtnBuscarCli, Me.LblCliente,
            Me.Label3, Me.TxArt, Me.BtnBuscarArt, Me.Label4, Me.TxCant, Me.BtnAgregar, Me.BtnQuitar, Me.LW, Me.GrpSmj, Me.Label8, Me.TxObs, Me.BtnGrabar, Me.BtnCerrar, Me.PicVert})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos"
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSmj.ResumeLayout(False)
        Me.GrpSmj.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicVert As System.Windows.Forms.PictureBox
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblPeriodo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxNroVen As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscarCli As System.Windows.Forms.Button
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxArt As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscarArt As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxCant As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents LW As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GrpSmj As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Tx50 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Tx50Op As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboPremio As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxObs As System.Windows.Forms.TextBox
    Friend WithEvents BtnGrabar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
