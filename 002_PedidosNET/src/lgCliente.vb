''' <summary>
''' Exposes client operations by forwarding each call to a new dtCliente with the shared connection
''' Cn and returning its Boolean, with errors reported through MsgRet. Grabar is the exception: it
''' first runs DatosValidadosCliente, which checks required fields, rejects a duplicate document,
''' fills the client's structure members (NroVenGer, NroVenDis, NroVenLid) and their document
''' values, sets dates and period, and only then passes the enriched client to dtCliente.Grabar.
''' That order matters because the save relies on the fields the validation fills in.
''' </summary>
Public Class lgCliente

    Public Function GetClientePorDocumento(NroDoc As Long, ByRef _Cliente As Cliente, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetClientePorDocumento(Cn, NroDoc, _Cliente, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function GetClientePorID(Vnd_NroVen As Long, ByRef _Cliente As Cliente, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetClientePorID(Cn, Vnd_NroVen, _Cliente, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    ''' <summary>
    ''' Unlike the other methods, this one takes the connection and the Motor value from the caller
    ''' instead of using Cn.
    ''' </summary>
    Public Function GetListaClientes(Mcn As ADODB.Connection, ByRef Lista As List(Of Cliente), ApeNom As String, NroCli As Long, ByRef MsgRet As String, Optional Motor As Integer = 1)
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetListaClientes(Mcn, Lista, ApeNom, NroCli, MsgRet, Motor)
        _dtCliente = Nothing
        Return _bln
    End Function

    ''' <summary>
    ''' Stops at the first failed check and returns False with the reason in MsgRet. It also writes
    ''' to _Cliente as it goes (entry date, structure numbers, document values, period, birth date
    ''' format), so a failed call can leave the client partly filled.
    ''' </summary>
    Private Function DatosValidadosCliente(ByRef _Cliente As Cliente, ByRef MsgRet As String) As Boolean
        Dim _dt As New dtCliente
        Dim _str As String = ""

        If _Cliente.Vnd_Ape = "" Then
            MsgRet = "Ingrese el apellido del cliente"
            Return False
        End If

        If _Cliente.Vnd_Nom = "" Then
            MsgRet = "Ingrese el Nombre del cliente"
            Return False
        End If

        ' The entry date is overwritten with the server date on every validation, for new and
        ' existing clients alike.
        _Cliente.Vnd_FecIngr = FechaServer()

        If _Cliente.TipoDoc = "" Then
            MsgRet = "Ingrese el tipo de documento del cliente"
            Return False
        End If

        If _Cliente.NroDoc = 0 Then
            MsgRet = "Ingrese el número de documento del cliente"
            Return False
        End If
        ' The client's own number is passed along with the document pair; _str receives the text
        ' quoted in the duplicate message.
        If _dt.ExisteClienteDocumento(Cn, _Cliente.Vnd_NroVen, _Cliente.TipoDoc, _Cliente.NroDoc, MsgRet, _str) Then
            MsgRet = "Ya existe un cliente con los valores de documento ingresado (" & _str & ")"
            Return False
        End If

        ' The existence check can return False yet still put an error in MsgRet, and that is
        ' treated as a failure here.
        If MsgRet <> "" Then
            Return False
        End If

        ' A client number of 0 marks a new client, which must name the client who presented it.
        If _Cliente.Vnd_NroVen = 0 Then
            If _Cliente.Vnd_NroVen_Ini = 0 Then
                MsgRet = "No se ha ingresado el cliente presentador de la incorporación"
                Return False
            End If
        End If

        ' When the current user's level is below NvLiderasGrupo, the manager, distributor and
        ' leader are taken from the presenter's structure; otherwise from the current user's own
        ' structure.
        If CliActual.Nv_id < Niveles.NvLiderasGrupo Then
            If _dt.GetEstructuraCliente(Cn, _Cliente.Vnd_NroVen_Ini, _Cliente.NroVenGer, _Cliente.NroVenDis, _Cliente.NroVenLid, MsgRet) = False Then Return False
        Else
            If _dt.GetEstructuraCliente(Cn, CliActual.Vnd_NroVen, _Cliente.NroVenGer, _Cliente.NroVenDis, _Cliente.NroVenLid, MsgRet) = False Then Return False
        End If


        ' Each call copies the document type and number of one structure member into the client;
        ' any failed lookup aborts validation.
        If _dt.GetValoresDocumentoCliente(Cn, _Cliente.NroVenGer, _Cliente.TipoDocGer, _Cliente.NroDocGer, MsgRet) = False Then Return False
        If _dt.GetValoresDocumentoCliente(Cn, _Cliente.NroVenDis, _Cliente.TipoDocDis, _Cliente.NroDocDis, MsgRet) = False Then Return False
        ' The leader's document follows the same level split as the structure: the looked-up
        ' leader for lower levels, the current user otherwise.
        If CliActual.Nv_id < Niveles.NvLiderasGrupo Then
            If _dt.GetValoresDocumentoCliente(Cn, _Cliente.NroVenLid, _Cliente.TipoDocLid, _Cliente.NroDocLid, MsgRet) = False Then Return False
        Else
            If _dt.GetValoresDocumentoCliente(Cn, CliActual.Vnd_NroVen, _Cliente.TipoDocLid, _Cliente.NroDocLid, MsgRet) = False Then Return False
        End If


        If _dt.GetValoresDocumentoCliente(Cn, _Cliente.Vnd_NroVen_Ini, _Cliente.TipoDocIni, _Cliente.NroDocIni, MsgRet) = False Then Return False


        ' Only new clients get the current period assigned; existing clients keep theirs.
        If _Cliente.Vnd_NroVen = 0 Then
            _Cliente.NumPer = NumPerActual
        End If

        If _Cliente.Nv_id = 0 Then
            MsgRet = "Ingrese el nivel del cliente"
            Return False
        End If

        ' A birth date is optional; when present it must parse and is rewritten as dd/MM/yyyy text
        ' before the year check, so an input of 5/3/1890 becomes 05/03/1890 and is then rejected
        ' because 1890 is below 1900.
        If _Cliente.Vnd_FecNac <> "" Then
            If IsDate(_Cliente.Vnd_FecNac) = False Then
                MsgRet = "El formato de la fecha de nacimiento es incorrecto"
                Return False
            Else
                _Cliente.Vnd_FecNac = CDate(_Cliente.Vnd_FecNac).ToString("dd/MM/yyyy")
                If Year(_Cliente.Vnd_FecNac) < 1900 Then
                    MsgRet = "Verifique el año de la fecha de nacimiento"
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Public Function Grabar(ByRef _Cliente As Cliente, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False

        ' dtCliente.Grabar is never reached when validation fails.
        If Not DatosValidadosCliente(_Cliente, MsgRet) Then Return False

        _bln = _dtCliente.Grabar(Cn, _Cliente, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function GetEstructuraCliente(Vnd_NroVen As Long, ByRef NroVenGer As Long, ByRef NroVenDis As String, ByRef NroVenLid As Long, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetEstructuraCliente(Cn, Vnd_NroVen, NroVenGer, NroVenDis, NroVenLid, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    ''' <summary>
    ''' By default only records not yet packaged are affected; the flag is passed through unchanged.
    ''' </summary>
    Public Function BajarLider(NroVen As Long, ByRef MsgRet As String, Optional SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.BajarLider(Cn, NroVen, MsgRet, SoloSinEmpaquetar)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function GetListaDistribuidores(ByRef Lista As List(Of ClienteLst), ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetListaDistribuidores(Cn, Lista, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function GetListaLideres(ByRef Lista As List(Of ClienteLst), NroVenDis As Long, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetListaLideres(Cn, Lista, NroVenDis, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function GetListaRevendedores(ByRef Lista As List(Of ClienteLst), NroVenLid As Long, ByRef MsgRet As String) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.GetListaRevendedores(Cn, Lista, NroVenLid, MsgRet)
        _dtCliente = Nothing
        Return _bln
    End Function

    Public Function SubirRevendedor(NroVen As Long, ByRef MsgRet As String, Optional MoverPresentados As Boolean = False, Optional SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.SubirRevendedor(Cn, NroVen, MsgRet, MoverPresentados, SoloSinEmpaquetar)
        _dtCliente = Nothing
        Return _bln
    End Function

    ''' <summary>
    ''' ConTransaccion and SoloSinEmpaquetar default to True and are forwarded as given.
    ''' </summary>
    Public Function MoverRevendedor(NroVen As Long, NewLider As Long, ByRef MsgRet As String, Optional ConTransaccion As Boolean = True, Optional SoloSinEmpaquetar As Boolean = True) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.MoverRevendedor(Cn, NroVen, NewLider, MsgRet, ConTransaccion, SoloSinEmpaquetar)
        _dtCliente = Nothing
        Return _bln
    End Function

    ''' <summary>
    ''' NroVenDis defaults to 0 and ByN to False, both forwarded unchanged.
    ''' </summary>
    Public Function ImprimirEsquemaestructura(ByRef MsgRet As String, Optional NroVenDis As Long = 0, Optional ByN As Boolean = False) As Boolean
        Dim _dtCliente As New dtCliente
        Dim _bln As Boolean = False
        _bln = _dtCliente.ImprimirEsquemaestructura(Cn, MsgRet, NroVenDis, ByN)
        _dtCliente = Nothing
        Return _bln
    End Function
End Class
