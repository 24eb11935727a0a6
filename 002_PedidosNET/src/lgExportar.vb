''' <summary>
''' Forwards order-file generation to a new dtExportar with the shared connection Cn, passing every
''' option, the optional progress label and the output file name straight through and returning its
''' Boolean result.
''' </summary>
Public Class lgExportar

    Public Function GenerarArchivoPedidos(NumPer As Integer, Vnd_NroVen As Long, Nv_id As Integer, ByRef ArchivoSmj As String, ByRef MsgRet As String, Optional nropaq As Long = 0, Optional ByRef LblMsg As Label = Nothing, Optional IncorporarNuevos As Boolean = False, Optional SoloDistribucionPropia As Boolean = False) As Boolean
        Dim _bln As Boolean = False
        Dim _dtExportar As New dtExportar
        _bln = _dtExportar.GenerarArchivoPedidos(Cn, NumPer, Vnd_NroVen, Nv_id, ArchivoSmj, MsgRet, nropaq, LblMsg, IncorporarNuevos, SoloDistribucionPropia)
        _dtExportar = Nothing
        Return _bln
    End Function

End Class
