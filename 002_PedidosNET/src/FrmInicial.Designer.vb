<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInicial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInicial))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CargaDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimientoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PremiosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolicitudesDePremiosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolicitarPremioPorIncorporacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsquemaDeEstructuraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CumpleañosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeguridadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarContraseñaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TabLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.SkyBlue
        Me.MenuStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.PedidosToolStripMenuItem, Me.PremiosToolStripMenuItem, Me.ListadosToolStripMenuItem, Me.SeguridadToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(760, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CargaDeClientesToolStripMenuItem, Me.MovimientoDeClientesToolStripMenuItem})
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'CargaDeClientesToolStripMenuItem
        '
        Me.CargaDeClientesToolStripMenuItem.Name = "CargaDeClientesToolStripMenuItem"
        Me.CargaDeClientesToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.CargaDeClientesToolStripMenuItem.Text = "Carga de Clientes"
        '
        'MovimientoDeClientesToolStripMenuItem
        '
        Me.MovimientoDeClientesToolStripMenuItem.Name = "MovimientoDeClientesToolStripMenuItem"
        Me.MovimientoDeClientesToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.MovimientoDeClientesToolStripMenuItem.Text = "Movimiento de Clientes"
        '
        'PedidosToolStripMenuItem
        '
        Me.PedidosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoPedidoToolStripMenuItem, Me.EditarPedidosToolStripMenuItem, Me.ExportarPedidosToolStripMenuItem, Me.ListadoPedidosToolStripMenuItem})
        Me.PedidosToolStripMenuItem.Name = "PedidosToolStripMenuItem"
        Me.PedidosToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.PedidosToolStripMenuItem.Text = "Pedidos"
        '
        'NuevoPedidoToolStripMenuItem
        '
        Me.NuevoPedidoToolStripMenuItem.Name = "NuevoPedidoToolStripMenuItem"
        Me.NuevoPedidoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.NuevoPedidoToolStripMenuItem.Text = "Nuevo Pedido"
        '
        'EditarPedidosToolStripMenuItem
        '
        Me.EditarPedidosToolStripMenuItem.Name = "EditarPedidosToolStripMenuItem"
        Me.EditarPedidosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EditarPedidosToolStripMenuItem.Text = "Editar Pedidos"
        '
        'ExportarPedidosToolStripMenuItem
        '
        Me.ExportarPedidosToolStripMenuItem.Name = "ExportarPedidosToolStripMenuItem"
        Me.ExportarPedidosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ExportarPedidosToolStripMenuItem.Text = "Exportar Pedidos"
        '
        'ListadoPedidosToolStripMenuItem
        '
        Me.ListadoPedidosToolStripMenuItem.Name = "ListadoPedidosToolStripMenuItem"
        Me.ListadoPedidosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ListadoPedidosToolStripMenuItem.Text = "Imprimir lista Pedidos"
        '
        'PremiosToolStripMenuItem
        '
        Me.PremiosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SolicitudesDePremiosToolStripMenuItem, Me.SolicitarPremioPorIncorporacionesToolStripMenuItem})
        Me.PremiosToolStripMenuItem.Name = "PremiosToolStripMenuItem"
        Me.PremiosToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.PremiosToolStripMenuItem.Text = "Premios"
        '
        'SolicitudesDePremiosToolStripMenuItem
        '
        Me.SolicitudesDePremiosToolStripMenuItem.Name = "SolicitudesDePremiosToolStripMenuItem"
        Me.SolicitudesDePremiosToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.SolicitudesDePremiosToolStripMenuItem.Text = "Solicitudes de Premios"
        '
        'SolicitarPremioPorIncorporacionesToolStripMenuItem
        '
        Me.SolicitarPremioPorIncorporacionesToolStripMenuItem.Name = "SolicitarPremioPorIncorporacionesToolStripMenuItem"
        Me.SolicitarPremioPorIncorporacionesToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.SolicitarPremioPorIncorporacionesToolStripMenuItem.Text = "Solicitar premio por incorporaciones"
        '
        'ListadosToolStripMenuItem
        '
        Me.ListadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsquemaDeEstructuraToolStripMenuItem, Me.CumpleañosToolStripMenuItem})
        Me.ListadosToolStripMenuItem.Name = "ListadosToolStripMenuItem"
        Me.ListadosToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ListadosToolStripMenuItem.Text = "Listados"
        '
        'EsquemaDeEstructuraToolStripMenuItem
        '
        Me.EsquemaDeEstructuraToolStripMenuItem.Name = "EsquemaDeEstructuraToolStripMenuItem"
        Me.EsquemaDeEstructuraToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.EsquemaDeEstructuraToolStripMenuItem.Text = "Esquema de estructura"
        '
        'CumpleañosToolStripMenuItem
        '
        Me.CumpleañosToolStripMenuItem.Name = "CumpleañosToolStripMenuItem"
        Me.CumpleañosToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.CumpleañosToolStripMenuItem.Text = "Cumpleaños"
        '
        'SeguridadToolStripMenuItem
        '
        Me.SeguridadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambiarContraseñaToolStripMenuItem})
        Me.SeguridadToolStripMenuItem.Name = "SeguridadToolStripMenuItem"
        Me.SeguridadToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.SeguridadToolStripMenuItem.Text = "Seguridad"
        '
        'CambiarContraseñaToolStripMenuItem
        '
        Me.CambiarContraseñaToolStripMenuItem.Name = "CambiarContraseñaToolStripMenuItem"
        Me.CambiarContraseñaToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CambiarContraseñaToolStripMenuItem.Text = "Cambiar Contraseña"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 396)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(760, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TabLabel1
        '
        Me.TabLabel1.AutoSize = False
        Me.TabLabel1.Image = My.Resources.Resources.IconUsrCh
        Me.TabLabel1.Name = "TabLabel1"
        Me.TabLabel1.Size = New System.Drawing.Size(400, 17)
        Me.TabLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(0, 24)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(104, 80)
        Me.P1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P1.TabIndex = 1
        Me.P1.TabStop = False
        '
        'FrmInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 418)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmInicial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " NUEVO MINIPEDIDOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CargaDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents PedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevoPedidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ExportarPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PremiosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SolicitudesDePremiosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimientoDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadoPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeguridadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarContraseñaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsquemaDeEstructuraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumpleañosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SolicitarPremioPorIncorporacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
