Imports System.Configuration
Imports System.Net
Imports System.Net.Mail
Imports Maraton.Admin.Controlador
Imports System.Windows.Threading


Namespace UTIL

    ''' <summary>
    ''' Shared helpers for the admin screens: dialog captions and filters, password hashing and
    ''' generation, the signed-in user, and the welcome mail for a new admin user.
    ''' </summary>
    Public Class Utilidad
        Public Shared USUARIO_ADM As String = "USU_ADM"
        Public Shared TITULO_DIALOG_IMG As String = Mensaje.MensajeResource("msg_imagen_title")
        Public Shared TITULO_DIALOG_GPS As String = Mensaje.MensajeResource("msg_recorrido_title")

        ''' <summary>
        ''' Filters take the "description|patterns" form that file dialogs expect, with several
        ''' patterns joined by semicolons.
        ''' </summary>
        Public Shared EXTENSIONES_IMG As String = Mensaje.MensajeResource("msg_imagen_imagenes") & "|*.jpg;*.gif;*.png;*.bmp"
        Public Shared EXTENSIONES_GPS As String = Mensaje.MensajeResource("msg_recorrido_recorridos") & "|*.Kml"

        ''' <summary>
        ''' Returns the MD5 of the UTF-8 bytes, each byte written in lowercase hex with no zero
        ''' padding. For example, byte 10 gives "a" and byte 171 gives "ab", so the result can be
        ''' shorter than 32 characters, and any hash compared with it must be built the same way.
        ''' </summary>
        Public Shared Function Encriptar(ByVal StrPass As String) As String
            Dim strHash As String = ""
            Try
                Dim ByteSourceText() As Byte
                ByteSourceText = System.Text.Encoding.UTF8.GetBytes(StrPass)
                Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
                Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)
                Md5.Clear()
                For i As Integer = 0 To ByteHash.Length - 1
                    strHash += ByteHash(i).ToString("x")
                Next
            Catch ex As Exception
                Throw ex
            End Try
            Return strHash
        End Function

        ''' <summary>
        ''' Builds a 12-character key from a 56-symbol alphabet that leaves out I, O, l, o, 0 and 1.
        ''' </summary>
        Private Shared Function GenerarClave() As String
            Const caracteres As String = "ABCDEFGHJKLMNPQRSTUVWXYZabcdefghijkmnpqrstuvwxyz23456789"
            ' 256 Mod 56 is 32, so the limit is 224. Bytes from 224 to 255 are dropped, which
            ' leaves each symbol hit by exactly four byte values and equally likely.
            Dim limite As Integer = 256 - (256 Mod caracteres.Length)
            Dim clave As New System.Text.StringBuilder()
            Dim rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Dim buffer(0) As Byte
            ' A rejected byte adds nothing and the loop draws again, so the count of random bytes
            ' read varies.
            While clave.Length < 12
                rng.GetBytes(buffer)
                If buffer(0) < limite Then
                    clave.Append(caracteres(buffer(0) Mod caracteres.Length))
                End If
            End While
            Return clave.ToString()
        End Function

        Public Shared Function GetSession() As USUARIO
            Try
                ' Returns Nothing if no user is stored under "usuario". An object of another type
                ' makes DirectCast throw.
                Return DirectCast(Windows.Application.Current.Properties("usuario"), USUARIO)
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        'CORREO : ENVIAR MENSAJE DE BIENVENIDA AL NUEVO USUARIO ADMIN
        Public Shared Sub EnviarCorreo(ByVal ObjUsuario As USUARIO)
            Try
                Dim MailMessage As New MailMessage
                MailMessage.To.Add(ObjUsuario.DS_EMAIL)
                MailMessage.From = New MailAddress(ConfigurationManager.AppSettings("CORREO_USER"), Mensaje.MensajeResource("label_app"))
                MailMessage.Subject = Mensaje.MensajeResource("label_pass_titulo")
                Dim ClaveInicial As String = GenerarClave()
                MailMessage.Body = Mensaje.MensajeResource("label_pass_mail_reset").Replace("%1", ClaveInicial)

                ObjUsuario.DS_PASSWORD = Encriptar(ClaveInicial)

                ObjUsuario.DS_USUMOD = Utilidad.USUARIO_ADM

                Dim ctrlUsuario As New ControladorUsuario
                ' Read before the mail goes out, so an unloaded centre reference fails here and no
                ' password is mailed.
                Dim iD_CENTRO As Integer = ObjUsuario.CENTROReference.Value.ID_CENTRO

                ' CInt throws if CORREO_PORT is missing or not numeric.
                Dim SmtpClient As New System.Net.Mail.SmtpClient(ConfigurationManager.AppSettings("CORREO_SMTP"), CInt(ConfigurationManager.AppSettings("CORREO_PORT")))
                SmtpClient.EnableSsl = True
                Dim NetworkCredential As New System.Net.NetworkCredential(ConfigurationManager.AppSettings("CORREO_USER"), ConfigurationManager.AppSettings("CORREO_PASS"))
                SmtpClient.Credentials = NetworkCredential
                ' Sent before the new password is saved: a failed send keeps the old one and reaches the caller.
                SmtpClient.Send(MailMessage)
                ctrlUsuario.Guardar(ObjUsuario, iD_CENTRO)

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class

End Namespace
