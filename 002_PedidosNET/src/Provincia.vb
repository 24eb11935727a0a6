''' <summary>
''' Holds a Prv_id and Prv_Desc, starting at 0 and empty.
''' </summary>
Public Class Provincia
    Public Property Prv_id As Integer = 0
    Public Property Prv_Desc As String = ""

    Public Sub New()
        Prv_id = 0
        Prv_Desc = ""
    End Sub
End Class
