''' <summary>
''' Holds a Vnd_NroVen, a Cliente string and a Long Cantidad.
''' </summary>
Public Class ClienteLst
    Public Property Vnd_NroVen As Long = 0
    Public Property Cliente As String = ""
    Public Property Cantidad As Long = 0

End Class
