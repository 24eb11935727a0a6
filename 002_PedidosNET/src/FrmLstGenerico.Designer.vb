<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLstGenerico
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
        Me.LblBusqueda = New System.Windows.Forms.Label()
        Me.TxBuscar = New System.Windows.Forms.TextBox()
        Me.LW = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'LblBusqueda
        '
        Me.LblBusqueda.Location = New System.Drawing.Point(12, 9)
        Me.LblBusqueda.Name = "LblBusqueda"
        Me.LblBusqueda.Size = New System.Drawing.Size(600, 18)
        '
        'TxBuscar
        '
        Me.TxBuscar.Location = New System.Drawing.Point(12, 30)
        Me.TxBuscar.Name = "TxBuscar"
        Me.TxBuscar.Size = New System.Drawing.Size(360, 20)
        Me.TxBuscar.TabIndex = 0
        '
        'LW
        '
        Me.LW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LW.FullRowSelect = True
        Me.LW.GridLines = True
        Me.LW.HideSelection = False
        Me.LW.Location = New System.Drawing.Point(12, 58)
        Me.LW.MultiSelect = False
        Me.LW.Name = "LW"
        Me.LW.Size = New System.Drawing.Size(760, 380)
        Me.LW.TabIndex = 1
        Me.LW.UseCompatibleStateImageBehavior = False
        Me.LW.View = System.Windows.Forms.View.Details
        '
        'FrmLstGenerico
        '
        Me.ClientSize = New System.Drawing.Size(784, 450)
        Me.Controls.Add(Me.LW)
        Me.Controls.Add(Me.TxBuscar)
        Me.Controls.Add(Me.LblBusqueda)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FrmLstGenerico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblBusqueda As System.Windows.Forms.Label
    Friend WithEvents TxBuscar As System.Windows.Forms.TextBox
    Friend WithEvents LW As System.Windows.Forms.ListView
End Class
