' Prints or previews a Crystal Reports file whose data comes from ADODB recordsets that the caller
' supplies, not from the report's own saved data. ImprimirConRecordset binds the main recordset
' and any subreport recordsets, then fills parameters from a delimited list and sends the report
' to the chosen destination. It returns True on success; on failure it returns False with the
' reason in MsgRet. ParseaLstParam returns True without using its arguments.
Imports CRPEAuto
Imports System.Drawing.Printing
Imports ADODB

Module ModCrystal

    Public Function ImprimirConRecordset(ByVal Reporte As String, _
                         ByVal Rs As ADODB.Recordset, _
                         ByVal Copias As Integer, _
                         ByVal Destino As String, _
                         ByRef MsgRet As String, _
                         Optional ByVal SubReportes As Object = "", _
                         Optional ByVal SubRs As Object = "", _
                         Optional ByVal LstParam As String = "") As Boolean

        Dim App As New CRPEAuto.Application
        Dim Rpt As Report = Nothing, DB As Database = Nothing, SubReporte As Report = Nothing, Tbl As DatabaseTable = Nothing
        Dim SubDB As Database = Nothing, SubTbl As DatabaseTable = Nothing, Parms As ParameterFieldDefinitions = Nothing, Parm As ParameterFieldDefinition = Nothing
        Dim I As Integer, J As Integer, Depto As Integer, ParamContador As Integer, Papel As Integer
        Dim Rs1 As New Recordset, Ctr As Integer, NumParam As Integer, MatRMLC() As String, MatParamsSubRep() As String, NomParam As String = ""
        Dim PO As CRPEAuto.PrintWindowOptions

        Dim pd As New PrintDocument
        Dim InitPaperSource As New PaperSource
        Dim InitPaperSize As New PaperSize
        Dim CurPaperSource As New PaperSource
        Dim CurPaperSize As New PaperSize
        Dim CurPrinter As String = ""

        Err.Clear()

        ' Any runtime error from here on, including a non-numeric value passed to CInt, jumps to
        ' Errores.
        On Error GoTo Errores

        ' Collapses doubled backslashes, so "C:\\Rep\\a.rpt" becomes "C:\Rep\a.rpt" before the
        ' existence check.
        Reporte = Replace(Reporte, "\\", "\")

        If Dir$(Reporte) = "" Then
            MsgRet = "El reporte que intenta imprimir no se encuentra"
            Return False
        End If

        DB = Nothing
        Tbl = Nothing
        SubReporte = Nothing
        Rpt = Nothing

        ' The report must be opened before its data is bound. DiscardSavedData drops the rows
        ' stored in the file, so only Rs feeds table 1.
        Rpt = App.OpenReport(Reporte)
        Rpt.DiscardSavedData()
        DB = Rpt.Database
        Tbl = DB.Tables(1)
        Tbl.SetPrivateData(3, Rs)

        If IsArray(SubReportes) Then
            For I = 0 To UBound(SubReportes)
                SubReporte = Rpt.OpenSubreport(CStr(SubReportes(I)))
                SubReporte.DiscardSavedData()
                If UCase(TypeName(SubRs(I))) <> "RECORDSETCLASS" Then
                    MsgRet = "Se requiere un recordset en el parámetro SubRs."
                    Return False
                Else
                    Rs1 = CType(SubRs(I), Recordset)
                End If
                Tbl = Nothing
                SubDB = SubReporte.Database
                SubTbl = SubDB.Tables(1)
                SubTbl.SetPrivateData(3, Rs1)
            Next
        End If

        If Trim(LstParam) <> "" Then
            Parms = Rpt.ParameterFields
            Ctr = 0
            NumParam = 0
            For Each Parm In Parms
                ' Parameters named "{?PM-..." are counted so they can be left out of the match
                ' total checked below.
                If Left(UCase(Parm.Name), 5) = "{?PM-" Then
                    NumParam += 1
                End If
            Next

            ' Entries are separated by "|" and each entry is split on "=". Colons are removed from
            ' the name, so "Id:=5" matches parameter {?ID} with value "5". Names are compared
            ' case-insensitively.
            MatRMLC = Split(LstParam, "|")

            For I = 0 To UBound(MatRMLC)
                MatParamsSubRep = Split(MatRMLC(I), "=")
                For Each Parm In Parms
                    NomParam = Replace(MatParamsSubRep(0), ":", "")
                    If "{?" & UCase(Trim(NomParam)) & "}" = Trim(UCase(Parm.Name)) Then
                        If Parm.ValueType = CRFieldValueType.crStringField Then
                            Parm.SetCurrentValue(MatParamsSubRep(1))
                        Else
                            Parm.SetCurrentValue(CInt(MatParamsSubRep(1)))
                        End If
                        Ctr = Ctr + 1
                        Exit For
                    End If
                Next
            Next
            ' Example: a report with 4 parameters, one of them "{?PM-x}", needs exactly 3 matched
            ' entries. A repeated entry is counted twice.
            If Ctr <> Parms.Count - NumParam Then
                MsgRet = "La lista de parámetros proporcionada no coincide con la esperada por el reporte."
                Return False
            End If
        End If

        Papel = Rpt.PageSetup.PaperOrientation
        Depto = Rpt.PageSetup.PaperSize
        PO = Rpt.PrintWindowOptions

        PO.HasPrintSetupButton = True

        ' A Destino other than PREVIEW, PRINTER or IMPRESORA outputs nothing but still returns
        ' True.
        Select Case UCase(Trim(Destino))
            Case "PREVIEW"
                Rpt.Preview()
            Case "PRINTER", "IMPRESORA"
                Rpt.PrintOut(False, Copias)
        End Select

        ImprimirConRecordset = True

        pd.DefaultPageSettings.PaperSource = InitPaperSource
        pd.DefaultPageSettings.PaperSize = InitPaperSize

        pd.PrinterSettings.PrinterName = CurPrinter

        DB = Nothing
        Tbl = Nothing
        SubReporte = Nothing
        Rpt = Nothing

        Exit Function

' Reports the error text to the caller through MsgRet and returns False.
Errores:
        MsgRet = Err.Description
        Err.Clear()
        Return False
    End Function


    '---------------------------------------------------------------------------------------------------------------

    Function ParseaLstParam(ByVal LstParam, ByVal MatParam(), ByVal MsgRet, Optional ByVal CarSep1 = "|", Optional ByVal CarSep2 = ":=") As Boolean
        Return True
    End Function

End Module
