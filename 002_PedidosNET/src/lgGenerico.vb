''' <summary>
''' Gives forms one entry point for code/description lookup tables, mostly by creating a new
''' dtGenerico on each call and passing Cn with the caller's arguments. Grabar is the one method
''' that checks the data before writing: it runs DatosValidados, which in turn calls
''' GetRegistrosPorDescripcion. ConfigurarListView, GetCadenaSql and CargarConsultaEnListView work
''' on pipe-separated lists. CargarConsultaEnListView runs a query, builds the column list from the
''' recordset's field names, hands that list to ConfigurarListView, and then fills the rows. No
''' state is kept between calls.
''' </summary>
Public Class lgGenerico

   Public Function GetListaRegistros(ByVal Tabla As String, Optional ByVal PrimeroNulo As Boolean = False) As List(Of Genericos)
      Dim DT As New dtGenerico
      GetListaRegistros = DT.GetListaRegistros(Cn, Tabla, PrimeroNulo)
   End Function

   Public Function GetRegistrosPorSql(ByVal Sql As String, Optional ByVal PrimeroNulo As Boolean = False) As List(Of Genericos)
      Dim DT As New dtGenerico
      GetRegistrosPorSql = DT.GetRegistrosPorSql(Cn, Sql, PrimeroNulo)
   End Function


   Public Function GetRegistroPorId(ByVal Codigo As Long, ByVal Tabla As String) As Genericos
      Dim DT As New dtGenerico
      GetRegistroPorId = DT.GetRegistroPorId(Cn, Codigo, Tabla)
   End Function

   Public Function GetRegistrosPorDescripcion(ByVal Descripcion As String, ByVal Tabla As String) As List(Of Genericos)
      Dim DT As New dtGenerico
      GetRegistrosPorDescripcion = DT.GetRegistrosPorDescripcion(Cn, Descripcion, Tabla)
   End Function


   ''' <summary>
   ''' Returns False on the first rule that fails and puts the reason in MsgRet. An empty
   ''' description is rejected. Otherwise the table is searched for the same description, and only
   ''' the first match is compared by Codigo. For example, saving Codigo 5 as "Rojo" when Codigo 3
   ''' already has "Rojo" fails, but saving Codigo 3 again with its own "Rojo" passes.
   ''' </summary>
   Private Function DatosValidados(ByVal _Generico As Genericos, ByVal Tabla As String, ByRef MsgRet As String) As Boolean
      Dim Lista As New List(Of Genericos)
      If _Generico.Descripcion = "" Then
         MsgRet = "No se ha cargado ninguna descripción"
         Return False
      End If
      Lista = GetRegistrosPorDescripcion(_Generico.Descripcion, Tabla)
      If Lista.Count > 0 Then
         If Lista(0).Codigo <> _Generico.Codigo Then
            MsgRet = "Ya existe un registro con la descripción cargada"
            Return False
         End If
      End If
      Return True
   End Function


   ''' <summary>
   ''' Validation runs before dtGenerico.Grabar, so a rejected record is never written and MsgRet
   ''' holds the validation text. _Generico is passed ByRef so the data layer can update the
   ''' caller's object.
   ''' </summary>
   Public Function Grabar(ByRef _Generico As Genericos, ByVal Tabla As String, ByRef MsgRet As String) As Boolean
      Dim DT As New dtGenerico
      Dim bRet As Boolean = False

      If DatosValidados(_Generico, Tabla, MsgRet) = False Then Return False
      bRet = DT.Grabar(Cn, _Generico, Tabla, MsgRet)
      Grabar = bRet
   End Function

   ''' <summary>
   ''' Unlike Grabar, this passes straight to dtGenerico without the empty or duplicate description
   ''' checks.
   ''' </summary>
   Public Function AltaRegistro(ByVal Tabla As String, ByRef _Generico As Genericos, ByRef MsgRet As String, Optional ByVal GenerarCodigo As Boolean = False) As Boolean
      Dim DT As New dtGenerico
      AltaRegistro = DT.AltaRegistro(Cn, Tabla, _Generico, MsgRet, GenerarCodigo)
   End Function

   ''' <summary>
   ''' ListaTablas and EliminarEnCascada go to dtGenerico unchanged.
   ''' </summary>
   Public Function Eliminar(ByVal Tabla As String, ByVal ValorCodigo As Long, ByVal ListaTablas As String, ByVal EliminarEnCascada As Boolean, ByRef MsgRet As String) As Boolean
      Dim DT As New dtGenerico

      Eliminar = DT.Eliminar(Cn, Tabla, ValorCodigo, ListaTablas, EliminarEnCascada, MsgRet)
   End Function

   ''' <summary>
   ''' Items and columns are cleared first, so the ListView's earlier contents are lost. The three
   ''' pipe lists are parallel and indexed by column position in ListaAlias. When ListaAnchos or
   ''' ListaAlineaciones is not empty, it must have at least as many entries as ListaAlias.
   ''' </summary>
   Public Sub ConfigurarListView(ByRef LW As ListView, ByVal ListaAlias As String, ByVal ListaAnchos As String, Optional ByVal ListaAlineaciones As String = "")
      Dim I As Integer = 0
      Dim Alias_Renamed() As String
      Dim Anchos() As String
      Dim Alineaciones() As String
      Dim Ancho As Integer = 0
      Dim kCol As ColumnHeader = Nothing

      LW.Items.Clear()
      LW.Columns.Clear()
      Alias_Renamed = Split(ListaAlias, "|")
      Anchos = Split(ListaAnchos, "|")
      Alineaciones = Split(ListaAlineaciones, "|")

      For I = 0 To UBound(Alias_Renamed)
         kCol = LW.Columns.Add(Alias_Renamed(I))
         ' With no widths, the control width is shared evenly: a 600-pixel ListView with "A|B|C"
         ' gives 600 / 3 = 200 per column. A width entry that is not numeric becomes 0 through
         ' Val.
         If ListaAnchos = "" Then
            Ancho = CInt(LW.Width / (UBound(Alias_Renamed) + 1))
         Else
            Ancho = CInt(Val(Anchos(I)))
         End If

         kCol.Width = Ancho
         ' "D", "I" and "C" give right, left and center alignment, and any other code gives left.
         ' When no alignment list is passed at all, every column is right-aligned.
         If ListaAlineaciones <> "" Then
            Select Case Alineaciones(I)
               Case "D"
                  kCol.TextAlign = HorizontalAlignment.Right
               Case "I"
                  kCol.TextAlign = HorizontalAlignment.Left
               Case "C"
                  kCol.TextAlign = HorizontalAlignment.Center
               Case Else
                  kCol.TextAlign = HorizontalAlignment.Left
            End Select
         Else
            kCol.TextAlign = HorizontalAlignment.Right
         End If
      Next I

   End Sub

   ''' <summary>
   ''' Builds "Select [Distinct] f1,f2" and " From Tabla" on separate CRLF lines. ColBusqueda is
   ''' converted to an index into the split field list, so "0" filters on the first field. A Where
   ''' clause is added only when ValorBusqueda is not empty.
   ''' </summary>
   Public Function GetCadenaSql(ByVal ListaCampos As String,
                                ByVal Distintivo As Boolean,
                                ByVal Tabla As String,
                                ByVal ColBusqueda As String,
                                ByVal ValorBusqueda As String,
                                Optional ByVal TipoDatoBusqueda As String = "T",
                                Optional ByVal Orden As String = "",
                                Optional ByVal FiltroSeleccion As String = "",
                                Optional ByVal LikeCompleto As Boolean = False) As String

      Dim Sql As String = ""
      Dim i As Integer = 0
      Dim Campos() As String = Nothing

      If Distintivo = False Then
         Sql = "Select "
      Else
         Sql = "Select Distinct "
      End If
      Campos = Split(ListaCampos, "|")
      For i = 0 To UBound(Campos)
         If i = 0 Then
            Sql = Sql & Campos(i)
         Else
            Sql = Sql & "," & Campos(i)
         End If
      Next i
      Sql = Sql & vbCrLf
      Sql = Sql & " From " & Tabla
      Sql = Sql & vbCrLf
      If ValorBusqueda <> "" Then
         ' The "T" type adds a prefix match ('abc%'), or a contains match ('%abc%') when
         ' LikeCompleto is set, with single quotes doubled. "N" uses Val then CLng, so "12abc"
         ' gives 12. "D" turns a comma into a dot before Val, so "3,5" gives 3.5. "F" parses the
         ' value with CDate and sends it as dd/MM/yyyy through SQL Server style 103.
         Select Case TipoDatoBusqueda
            Case "T"
               If LikeCompleto = False Then
                  Sql = Sql & " Where " & Campos(ColBusqueda) & " like '" & Replace(ValorBusqueda, "'", "''") & "%'"
               Else
                  Sql = Sql & " Where " & Campos(ColBusqueda) & " like '%" & Replace(ValorBusqueda, "'", "''") & "%'"
               End If
            Case "N"
               Sql = Sql & " Where " & Campos(ColBusqueda) & " = " & CLng(Val(ValorBusqueda))
            Case "D"
               Sql = Sql & " Where " & Campos(ColBusqueda) & " = " & Str(Val(Replace(ValorBusqueda, ",", ".")))
            Case "F"
               Sql = Sql & " Where " & Campos(ColBusqueda) & " = " & "Convert(DateTime,'" & Replace(Format(CDate(ValorBusqueda), "dd/MM/yyyy"), "'", "''") & "',103)"
         End Select
      End If
      ' The extra filter joins with And when a search value was given; otherwise it opens the
      ' Where clause itself.
      If FiltroSeleccion <> "" Then
         If ValorBusqueda <> "" Then
            Sql = Sql & " And " & FiltroSeleccion
         Else
            Sql = Sql & " Where " & FiltroSeleccion
         End If
      End If
      ' Orden is appended verbatim on its own line, so the caller must include the "Order By"
      ' words.
      If Orden <> "" Then
         Sql = Sql & vbCrLf
         Sql = Sql & Orden
      End If
      GetCadenaSql = Sql
   End Function


   ''' <summary>
   ''' Rs is ByRef and is filled by dtGenerico; the Boolean result reports success.
   ''' </summary>
   Public Function GetRecordsetDatos(ByVal Sql As String, ByRef Rs As ADODB.Recordset, ByRef MsgRet As String) As Boolean
      Dim DT As New dtGenerico
      Dim bRet As Boolean = False
      bRet = DT.GetRecordsetDatos(Cn, Sql, Rs, MsgRet)
      GetRecordsetDatos = bRet
   End Function

   Public Function GetProximoCodigo(ByVal Tabla As String) As Long
      Dim DT As New dtGenerico
      GetProximoCodigo = DT.GetProximoCodigo(Cn, Tabla)
   End Function

   ''' <summary>
   ''' Queries through the Mcn argument, not Cn. Column headers come from the recordset's field
   ''' names. With PrimerCampoTag set, field 0 is left out of the columns and stored in each item's
   ''' Tag. On success the first row ends up selected.
   ''' </summary>
   Public Function CargarConsultaEnListView(ByVal Mcn As ADODB.Connection, ByRef LW As ListView,
                                            ByVal Sql As String, ByRef MsgRet As String, ByVal ListaAnchos As String,
                                            Optional ByVal ListaAlineaciones As String = "", Optional ByVal PrimerCampoTag As Boolean = False,
                                            Optional ByRef RsReg As ADODB.Recordset = Nothing) As Boolean

      Dim Rs As New ADODB.Recordset
      Dim DT As New dtGenerico
      Dim ListaCampos As String = ""
      Dim i As Integer = 0
      Dim kLW As ListViewItem = Nothing
      Dim iCol As Integer = 0

      Try
         If DT.GetRegistrosGralesPorSql(Mcn, Sql, Rs, MsgRet) = False Then Return False
         ListaCampos = ""
         RsReg = New ADODB.Recordset
         ' RsReg receives a clone, so the caller still has the rows after Rs is closed at the end
         ' of the load.
         RsReg = Rs.Clone(ADODB.LockTypeEnum.adLockUnspecified)
         If PrimerCampoTag = False Then
            iCol = 0
         Else
            iCol = 1
         End If
         For i = iCol To Rs.Fields.Count - 1
            ListaCampos = ListaCampos & Rs.Fields.Item(i).Name & "|"
         Next i
         ' Drops the trailing pipe added after the last field name.
         ListaCampos = Mid(ListaCampos, 1, Len(ListaCampos) - 1)
         ConfigurarListView(LW, ListaCampos, ListaAnchos, ListaAlineaciones)
         ' Moves to the first row when there is one, so the loop starts at the beginning.
         If Rs.RecordCount > 0 Then Rs.MoveFirst()

         ' The first shown field becomes the item text, and & "" turns a null into an empty
         ' string. Later fields become subitems, with DBNull shown as a single space. iCol is
         ' reset on every row because the header loop above reused it.
         Do While Rs.EOF = False
            If PrimerCampoTag = False Then
               kLW = LW.Items.Add(Rs(0).Value & "")
               iCol = 1
            Else
               kLW = LW.Items.Add(Rs(1).Value & "")
               iCol = 2
            End If
            For i = iCol To Rs.Fields.Count - 1
               If IsDBNull(Rs.Fields.Item(i).Value) = False Then
                  kLW.SubItems.Add(Rs(i).Value)
               Else
                  kLW.SubItems.Add(" ")
               End If
            Next i
            If PrimerCampoTag Then kLW.Tag = Rs(0).Value
            Rs.MoveNext()
         Loop
         Rs.Close()

         If LW.Items.Count > 0 Then
            LW.Items.Item(0).EnsureVisible()
            LW.Items.Item(0).Selected = True
         End If
         CargarConsultaEnListView = True
      Catch ex As Exception
         If Rs.State Then Rs.Close()
         If RsReg IsNot Nothing AndAlso RsReg.State Then RsReg.Close()
         MsgRet = ex.Message & vbCrLf & "(Cargar Listview)"
         CargarConsultaEnListView = False
      End Try
   End Function
   ''' <summary>
   ''' All arguments, including the optional Sql and GenerarCodigo, go to dtGenerico unchanged.
   ''' </summary>
   Public Function CargarCombo(ByRef Combo As ComboBox, ByVal Tabla As String, ByVal PrimeroNulo As Boolean, ByRef MsgRet As String, Optional ByVal Sql As String = "", Optional ByVal GenerarCodigo As Boolean = False) As Boolean
      Dim DT As New dtGenerico
      Dim bRet As Boolean = False

      bRet = DT.CargarCombo(Cn, Combo, Tabla, PrimeroNulo, MsgRet, Sql, GenerarCodigo)
      CargarCombo = bRet
   End Function
End Class
