''' <summary>
''' Pairs a Long Codigo with a Descripcion; _codigo names the same field as _Codigo, since VB
''' ignores case.
''' </summary>
Public Class Genericos
    Public Property Codigo As Long = 0
    Public Property Descripcion As String = ""

    Public Sub New(Codigo As Long, Descripcion As String)
        _codigo = Codigo
        _Descripcion = Descripcion
    End Sub
    Public Sub New()

        _codigo = 0
        _Descripcion = ""
    End Sub
End Class
