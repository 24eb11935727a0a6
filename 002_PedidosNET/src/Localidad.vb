''' <summary>
''' Holds a Loc_id and Loc_Desc under a Prv_id, the key Provincia also carries.
''' </summary>
Public Class Localidad
    Public Property Prv_id As Integer = 0
    Public Property Loc_id As Integer = 0
    Public Property Loc_Desc As String = ""

    Public Sub New()
        Prv_id = 0
        Loc_id = 0
        Loc_Desc = ""

    End Sub
End Class
