' Business layer for prize requests. Each public method creates a dtSolicitudPremio and forwards
' the call along with the shared ModAdo connection Cn, so ModAdo.Main must have connected first.
' Only Grabar adds logic of its own: it runs DatosValidados, which fills defaults and checks the
' client's points and duplicates, before saving. Results come back through the Boolean return
' value and error text through MsgRet.
Imports ADODB
Imports System.Collections.Generic

Public Class lgSolicitudPremio

    Public Function GrabarSolicitudesPremiosIncorporaciones(ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String) As Boolean

        '*********************************************************************
        '*(Grabar incorporaciones como solicitudes con premio por incorporar)*
        '*********************************************************************

        Dim dtSolPremio As New dtSolicitudPremio
        Dim MVerificar As Boolean = False

        ' The whole list is passed straight to the data layer, without the per-request checks that
        ' Grabar applies.
        GrabarSolicitudesPremiosIncorporaciones = dtSolPremio.GrabarSolicitudesPremiosIncorporaciones(Cn, Lista, MsgRet)

    End Function

    Public Function GetListaSolicitudes(ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String, _
                                        Optional ByVal NroVenDis As Long = 0, Optional ByVal NroVenLid As Long = 0) As Boolean

        '*********************************************************
        '*(Cargar todas las solicitudes por determinado distribu)*
        '*********************************************************

        Dim dtSolPremio As New dtSolicitudPremio
        Dim MRetorno As Boolean = False

        ' The zero defaults for NroVenDis and NroVenLid are passed through unchanged; their effect
        ' is decided by the data layer.
        MRetorno = dtSolPremio.GetListaSolicitudes(Cn, Lista, MsgRet, NroVenDis, NroVenLid)

        dtSolPremio = Nothing
        GetListaSolicitudes = MRetorno

    End Function
    Public Function GetListaPromoIncorporaciones(ByRef Lista As List(Of SolicitudPremio), ByRef MsgRet As String) As Boolean

        '***********************************************************
        '*(Cargar todas las promociones pendientes de incorporación)*
        '***********************************************************

        Dim dtSolPremio As New dtSolicitudPremio
        Dim MRetorno As Boolean = False

        MRetorno = dtSolPremio.GetListaPromoIncorporaciones(Cn, Lista, MsgRet)

        dtSolPremio = Nothing
        GetListaPromoIncorporaciones = MRetorno

    End Function

    ''' <summary>
    ''' Checks run in order: required fields, defaults, the minimum points, the available points and
    ''' then duplicates. The first failure sets MsgRet and returns False. Defaults written here stay
    ''' on the object that Grabar then saves.
    ''' </summary>
    Private Function DatosValidados(ByRef _Solicitud As SolicitudPremio, ByRef MsgRet As String) As Boolean

        Dim MPuntosNB As Long = 0
        Dim MPuntosReq As Long = 0
        Dim MPuntosSolicitudes As Long = 0
        Dim MPuntosSolicitud As Integer = 0

        'Validaciones de negocio
        '------------------------

        'Validar si se puede proceder
        '-----------------------------

        If _Solicitud.Vnd_NroVen = 0 Then
            MsgRet = "No se ha seleccionado el cliente de la solicitud"
            Return False
        End If

        If _Solicitud.Pre_Codigo = "" Then
            MsgRet = "No se ha seleccionado el código de premio"
            Return False
        End If

        ' A period of 0 becomes the open period loaded at startup.
        If _Solicitud.NumPer = 0 Then
            'Asigno período actual
            _Solicitud.NumPer = NumPerActual
        End If

        ' A quantity of 0 is treated as one unit, both for the points check and for saving.
        If _Solicitud.Cantidad = 0 Then
            _Solicitud.Cantidad = 1
        End If

        'Tiene suficientes puntos
        '------------------------

        'La suma de puntos de las solicitudes acumuladas de ese mes más lo que puede requerir la solicitada actual no debe ser
        'mayor a los puntos disponibles en dicho momento del cliente.

        MPuntosSolicitudes = ModGets.GetPuntosSolicitudesCliente(_Solicitud.Vnd_NroVen, _Solicitud.Sol_id)

        'Verificar puntos Disponibles del cliente
        '-----------------------------------------

        MPuntosNB = ModGets.GetPuntosCliente(_Solicitud.Vnd_NroVen)
        MPuntosReq = GetMinPuntosRequeridos()

        'Controlar mínimo exigido
        If MPuntosNB < MPuntosReq Then
            MsgRet = "El cliente " & GetNombreCliente(_Solicitud.Vnd_NroVen) & " no tiene los puntos necesarios para solicitar premios"
            Return False
        End If

        'Controlar que no se pase de los puntos disponibles
        MPuntosSolicitud = GetPuntosReqPremio(_Solicitud.Pre_Codigo) * _Solicitud.Cantidad
        If (MPuntosSolicitudes + MPuntosSolicitud) > MPuntosNB Then
            MsgRet = "El cliente " & GetNombreCliente(_Solicitud.Vnd_NroVen) & " no tiene puntos suficientes para esta solicitud"
            If _Solicitud.Cantidad > 1 Then
                MsgRet &= vbNewLine
                MsgRet &= "Intente bajar la cantidad solicitada"
            End If
            Return False
        End If

        'Validar que no exista
        '-----------------------

        Dim dtSolPre As New dtSolicitudPremio

        ' Only new requests, with Sol_id 0, are checked for duplicates. Edits of existing requests
        ' skip this check.
        If _Solicitud.Sol_id = 0 Then
            'Altas
            If dtSolPre.ExisteSolicitud(ModAdo.Cn, _Solicitud) = True Then
                MsgRet = "Ya existe la solicitud de premio del cliente " & GetNombreCliente(_Solicitud.Vnd_NroVen)
                dtSolPre = Nothing
                Return False
            End If
        End If

        dtSolPre = Nothing
        Return True

    End Function

    Public Function Grabar(ByVal _Solicitud As SolicitudPremio, ByRef MsgRet As String) As Boolean

        Dim dtSolPre As New dtSolicitudPremio
        Dim Mretorno As Boolean = False

        'Validaciones de negocio
        '------------------------
        If DatosValidados(_Solicitud, MsgRet) = False Then Return False
        Mretorno = dtSolPre.Grabar(Cn, _Solicitud, MsgRet)
        dtSolPre = Nothing
        Return Mretorno

    End Function

    Public Function Eliminar(ByVal Sol_id As Long, ByRef MsgRet As String) As Boolean

        Dim dtSolPre As New dtSolicitudPremio
        Dim MRetorno As Boolean = False

        ' No business validation runs before deleting; the outcome depends only on the data layer.
        MRetorno = dtSolPre.Eliminar(Cn, Sol_id, MsgRet)

        dtSolPre = Nothing
        Eliminar = MRetorno

    End Function

End Class
