Imports System.IO
Imports System.Text.RegularExpressions

' Inicio y cierre de sesión, registro y recordatorio de contraseña por correo (AccesoController).
Public Class AccesoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own Sitio with its own
    ''' cookies, released in Dispose; a test that needs a client with no session makes a separate
    ''' New Sitio().
    ''' </summary>
    Private ReadOnly web As New Sitio

    <Fact>
    Public Sub Registro_inicio_y_cierre_de_sesion()
        ' A random login of "r" plus 10 hex characters, so that repeated runs against the same
        ' database do not hit an existing user.
        Dim login = "r" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' The arguments are login, mail, password, its confirmation and age; the rejection test
        ' below breaks each of them in turn.
        Dim html = web.EnviarFormulario("Acceso/Registro", Sitio.Registro(login, login & "@club.es", "clave1", "clave1", "5"))
        Assert.Contains(Sitio.Texto("msg_registro_ok"), html)
        html = web.Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", "clave1")
        Assert.Contains(Sitio.Texto("label_sesion_cerrar"), html)
        ' .ASPXAUTH is the forms-authentication cookie, so its presence shows the logon really
        ' opened a session.
        Assert.NotNull(web.Cookies.GetCookies(New Uri(Sitio.Url))(".ASPXAUTH"))
        ' Mis datos muestra los del usuario de la sesión.
        html = web.Pagina("Rincon/Datos")
        Assert.Contains("value=""" & login & "@club.es""", html)
        Assert.Contains("value=""5""", html)
        html = web.Pagina("Acceso/LogOff")
        Assert.Contains(Sitio.Texto("label_sesion_iniciar"), html)
        ' Once logged off, Rincon/Datos answers with the permission message instead of the user's
        ' data.
        Assert.Contains(Sitio.Texto("msg_permiso"), web.Pagina("Rincon/Datos"))
    End Sub

    <Fact>
    Public Sub LogOn_con_contrasena_erronea_muestra_el_error()
        Dim login = web.Registrar()
        Dim html = New Sitio().Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", "otra")
        Assert.Contains(Sitio.Texto("msg_rincon_login_error"), html)
    End Sub

    <Fact>
    Public Sub Registro_rechaza_login_repetido_correo_edad_y_contrasenas_distintas()
        Dim existente = web.Registrar()
        Dim nuevo = "n" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' Each attempt breaks one rule (a login that already exists, a mail without @, age 4,
        ' differing passwords), and each must show its own message.
        Assert.Contains(Sitio.Texto("msg_error_login"), web.EnviarFormulario("Acceso/Registro", Sitio.Registro(existente, "a@club.es", "c", "c", "30")))
        Assert.Contains(Sitio.Texto("msg_formato_correo"), web.EnviarFormulario("Acceso/Registro", Sitio.Registro(nuevo, "sin-arroba", "c", "c", "30")))
        Assert.Contains(Sitio.Texto("msg_formato_edad"), web.EnviarFormulario("Acceso/Registro", Sitio.Registro(nuevo, "a@club.es", "c", "c", "4")))
        Assert.Contains(Sitio.Texto("msg_validacion_pass"), web.EnviarFormulario("Acceso/Registro", Sitio.Registro(nuevo, "a@club.es", "c", "d", "30")))
        ' None of the three attempts with the new login may have created the user.
        Using db = Sitio.Bd()
            Assert.False(db.USUARIO.Any(Function(u) u.DS_LOGIN = nuevo))
        End Using
    End Sub

    <Fact>
    Public Sub Recordar_envia_por_correo_una_contrasena_que_sirve()
        Dim login = web.Registrar()
        ' The stored password before the reminder, compared further down to show that it was
        ' replaced.
        Dim antes = Sitio.Bd().USUARIO.Single(Function(u) u.DS_LOGIN = login).DS_PASSWORD
        ' The same variable the SMTP sink reads for the folder where it writes each message as an
        ' .eml file.
        Dim buzon = Environment.GetEnvironmentVariable("SMTP_DIR")
        Dim html = New Sitio().Enviar("Acceso/Recordar", "DS_LOGIN", login)
        Assert.Contains(Sitio.Texto("label_pass_mail_envio"), html)
        Dim correo As String = Nothing
        ' The mail may be written after the response arrives, so the folder is polled up to 50
        ' times at 200 ms, about 10 seconds; if nothing comes, correo stays Nothing and the next
        ' line fails the test.
        For intento = 1 To 50
            correo = Directory.GetFiles(buzon, "*.eml").Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(t) t.Contains(login & "@club.es"))
            If correo IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' The body starts after the first blank line that ends the headers (+4 skips the two
        ' CRLFs); if "base64" appears anywhere in the mail, the body is decoded as UTF-8.
        Dim cuerpo = correo.Substring(correo.IndexOf(vbCrLf & vbCrLf) + 4).Trim()
        If correo.Contains("base64") Then cuerpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(cuerpo))
        ' The label text is escaped and its %1 placeholder, which Regex.Escape leaves as it is,
        ' becomes a capture of 12 letters or digits.
        Dim pass = Regex.Match(cuerpo, Regex.Escape(Sitio.Texto("label_pass_mail_reset")).Replace("%1", "([A-Za-z0-9]{12})")).Groups(1).Value
        Assert.Equal(12, pass.Length)
        Assert.NotEqual(antes, Sitio.Bd().USUARIO.Single(Function(u) u.DS_LOGIN = login).DS_PASSWORD)
        Assert.Contains(Sitio.Texto("label_sesion_cerrar"), New Sitio().Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", pass))
    End Sub

    <Fact>
    Public Sub Recordar_sin_servidor_de_correo_da_error_y_conserva_la_contrasena()
        Dim login = web.Registrar()
        Dim config = Path.Combine(Sitio.App, "Web.config"), original = File.ReadAllText(config)
        Try
            ' Un puerto en el que no escucha ningún servidor de correo; ASP.NET reinicia el sitio con él.
            File.WriteAllText(config, original.Replace("""CORREO_PORT"" value=""2525""", """CORREO_PORT"" value=""2599"""))
            Threading.Thread.Sleep(3000)
            Assert.Contains(Sitio.Texto("msg_error"), New Sitio().Enviar("Acceso/Recordar", "DS_LOGIN", login))
        Finally
            ' Restored even when the assertion fails, and given time to restart, so that later
            ' tests reach the site on its usual port.
            File.WriteAllText(config, original)
            Threading.Thread.Sleep(3000)
        End Try
        ' Logging on with Registrar's password still works, so the failed reminder left the
        ' password unchanged.
        Assert.Contains(Sitio.Texto("label_sesion_cerrar"), New Sitio().Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", "secreta1"))
    End Sub

    <Fact>
    Public Sub Recordar_un_login_desconocido_lo_dice()
        ' A login built from a new GUID, so that it cannot exist in the database.
        Assert.Contains(Sitio.Texto("msg_login_no_existe"), web.Enviar("Acceso/Recordar", "DS_LOGIN", "nadie-" & Guid.NewGuid().ToString("N")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        web.Dispose()
    End Sub
End Class
