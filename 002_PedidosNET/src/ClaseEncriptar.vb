''' <summary>
''' Declares an empty class: it holds no fields, properties or methods.
''' </summary>
Public Class ClaseEncriptar

End Class
