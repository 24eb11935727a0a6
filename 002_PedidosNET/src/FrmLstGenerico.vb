''' <summary>
''' Search dialog opened through its default instance: the caller sets the lists and the table,
''' shows it modally and reads ValorRetorno (empty when nothing was chosen).
''' </summary>
Public Class FrmLstGenerico

    ''' <summary>
    ''' Field list passed to GetCadenaSql to build the query.
    ''' </summary>
    Public ListaCampos As String = ""
    ''' <summary>
    ''' Column captions separated by "|", applied in column order after each listing.
    ''' </summary>
    Public ListaAlias As String = ""
    Public ListaAlineaciones As String = ""
    Public ListaAnchos As String = ""
    Public Tabla As String = ""
    Public IniciarConDatos As Boolean = False
    Public TituloBusqueda As String = ""
    Public TituloForm As String = ""
    ''' <summary>
    ''' Index of the column that the typed text is searched in.
    ''' </summary>
    Public ColBusqueda As Integer = 0
    ''' <summary>
    ''' Index of the sub-item returned; 0 is the row text itself.
    ''' </summary>
    Public ColSeleccion As Integer = 0
    ''' <summary>
    ''' When set, each change of the search text runs a new query.
    ''' </summary>
    Public ListarMientrasEscribe As Boolean = False
    Public LikeCompleto As Boolean = False
    Public FiltroSeleccion As String = ""
    Public TipoDatoSeleccion As String = "T"
    Public Orden As String = ""
    ''' <summary>
    ''' Reset in Load, so a reused default instance never returns a choice from an earlier showing.
    ''' </summary>
    Public ValorRetorno As String = ""

    Public Function Listar(ByVal Valor As String, ByRef MsgRet As String) As Boolean
        Dim Lg As New lgGenerico
        Dim Sql As String = Lg.GetCadenaSql(ListaCampos, False, Tabla, ColBusqueda, Valor, TipoDatoSeleccion, Orden, FiltroSeleccion, LikeCompleto)
        Dim Alias_() As String = Split(ListaAlias, "|")
        Dim I As Integer

        If Lg.CargarConsultaEnListView(Cn, LW, Sql, MsgRet, ListaAnchos, ListaAlineaciones) = False Then Return False
        ' Math.Min bounds the loop by both lists, so extra captions or fewer columns never index
        ' out of range: three captions and two columns set columns 0 and 1.
        For I = 0 To Math.Min(UBound(Alias_), LW.Columns.Count - 1)
            LW.Columns(I).Text = Alias_(I)
        Next
        Return True
    End Function

    Private Sub Seleccionar()
        If LW.SelectedItems.Count = 0 Then Exit Sub
        ValorRetorno = LW.SelectedItems(0).SubItems(ColSeleccion).Text
        Me.Close()
    End Sub

    Private Sub Buscar()
        Dim MsgRet As String = ""
        If Listar(TxBuscar.Text, MsgRet) = False Then MsgBox(MsgRet, MsgBoxStyle.Information, TituloForm)
    End Sub

    Private Sub FrmLstGenerico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Lg As New lgGenerico
        ValorRetorno = ""
        Me.Text = TituloForm
        LblBusqueda.Text = TituloBusqueda
        ' Clearing a box that held text fires TextChanged, so with ListarMientrasEscribe a search
        ' can already run here.
        TxBuscar.Text = ""
        Lg.ConfigurarListView(LW, ListaAlias, ListaAnchos, ListaAlineaciones)
        ' IniciarConDatos runs a search with the empty text, before the user types anything.
        If IniciarConDatos Then Buscar()
    End Sub

    Private Sub TxBuscar_KeyDown(sender As Object, e As KeyEventArgs) Handles TxBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box after the search.
            e.SuppressKeyPress = True
            Buscar()
            If LW.Items.Count > 0 Then LW.Focus()
        ElseIf e.KeyCode = Keys.Down And LW.Items.Count > 0 Then
            LW.Focus()
        End If
    End Sub

    Private Sub TxBuscar_TextChanged(sender As Object, e As EventArgs) Handles TxBuscar.TextChanged
        If ListarMientrasEscribe Then Buscar()
    End Sub

    Private Sub LW_DoubleClick(sender As Object, e As EventArgs) Handles LW.DoubleClick
        Seleccionar()
    End Sub

    Private Sub LW_KeyDown(sender As Object, e As KeyEventArgs) Handles LW.KeyDown
        If e.KeyCode = Keys.Enter Then Seleccionar()
    End Sub

    Private Sub FrmLstGenerico_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes with an empty ValorRetorno, which the caller reads as nothing chosen.
        If e.KeyCode = Keys.Escape Then
            ValorRetorno = ""
            Me.Close()
        End If
    End Sub

End Class
