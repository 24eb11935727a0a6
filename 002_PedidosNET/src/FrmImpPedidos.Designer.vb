<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpPedidos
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
        Me.CboDis = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboLid = New System.Windows.Forms.ComboBox()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicVert
        '
        Me.PicVert.Image = My.Resources.Resources.BarraVertAzul
        Me.PicVert.Location = New System.Drawing.Point(0, 0)
        Me.PicVert.Name = "PicVert"
        Me.PicVert.Size = New System.Drawing.Size(52, 170)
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
        Me.LblTitulo.Size = New System.Drawing.Size(398, 24)
        Me.LblTitulo.Text = "IMPRIMIR LISTA DE PEDIDOS"
        Me.LblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 48)
        Me.Label1.Text = "Distribuidor:"
        '
        'CboDis
        '
        Me.CboDis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDis.Location = New System.Drawing.Point(140, 45)
        Me.CboDis.Name = "CboDis"
        Me.CboDis.Size = New System.Drawing.Size(290, 21)
        Me.CboDis.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 82)
        Me.Label2.Text = "Líder:"
        '
        'CboLid
        '
        Me.CboLid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLid.Location = New System.Drawing.Point(140, 79)
        Me.CboLid.Name = "CboLid"
        Me.CboLid.Size = New System.Drawing.Size(290, 21)
        Me.CboLid.TabIndex = 1
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(220, 126)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(100, 26)
        Me.BtnImprimir.TabIndex = 2
        Me.BtnImprimir.Text = "Imprimir"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCerrar.Location = New System.Drawing.Point(330, 126)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(100, 26)
        Me.BtnCerrar.TabIndex = 3
        Me.BtnCerrar.Text = "Cerrar"
        '
        'FrmImpPedidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.BtnCerrar
        Me.ClientSize = New System.Drawing.Size(450, 170)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblTitulo, Me.Label1, Me.CboDis, Me.Label2, Me.CboLid, Me.BtnImprimir, Me.BtnCerrar, Me.PicVert})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImpPedidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos"
        CType(Me.PicVert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicVert As System.Windows.Forms.PictureBox
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboDis As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboLid As System.Windows.Forms.ComboBox
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
