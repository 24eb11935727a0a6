''' <summary>
''' Passes period-range requests to dtRangoPeriodo with Cn. GetRangoPeriodoPorID fills one
''' RangoPeriodo looked up by NumPer, and GetListaRegistros returns the full list.
''' </summary>
Public Class lgRangoPeriodo

   Public Function GetRangoPeriodoPorID(ByVal NumPer As Long, ByRef _RangoPeriodo As RangoPeriodo, Optional ByRef MsgRet As String = "") As Boolean
      Dim DT As New dtRangoPeriodo
      Dim bRet As Boolean = False

      bRet = DT.GetRangoPeriodoPorNumPer(Cn, NumPer, _RangoPeriodo, MsgRet)
      DT = Nothing
      Return bRet
   End Function

   Public Function GetListaRegistros() As List(Of RangoPeriodo)
      Dim DT As New dtRangoPeriodo
      GetListaRegistros = DT.GetListaRegistros(Cn)
   End Function


End Class
