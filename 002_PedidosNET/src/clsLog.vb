''' <summary>
''' Holds a log entry's Accion, Detalle, Fecha text and Vnd_NroVen.
''' </summary>
Public Class clsLog

    Public Property Accion As String = ""
    Public Property Detalle As String = ""
    Public Property Fecha As String = ""
    Public Property Vnd_NroVen As Long = 0
End Class
