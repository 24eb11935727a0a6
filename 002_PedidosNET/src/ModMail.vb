' Sends a plain-text e-mail through an authenticated SMTP server and reports failures with message
' boxes instead of exceptions. EnviarMail first asks SENSAPI whether a network is up. It then
' builds a MailMessage with an optional attachment and one or more recipients, sends it over SSL
' on port 587, and disposes the message and client in its Finally block. EnviarMailPrueba fills in
' fixed test values, calls EnviarMail, and adds its own message box when the send returns False.
Imports System.Net
Module ModMail

    ''' <summary>
    ''' IsNetworkAlive returns zero when no network connection is detected; the flags written back
    ''' through the reference are not read here.
    ''' </summary>
    Private Declare Function IsNetworkAlive Lib "SENSAPI.DLL" _
    (ByRef lpdwFlags As Integer) As Integer

    Public Function EnviarMail(ByVal from As String, ByVal Dest As String, ByVal SMTPserv As String, ByVal Usr As String, ByVal Pass As String, ByVal Asunto As String, ByVal Body As String, Optional ByVal Adjunto As String = "", Optional ByVal ImagenBody As String = "") As Boolean

        ' This check runs before any mail object is created, so an offline machine gets the
        ' warning without a connection attempt.
        If IsNetworkAlive(0) = 0 Then
            MsgBox("No existe conexion a internet" & ChrW(13) & ChrW(10) & "Error enviando E-Mail." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Por favor revise su conexion a internet" & ChrW(13) & ChrW(10) & "e intentelo nuevamente.", MsgBoxStyle.Exclamation)
            Return False
        End If

        Dim Msg As Mail.MailMessage
        Dim Smtp As Mail.SmtpClient
        Dim Host As String
        Dim Ico As Image
        Dim Adjuntos() As String

        Msg = New Mail.MailMessage
        Host = My.Computer.Name

        Try

            If Adjunto <> "" Then
                ' A path that does not exist is skipped without notice, and the mail is still sent
                ' without an attachment.
                If System.IO.File.Exists(Adjunto) Then
                    Dim Archivo As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(Adjunto)
                    Msg.Attachments.Add(Archivo)
                End If
            End If

            ' The login account is also the sender address; from is only the display name shown
            ' beside it.
            Msg.From = New Mail.MailAddress(Usr, from)

            ' Each comma-separated piece becomes one recipient; an empty or malformed piece makes
            ' MailAddress throw, which the Catch turns into a message box and False.
            Dim listaCorreos As String() = Dest.Split(",")

            For Each Destinatario As String In listaCorreos
                Msg.[To].Add(New Mail.MailAddress(Destinatario))
            Next
            Msg.Subject = Asunto
            Msg.IsBodyHtml = False
            Msg.Body = Body

            Smtp = New Mail.SmtpClient(SMTPserv)
            Smtp.Port = 587
            Smtp.EnableSsl = True
            Smtp.Credentials = New Net.NetworkCredential(Usr, Pass)

            Smtp.Send(Msg)
            Return True

        Catch ex As Exception
            ' When an inner exception exists, its full text is shown instead of the outer message.
            If ex.InnerException IsNot Nothing Then
                MsgBox(ex.InnerException.ToString)
            Else
                MsgBox(ex.Message)
            End If
            Return False
        Finally
            ' Disposing the message releases the attached file.
            Msg.Dispose()
            ' Smtp is still Nothing when the exception comes before the client is created, such as
            ' from a bad recipient.
            If Smtp IsNot Nothing Then Smtp.Dispose()
        End Try

    End Function

    Public Sub EnviarMailPrueba()

        Dim from As String
        Dim Dest As String
        Dim Usr As String
        Dim Pass As String
        Dim Asunto As String
        Dim Body As String

        Dim SMTPserv As String

        Dim Adjunto As String
        Dim ImagenBody As String

        from = "Usuario Prueba"
        Dest = "destinatario@correo.example"
        Usr = "remitente@correo.example"
        Pass = "<PASSWORD>"

        Asunto = "Mail de prueba"
        Body = "Esto es una prueba de un mail enviado desde el programa, para enviar facturas por correo. Ignórenlo"
        Adjunto = ""
        ImagenBody = ""

        SMTPserv = "smtp.live.com"

        Body = "Esto es una prueba de un mail enviado desde el programa, para enviar facturas por correo. Ignórenlo"
        If Not EnviarMail(from, Dest, SMTPserv, Usr, Pass, Asunto, Body, Adjunto, ImagenBody) Then
            MsgBox("No se pudo enviar el correo a " & Dest, MsgBoxStyle.Information, "Error de correo")
        End If

    End Sub

End Module
