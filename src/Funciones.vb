''' <summary>
''' Funciones comunes de portes: redondeo y envío de avisos por correo con adjuntos.
''' </summary>
Public Class Funciones
    Private adjuntos As ArrayList
    Private rel_nombre As Hashtable
    ''' <summary>
    ''' Tipo de aviso: 2 solicitado, 3 llegada.
    ''' </summary>
    Private opcion As Integer

    Public Sub New()
    End Sub

    ''' <summary>
    ''' adjuntos son rutas del servidor de subidas; rel_nombre da, por el id (el nombre del
    ''' fichero sin extensión), el nombre con que se adjunta.
    ''' </summary>
    Public Sub New(adjuntos As ArrayList, rel_nombre As Hashtable, opcion As Integer)
        Me.adjuntos = adjuntos
        Me.rel_nombre = rel_nombre
        Me.opcion = opcion
    End Sub

    ''' <summary>
    ''' Redondea con los medios alejándose de cero: 2,5 da 3.
    ''' </summary>
    Public Function Redondeo(valor As Double, decimales As Integer) As Double
        Return Math.Round(valor, decimales, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Envía un correo HTML a cada dirección de destinos (separadas por "; ") por el servidor
    ''' SMTP de App.config, con cada adjunto descargado por SFTP del servidor de subidas.
    ''' </summary>
    Public Sub EnvioMail(destinos As String, asunto As String, html As String)
        Dim smtp As Net.Configuration.SmtpSection = Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp")
        Using mensaje As New Net.Mail.MailMessage()
            mensaje.From = New Net.Mail.MailAddress(smtp.From)
            For Each destino As String In destinos.Split(";"c)
                If destino.Trim() <> "" Then mensaje.To.Add(destino.Trim())
            Next
            mensaje.Subject = asunto
            mensaje.IsBodyHtml = True
            mensaje.Body = html
            mensaje.BodyEncoding = New Text.UTF8Encoding(False)
            If adjuntos IsNot Nothing AndAlso adjuntos.Count > 0 Then
                Using sftp As New Renci.SshNet.SftpClient(Configuration.ConfigurationManager.AppSettings("ServidorSFTP"), 222, "sftp_user", "SFTP_PASSWORD")
                    sftp.Connect()
                    For Each ruta As String In adjuntos
                        Dim contenido As New IO.MemoryStream()
                        sftp.DownloadFile(ruta, contenido)
                        contenido.Position = 0
                        mensaje.Attachments.Add(New Net.Mail.Attachment(contenido, CStr(rel_nombre(IO.Path.GetFileNameWithoutExtension(ruta)))))
                    Next
                    sftp.Disconnect()
                End Using
            End If
            Using cliente As New Net.Mail.SmtpClient()
                cliente.Send(mensaje)
            End Using
        End Using
    End Sub
End Class
