''' <summary>
''' Pairs a Tp_id with Descrip text; the empty constructor leaves Descrip as Nothing.
''' </summary>
Public Class Prefijo
    Public Property Tp_id As Integer
    Public Property Descrip As String
    Public Sub New(Tp_id As Integer, Descrip As String)
        Me.Tp_id = Tp_id
        Me.Descrip = Descrip
    End Sub

    Public Sub New()
    End Sub
End Class
