''' <summary>
''' Holds one SolicitudPremio row: ids, NumPer, Vnd_NroVen, nropaq, Pre_Codigo and Pre_Desc,
''' Cantidad, Cliente, article data, and the CantIncAct and CantIncAnt counts. The constructor
''' resets each of these to 0 or "".
''' </summary>
Public Class SolicitudPremio
    Public Property Sol_id As Long = 0
    Public Property NumPer As Integer = 0
    Public Property Vnd_NroVen As Long = 0
    Public Property nropaq As Integer = 0
    ''' <summary>
    ''' The initializer turns 0 into the string "0", but the constructor body runs after the
    ''' initializers and sets "", so a new instance holds "" here.
    ''' </summary>
    Public Property Pre_Codigo As String = 0
    Public Property Cantidad As Integer = 0
    Public Property Pre_Desc As String = ""
    Public Property Cliente As String = ""
    Public Property Pre_id As Long = 0
    Public Property Prom_id As Long = 0
    Public Property Art_Desc As String = ""
    Public Property Art_id As String = ""
    Public Property CantIncAct As Integer = 0
    Public Property CantIncAnt As Integer = 0

    Public Sub New()

        _NumPer = 0
        _Vnd_NroVen = 0
        _nropaq = 0
        _Cantidad = 0
        _Pre_Codigo = ""
        _Pre_Desc = ""
        _Cliente = ""
        _Pre_id = 0
        _Sol_id = 0
        _Prom_id = 0
        _Art_Desc = ""
        _Art_id = ""
        _CantIncAct = 0
        _CantIncAnt = 0
    End Sub
End Class
