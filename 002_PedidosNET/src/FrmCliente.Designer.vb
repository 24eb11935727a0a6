<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCliente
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
        Me.TxApe = New System.Windows.Forms.TextBox()
        Me.TxNom = New System.Windows.Forms.TextBox()
        Me.TxTipoDoc = New System.Windows.Forms.TextBox()
        Me.TxNroDoc = New System.Windows.Forms.TextBox()
        Me.CbNivel = New System.Windows.Forms.ComboBox()
        Me.TxFecNac = New System.Windows.Forms.TextBox()
        Me.TxSexo = New System.Windows.Forms.TextBox()
        Me.TxIni = New System.Windows.Forms.TextBox()
        Me.TxDirecc = New System.Windows.Forms.TextBox()
        Me.CbPrv = New System.Windows.Forms.ComboBox()
        Me.TxLoc = New System.Windows.Forms.TextBox()
        Me.TxTE = New System.Windows.Forms.TextBox()
        Me.TxFax = New System.Windows.Forms.TextBox()
        Me.TxHorario = New System.Windows.Forms.TextBox()
        Me.TxMail = New System.Windows.Forms.TextBox()
        Me.BtnIni = New System.Windows.Forms.Button()
        Me.BtnGrabar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblIni = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Apellido"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Tipo documento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Nro documento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Nivel"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Fecha nac."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Sexo (F/M)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Presentado por"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(390, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Dirección"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(390, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Provincia"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(390, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Localidad"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(390, 99)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Teléfono"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(390, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Fax"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(390, 155)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Horario"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(390, 183)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Mail"
        '
        'TxApe
        '
        Me.TxApe.MaxLength = 50
        Me.TxApe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxApe.Location = New System.Drawing.Point(127, 12)
        Me.TxApe.Name = "TxApe"
        Me.TxApe.Size = New System.Drawing.Size(220, 20)
        Me.TxApe.TabIndex = 0
        Me.TxApe.Tag = "Vnd_Ape"
        '
        'TxNom
        '
        Me.TxNom.MaxLength = 50
        Me.TxNom.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxNom.Location = New System.Drawing.Point(127, 40)
        Me.TxNom.Name = "TxNom"
        Me.TxNom.Size = New System.Drawing.Size(220, 20)
        Me.TxNom.TabIndex = 1
        Me.TxNom.Tag = "Vnd_Nom"
        '
        'TxTipoDoc
        '
        Me.TxTipoDoc.MaxLength = 5
        Me.TxTipoDoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxTipoDoc.Location = New System.Drawing.Point(127, 68)
        Me.TxTipoDoc.Name = "TxTipoDoc"
        Me.TxTipoDoc.Size = New System.Drawing.Size(60, 20)
        Me.TxTipoDoc.TabIndex = 2
        Me.TxTipoDoc.Tag = "TipoDoc"
        '
        'TxNroDoc
        '
        Me.TxNroDoc.MaxLength = 9
        Me.TxNroDoc.Location = New System.Drawing.Point(127, 96)
        Me.TxNroDoc.Name = "TxNroDoc"
        Me.TxNroDoc.Size = New System.Drawing.Size(100, 20)
        Me.TxNroDoc.TabIndex = 3
        Me.TxNroDoc.Tag = "NroDoc"
        '
        'CbNivel
        '
        Me.CbNivel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbNivel.Location = New System.Drawing.Point(127, 124)
        Me.CbNivel.Name = "CbNivel"
        Me.CbNivel.Size = New System.Drawing.Size(160, 20)
        Me.CbNivel.TabIndex = 4
        Me.CbNivel.Tag = "Nv_id"
        '
        'TxFecNac
        '
        Me.TxFecNac.MaxLength = 10
        Me.TxFecNac.Location = New System.Drawing.Point(127, 152)
        Me.TxFecNac.Name = "TxFecNac"
        Me.TxFecNac.Size = New System.Drawing.Size(100, 20)
        Me.TxFecNac.TabIndex = 5
        '
        'TxSexo
        '
        Me.TxSexo.MaxLength = 1
        Me.TxSexo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxSexo.Location = New System.Drawing.Point(127, 180)
        Me.TxSexo.Name = "TxSexo"
        Me.TxSexo.Size = New System.Drawing.Size(30, 20)
        Me.TxSexo.TabIndex = 6
        Me.TxSexo.Tag = "Sexo"
        '
        'TxIni
        '
        Me.TxIni.ReadOnly = True
        Me.TxIni.Location = New System.Drawing.Point(127, 208)
        Me.TxIni.Name = "TxIni"
        Me.TxIni.Size = New System.Drawing.Size(70, 20)
        Me.TxIni.TabIndex = 7
        Me.TxIni.Tag = "Vnd_NroVen_Ini"
        '
        'LblIni
        '
        Me.LblIni.Location = New System.Drawing.Point(12, 239)
        Me.LblIni.Name = "LblIni"
        Me.LblIni.Size = New System.Drawing.Size(360, 18)
        Me.LblIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxDirecc
        '
        Me.TxDirecc.MaxLength = 100
        Me.TxDirecc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxDirecc.Location = New System.Drawing.Point(505, 12)
        Me.TxDirecc.Name = "TxDirecc"
        Me.TxDirecc.Size = New System.Drawing.Size(240, 20)
        Me.TxDirecc.TabIndex = 8
        Me.TxDirecc.Tag = "Vnd_Direcc"
        '
        'CbPrv
        '
        Me.CbPrv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrv.Location = New System.Drawing.Point(505, 40)
        Me.CbPrv.Name = "CbPrv"
        Me.CbPrv.Size = New System.Drawing.Size(200, 20)
        Me.CbPrv.TabIndex = 9
        Me.CbPrv.Tag = "Prv_id"
        '
        'TxLoc
        '
        Me.TxLoc.MaxLength = 60
        Me.TxLoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxLoc.Location = New System.Drawing.Point(505, 68)
        Me.TxLoc.Name = "TxLoc"
        Me.TxLoc.Size = New System.Drawing.Size(200, 20)
        Me.TxLoc.TabIndex = 10
        Me.TxLoc.Tag = "Loc_Desc"
        '
        'TxTE
        '
        Me.TxTE.MaxLength = 30
        Me.TxTE.Location = New System.Drawing.Point(505, 96)
        Me.TxTE.Name = "TxTE"
        Me.TxTE.Size = New System.Drawing.Size(160, 20)
        Me.TxTE.TabIndex = 11
        Me.TxTE.Tag = "Vnd_TE"
        '
        'TxFax
        '
        Me.TxFax.MaxLength = 30
        Me.TxFax.Location = New System.Drawing.Point(505, 124)
        Me.TxFax.Name = "TxFax"
        Me.TxFax.Size = New System.Drawing.Size(160, 20)
        Me.TxFax.TabIndex = 12
        Me.TxFax.Tag = "Vnd_Fax"
        '
        'TxHorario
        '
        Me.TxHorario.MaxLength = 50
        Me.TxHorario.Location = New System.Drawing.Point(505, 152)
        Me.TxHorario.Name = "TxHorario"
        Me.TxHorario.Size = New System.Drawing.Size(200, 20)
        Me.TxHorario.TabIndex = 13
        Me.TxHorario.Tag = "Vnd_Horario"
        '
        'TxMail
        '
        Me.TxMail.MaxLength = 80
        Me.TxMail.Location = New System.Drawing.Point(505, 180)
        Me.TxMail.Name = "TxMail"
        Me.TxMail.Size = New System.Drawing.Size(240, 20)
        Me.TxMail.TabIndex = 14
        Me.TxMail.Tag = "Vnd_Mail"
        '
        'BtnIni
        '
        Me.BtnIni.Location = New System.Drawing.Point(210, 207)
        Me.BtnIni.Name = "BtnIni"
        Me.BtnIni.Size = New System.Drawing.Size(70, 22)
        Me.BtnIni.TabIndex = 15
        Me.BtnIni.Text = "Buscar"
        '
        'BtnGrabar
        '
        Me.BtnGrabar.Location = New System.Drawing.Point(520, 260)
        Me.BtnGrabar.Name = "BtnGrabar"
        Me.BtnGrabar.Size = New System.Drawing.Size(110, 26)
        Me.BtnGrabar.TabIndex = 16
        Me.BtnGrabar.Text = "Grabar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Location = New System.Drawing.Point(640, 260)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(110, 26)
        Me.BtnCancelar.TabIndex = 17
        Me.BtnCancelar.Text = "Cancelar"
        '
        'FrmCliente
        '
        Me.AcceptButton = Me.BtnGrabar
        Me.CancelButton = Me.BtnCancelar
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(762, 298)
        Me.Controls.Add(Me.TxApe)
        Me.Controls.Add(Me.TxNom)
        Me.Controls.Add(Me.TxTipoDoc)
        Me.Controls.Add(Me.TxNroDoc)
        Me.Controls.Add(Me.CbNivel)
        Me.Controls.Add(Me.TxFecNac)
        Me.Controls.Add(Me.TxSexo)
        Me.Controls.Add(Me.TxIni)
        Me.Controls.Add(Me.TxDirecc)
        Me.Controls.Add(Me.CbPrv)
        Me.Controls.Add(Me.TxLoc)
        Me.Controls.Add(Me.TxTE)
        Me.Controls.Add(Me.TxFax)
        Me.Controls.Add(Me.TxHorario)
        Me.Controls.Add(Me.TxMail)
        Me.Controls.Add(Me.BtnIni)
        Me.Controls.Add(Me.BtnGrabar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblIni)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxApe As System.Windows.Forms.TextBox
    Friend WithEvents TxNom As System.Windows.Forms.TextBox
    Friend WithEvents TxTipoDoc As System.Windows.Forms.TextBox
    Friend WithEvents TxNroDoc As System.Windows.Forms.TextBox
    Friend WithEvents CbNivel As System.Windows.Forms.ComboBox
    Friend WithEvents TxFecNac As System.Windows.Forms.TextBox
    Friend WithEvents TxSexo As System.Windows.Forms.TextBox
    Friend WithEvents TxIni As System.Windows.Forms.TextBox
    Friend WithEvents TxDirecc As System.Windows.Forms.TextBox
    Friend WithEvents CbPrv As System.Windows.Forms.ComboBox
    Friend WithEvents TxLoc As System.Windows.Forms.TextBox
    Friend WithEvents TxTE As System.Windows.Forms.TextBox
    Friend WithEvents TxFax As System.Windows.Forms.TextBox
    Friend WithEvents TxHorario As System.Windows.Forms.TextBox
    Friend WithEvents TxMail As System.Windows.Forms.TextBox
    Friend WithEvents BtnIni As System.Windows.Forms.Button
    Friend WithEvents BtnGrabar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblIni As System.Windows.Forms.Label
End Class
