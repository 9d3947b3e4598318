Imports System
Imports System.Security.Cryptography
Imports System.Text
Imports System.Configuration
Imports System.Net.Mail

Namespace UTIL
''' <summary>
''' Shared helpers: account constants, MD5 password hashing and the password reset that emails a
''' generated password.
''' </summary>
Public Class Utilidad

    ''' <summary>
    ''' Login written to DS_USUMOD when the reset below changes a user's password.
    ''' </summary>
    Public Shared USUARIO_ADM As String = "USU_ADM"
    Public Shared TITULO_DIALOG_GPS As String = Resources.Messages.msg_recorrido_title
    Public Shared EXTENSIONES_GPS As String = Resources.Messages.msg_recorrido_recorridos & "|*.Kml"
    ''' <summary>
    ''' Uses the same dialog filter label as EXTENSIONES_GPS, but pairs it with the KML MIME type
    ''' instead of a file pattern.
    ''' </summary>
    Public Shared EXTENSIONES_GPS_ As String = Resources.Messages.msg_recorrido_recorridos & "|application/vnd.google-earth.kml+xml"

    Public Shared Function Encriptar(ByVal StrPass As String) As String
        Try
            Dim Pass As String
            Dim arrayByte As Byte()
            Dim i As Integer

            Pass = ""

            Try
                Dim md5Obj As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
                Dim bytesToHash() As Byte = Encoding.UTF8.GetBytes(StrPass)
                arrayByte = md5Obj.ComputeHash(bytesToHash)
                md5Obj.Clear()
                ' Each byte becomes hex without zero padding, so 0x0A gives "a" and 0xFF gives
                ' "ff"; the result ranges from 16 to 32 characters, and stored hashes must use
                ' this same format to compare equal.
                For i = 0 To arrayByte.Length - 1
                    Pass += arrayByte(i).ToString("x")
                Next
            Catch ex As Exception
                Throw ex
            End Try

            Return (Pass)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Sub EnviarCorreo(ByVal strLogin As String)
        Try
            Dim db As New dbConnection
            ' FirstOrDefault yields Nothing for an unknown login, and the To.Add call below then
            ' throws NullReferenceException.
            Dim usu As USUARIO = db.USUARIO.FirstOrDefault(Function(p) p.DS_LOGIN = strLogin)

            Dim correo As New System.Net.Mail.MailMessage
            correo.To.Add(usu.DS_EMAIL)
            correo.From = New System.Net.Mail.MailAddress(System.Configuration.ConfigurationManager.AppSettings("CORREO_USER"), Resources.Messages.label_app)
            correo.Subject = Resources.Messages.label_pass_titulo
            Dim nuevoPass As String = GenerarPassword(12)
            correo.Body = Resources.Messages.label_pass_mail_reset.Replace("%1", nuevoPass)
            usu.DS_PASSWORD = Encriptar(nuevoPass)
            usu.DS_USUMOD = USUARIO_ADM

            ' Host, port, sender and credentials all come from the CORREO_ app settings; the port
            ' text is converted to an Integer for the constructor.
            Dim smtp As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient(System.Configuration.ConfigurationManager.AppSettings("CORREO_SMTP"), ConfigurationManager.AppSettings("CORREO_PORT"))
            smtp.EnableSsl = True
            Dim NetC As New System.Net.NetworkCredential(ConfigurationManager.AppSettings("CORREO_USER"), System.Configuration.ConfigurationManager.AppSettings("CORREO_PASS"))
            smtp.Credentials = NetC
            ' Sent before the new password is saved: a failed send keeps the old one and reaches the caller.
            smtp.Send(correo)
            db.SaveChanges()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Shared Function GenerarPassword(ByVal longitud As Integer) As String
        Const caracteres As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim resultado As New StringBuilder(longitud)
        Dim buffer(0) As Byte
        Using rng As New RNGCryptoServiceProvider
            While resultado.Length < longitud
                rng.GetBytes(buffer)
                ' Rejection sampling: 248 is 4 times 62, so bytes 0 to 247 cover each character
                ' exactly four times and 248 to 255 are discarded; byte 70 gives 70 Mod 62 = 8,
                ' the letter I.
                If buffer(0) < 248 Then
                    resultado.Append(caracteres(buffer(0) Mod caracteres.Length))
                End If
            End While
        End Using
        Return resultado.ToString()
    End Function

End Class
End Namespace
