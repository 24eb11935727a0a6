<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMovCliente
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMovCliente))
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.LWD = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.LWR = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.LblInf = New System.Windows.Forms.Label
        Me.BtnMover = New System.Windows.Forms.Button
        Me.BtnSubir = New System.Windows.Forms.Button
        Me.BtnBajarLider = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PicVert = New System.Windows.Forms.PictureBox
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxNro = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LWL = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.LblDis = New System.Windows.Forms.Label
        Me.LblLid = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Black
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(52, 52)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(760, 21)
        Me.lblTitulo.TabIndex = 86
        Me.lblTitulo.Text = "MOVIMIENTOS DE CLIENTES"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LWD
        '
        Me.LWD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LWD.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.LWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWD.FullRowSelect = True
        Me.LWD.GridLines = True
        Me.LWD.HideSelection = False
        Me.LWD.Location = New System.Drawing.Point(56, 80)
        Me.LWD.MultiSelect = False
        Me.LWD.Name = "LWD"
        Me.LWD.Size = New System.Drawing.Size(324, 156)
        Me.LWD.TabIndex = 87
        Me.LWD.UseCompatibleStateImageBehavior = False
        Me.LWD.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Distribución"
        Me.ColumnHeader1.Width = 294
        '
        'LWR
        '
        Me.LWR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LWR.CheckBoxes = True
        Me.LWR.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader2})
        Me.LWR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWR.FullRowSelect = True
        Me.LWR.GridLines = True
        Me.LWR.HideSelection = False
        Me.LWR.Location = New System.Drawing.Point(388, 264)
        Me.LWR.MultiSelect = False
        Me.LWR.Name = "LWR"
        Me.LWR.Size = New System.Drawing.Size(416, 232)
        Me.LWR.TabIndex = 89
        Me.LWR.UseCompatibleStateImageBehavior = False
        Me.LWR.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Revendedor"
        Me.ColumnHeader3.Width = 342
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Unid"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 45
        '
        'LblInf
        '
        Me.LblInf.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.LblInf.Location = New System.Drawing.Point(52, 498)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(764, 56)
        Me.LblInf.TabIndex = 90
        '
        'BtnMover
        '
        Me.BtnMover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMover.ForeColor = System.Drawing.Color.White
        Me.BtnMover.Image = CType(resources.GetObject("BtnMover.Image"), System.Drawing.Image)
        Me.BtnMover.Location = New System.Drawing.Point(512, 502)
        Me.BtnMover.Name = "BtnMover"
        Me.BtnMover.Size = New System.Drawing.Size(122, 26)
        Me.BtnMover.TabIndex = 93
        Me.BtnMover.Text = "Cambiar Líder"
        Me.BtnMover.UseVisualStyleBackColor = True
        '
        'BtnSubir
        '
        Me.BtnSubir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSubir.ForeColor = System.Drawing.Color.White
        Me.BtnSubir.Image = CType(resources.GetObject("BtnSubir.Image"), System.Drawing.Image)
        Me.BtnSubir.Location = New System.Drawing.Point(388, 502)
        Me.BtnSubir.Name = "BtnSubir"
        Me.BtnSubir.Size = New System.Drawing.Size(122, 26)
        Me.BtnSubir.TabIndex = 92
        Me.BtnSubir.Text = "Subir Revendedor"
        Me.BtnSubir.UseVisualStyleBackColor = True
        '
        'BtnBajarLider
        '
        Me.BtnBajarLider.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBajarLider.ForeColor = System.Drawing.Color.White
        Me.BtnBajarLider.Image = CType(resources.GetObject("BtnBajarLider.Image"), System.Drawing.Image)
        Me.BtnBajarLider.Location = New System.Drawing.Point(56, 502)
        Me.BtnBajarLider.Name = "BtnBajarLider"
        Me.BtnBajarLider.Size = New System.Drawing.Size(122, 26)
        Me.BtnBajarLider.TabIndex = 91
        Me.BtnBajarLider.Text = "Bajar Lider"
        Me.BtnBajarLider.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.BarraHoriz
        Me.PictureBox1.Location = New System.Drawing.Point(52, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(756, 52)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 85
        Me.PictureBox1.TabStop = False
        '
        'PicVert
        '
        Me.PicVert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicVert.Image = My.Resources.Resources.BarraVertAzul
        Me.PicVert.Location = New System.Drawing.Point(0, -4)
        Me.PicVert.Name = "PicVert"
        Me.PicVert.Size = New System.Drawing.Size(52, 829)
        Me.PicVert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicVert.TabIndex = 83
        Me.PicVert.TabStop = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.White
        Me.BtnCerrar.Image = CType(resources.GetObject("BtnCerrar.Image"), System.Drawing.Image)
        Me.BtnCerrar.Location = New System.Drawing.Point(636, 502)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(122, 26)
        Me.BtnCerrar.TabIndex = 94
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(392, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 20)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "BUSCAR CLIENTE"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxNro
        '
        Me.TxNro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxNro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNro.Location = New System.Drawing.Point(396, 106)
        Me.TxNro.MaxLength = 7
        Me.TxNro.Name = "TxNro"
        Me.TxNro.Size = New System.Drawing.Size(84, 20)
        Me.TxNro.TabIndex = 96
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(396, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(401, 20)
        Me.Label2.TabIndex = 97
        '
        'LWL
        '
        Me.LWL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LWL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5})
        Me.LWL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWL.FullRowSelect = True
        Me.LWL.GridLines = True
        Me.LWL.HideSelection = False
        Me.LWL.Location = New System.Drawing.Point(56, 263)
        Me.LWL.MultiSelect = False
        Me.LWL.Name = "LWL"
        Me.LWL.Size = New System.Drawing.Size(324, 232)
        Me.LWL.TabIndex = 98
        Me.LWL.UseCompatibleStateImageBehavior = False
        Me.LWL.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Lider"
        Me.ColumnHeader4.Width = 297
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ped."
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 44
        '
        'LblDis
        '
        Me.LblDis.BackColor = System.Drawing.Color.Black
        Me.LblDis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDis.ForeColor = System.Drawing.Color.White
        Me.LblDis.Location = New System.Drawing.Point(56, 240)
        Me.LblDis.Name = "LblDis"
        Me.LblDis.Size = New System.Drawing.Size(324, 24)
        Me.LblDis.TabIndex = 99
        Me.LblDis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLid
        '
        Me.LblLid.BackColor = System.Drawing.Color.Black
        Me.LblLid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLid.ForeColor = System.Drawing.Color.White
        Me.LblLid.Location = New System.Drawing.Point(388, 240)
        Me.LblLid.Name = "LblLid"
        Me.LblLid.Size = New System.Drawing.Size(424, 24)
        Me.LblLid.TabIndex = 100
        Me.LblLid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmMovCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(805, 530)
        Me.Controls.Add(Me.LblLid)
        Me.Controls.Add(Me.LblDis)
        Me.Controls.Add(Me.LWL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxNro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.BtnMover)
        Me.Controls.Add(Me.BtnSubir)
        Me.Controls.Add(Me.BtnBajarLider)
        Me.Controls.Add(Me.LblInf)
        Me.Controls.Add(Me.LWR)
        Me.Controls.Add(Me.LWD)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PicVert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMovCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicVert As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LWD As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LWR As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblInf As System.Windows.Forms.Label
    Friend WithEvents BtnBajarLider As System.Windows.Forms.Button
    Friend WithEvents BtnSubir As System.Windows.Forms.Button
    Friend WithEvents BtnMover As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxNro As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LWL As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblDis As System.Windows.Forms.Label
    Friend WithEvents LblLid As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
End Class
