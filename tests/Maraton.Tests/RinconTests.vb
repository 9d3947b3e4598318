Imports System.Net.Http

' El rincón del corredor (RinconController), como usuario registrado.
Public Class RinconTests
    Implements IDisposable

    ''' <summary>
    ''' A new Sitio means an empty cookie container, so every test starts logged out until it calls
    ''' Registrar.
    ''' </summary>
    Private ReadOnly web As New Sitio
    ''' <summary>
    ''' This is a per-test marker that keeps this test's titles and comment texts apart from rows
    ''' left by other tests.
    ''' </summary>
    Private ReadOnly marca As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    ''' <summary>
    ''' A separate short-lived context is used for the lookup. Single throws if the login is missing
    ''' or repeated; Registrar's random logins keep it unique.
    ''' </summary>
    Private Function IdUsuario(login As String) As Integer
        Using db = Sitio.Bd()
            Return db.USUARIO.Single(Function(u) u.DS_LOGIN = login).ID_USUARIO
        End Using
    End Function

    ''' <summary>
    ''' Each competition is saved at once, so its ID_COMPETICION is ready for the row that refers to
    ''' it.
    ''' </summary>
    Private Function NuevaCompeticion(db As dbConnection, fecha As Date) As COMPETICION
        Dim c As New COMPETICION With {.DS_TITULO = "Carrera " & marca, .DS_COMPETICION = "10 km", .DT_FECHA = fecha}
        db.AddToCOMPETICION(c)
        db.SaveChanges()
        Return c
    End Function

    <Fact>
    Public Sub Sin_sesion_cada_pagina_muestra_NoAutorizado()
        ' No Registrar call precedes this loop. Every route, including those with an id, must
        ' answer with the permission message.
        For Each pagina In {"Estadisticas", "Inscripciones", "Inscripcion/1", "ViewPdf/1", "Comentarios", "NuevoComentario", "Datos"}
            Assert.Contains(Sitio.Texto("msg_permiso"), web.Pagina("Rincon/" & pagina))
        Next
    End Sub

    <Fact>
    Public Sub Estadisticas_con_y_sin_puestos()
        ' Registrar also logs in, so the first request sees a user with no results, shown as a
        ' count of 0.
        Dim login = web.Registrar()
        Assert.Contains(Sitio.Texto("label_rincon_estadisticas_numero") & ": 0", web.Pagina("Rincon/Estadisticas"))
        Using db = Sitio.Bd()
            ' Worked numbers: places 7 and 2 give a count of 2, a best of 2, a worst of 7 and a
            ' mean of (7+2)/2 = 4.5.
            For Each puesto In {7, 2}
                ' Each past competition is created and saved before the inscription that points to
                ' it. IdUsuario opens its own context on every call.
                db.AddToINSCRIPCION(New INSCRIPCION With {.ID_USUARIO = IdUsuario(login), .ID_COMPETICION = NuevaCompeticion(db, Date.Today.AddDays(-9)).ID_COMPETICION, .EN_POSICION = puesto})
            Next
            db.SaveChanges()
        End Using
        Dim html = web.Pagina("Rincon/Estadisticas")
        Assert.Contains(Sitio.Texto("label_rincon_estadisticas_numero") & ": 2", html)
        Assert.Contains(Sitio.Texto("label_rincon_estadisticas_mejor") & ": 2", html)
        Assert.Contains(Sitio.Texto("label_rincon_estadisticas_peor") & ": 7", html)
        ' A regex is used because the decimal separator follows the server's culture, so 4.5 may
        ' be printed as 4,5.
        Assert.Matches(Sitio.Texto("label_rincon_estadisticas_medio") & ": 4[.,]5", html)
    End Sub

    <Fact>
    Public Sub Inscripcion_en_plazo_y_fuera_de_plazo()
        Dim login = web.Registrar()
        Dim futura, pasada As Integer
        Using db = Sitio.Bd()
            ' One competition is 30 days ahead and one was yesterday; only the first is open for
            ' inscription.
            futura = NuevaCompeticion(db, Date.Today.AddDays(30)).ID_COMPETICION
            pasada = NuevaCompeticion(db, Date.Today.AddDays(-1)).ID_COMPETICION
        End Using
        Assert.Contains("/Rincon/Inscripcion/" & futura, web.Pagina("Rincon/Inscripciones"))
        ' A plain GET on Inscripcion is expected to enrol the user, confirm it, and link to the
        ' bib PDF.
        Dim html = web.Pagina("Rincon/Inscripcion/" & futura)
        Assert.Contains(Sitio.Texto("msg_registro_ok"), html)
        Assert.Contains("/Rincon/ViewPdf/" & futura, html)
        Assert.Contains(Sitio.Texto("msg_fuera_plazo"), web.Pagina("Rincon/Inscripcion/" & pasada))
        Using db = Sitio.Bd()
            Dim id = IdUsuario(login)
            ' The stored inscription must have a bib above zero, and the past competition must
            ' have produced no row.
            Assert.True(db.INSCRIPCION.Single(Function(i) i.ID_USUARIO = id And i.ID_COMPETICION = futura).EN_DORSAL > 0)
            Assert.False(db.INSCRIPCION.Any(Function(i) i.ID_USUARIO = id And i.ID_COMPETICION = pasada))
        End Using
    End Sub

    <Fact>
    Public Sub ViewPdf_devuelve_el_dorsal_en_pdf()
        web.Registrar()
        Dim comp As Integer
        Using db = Sitio.Bd()
            comp = NuevaCompeticion(db, Date.Today.AddDays(30)).ID_COMPETICION
            For Each titulo In {"Banco " & marca, "Bebidas " & marca}
                Dim p = PATROCINADOR.CreatePATROCINADOR(0, titulo, "x")
                db.AddToPATROCINADOR(p)
                ' Saving inside the loop gives each sponsor its key before the link row uses it.
                db.SaveChanges()
                db.AddToPATROCINADOR_COMPETICION(PATROCINADOR_COMPETICION.CreatePATROCINADOR_COMPETICION(p.ID_PATROCINADOR, comp))
            Next
            db.SaveChanges()
        End Using
        ' The inscription has to exist before the PDF is requested; this page's content is not
        ' checked.
        web.Pagina("Rincon/Inscripcion/" & comp)
        Dim respuesta = web.Cliente.GetAsync("Rincon/ViewPdf/" & comp).Result
        Assert.Equal("application/pdf", respuesta.Content.Headers.ContentType.MediaType)
        Assert.Contains("Dorsal.pdf", respuesta.Content.Headers.ContentDisposition.ToString())
        ' Code page 1252 maps each byte to one character, so the PDF bytes can be searched as
        ' text.
        Dim pdf = Text.Encoding.GetEncoding(1252).GetString(respuesta.Content.ReadAsByteArrayAsync().Result)
        Assert.StartsWith("%PDF", pdf)
        ' As the only inscription in a new competition, the expected bib is 1.
        Assert.Contains("Numero: 1", pdf)
        Assert.Contains("Carrera " & marca, pdf)
        ' The sponsors are expected in the order they were linked, joined by ", ".
        Assert.Contains("Banco " & marca & ", Bebidas " & marca, pdf)
    End Sub

    ''' <summary>
    ''' The form carries the comment text, today's date as yyyy-MM-dd, and the upload in the "file"
    ''' field under the given file name. The response page is returned HTML-decoded.
    ''' </summary>
    Private Function Comentar(texto As String, fichero As String, contenido As String) As String
        Dim form As New MultipartFormDataContent From {
            {New StringContent(texto), "DS_COMENTARIO"},
            {New StringContent(Date.Today.ToString("yyyy-MM-dd")), "DT_FECHA"},
            {New StringContent(contenido), "file", fichero}}
        Return Net.WebUtility.HtmlDecode(web.Cliente.PostAsync("Rincon/NuevoComentario", form).Result.Content.ReadAsStringAsync().Result)
    End Function

    <Fact>
    Public Sub Comentario_con_recorrido_queda_pendiente_y_al_activarlo_se_lista()
        web.Registrar()
        Dim html = Comentar("Buen recorrido " & marca, "ruta.kml", "<?xml version=""1.0""?><kml>" & marca & "</kml>")
        Assert.Contains(Sitio.Texto("msg_registro_ok"), html)
        ' A new comment is inactive, so the confirmation page does not list it.
        Assert.DoesNotContain("Buen recorrido " & marca, html)
        Dim id As Integer
        Using db = Sitio.Bd()
            ' Single also proves that exactly one comment with this text was stored.
            Dim c = db.COMENTARIO.Single(Function(x) x.DS_COMENTARIO = "Buen recorrido " & marca)
            Assert.Equal("0", c.BO_ACTIVO)
            ' Only the kml element is expected to be stored; the XML declaration that was posted
            ' is dropped.
            Assert.Equal("<kml>" & marca & "</kml>", c.OB_RECORRIDO)
            ' Setting BO_ACTIVO to "1" in the database activates the comment, after which
            ' Comentarios lists it and serves its route.
            c.BO_ACTIVO = "1"
            db.SaveChanges()
            id = c.ID_COMENTARIO
        End Using
        html = web.Pagina("Rincon/Comentarios")
        Assert.Contains("Buen recorrido " & marca, html)
        Assert.Contains("/Kml/" & id & ".kml", html)
        Assert.Equal("<kml>" & marca & "</kml>", web.Cliente.GetStringAsync("Kml/" & id & ".kml").Result)
    End Sub

    <Fact>
    Public Sub Comentario_con_un_fichero_que_no_es_kml_se_rechaza()
        web.Registrar()
        ' The ".gpx" name is refused with msg_recorrido_adjunto, and no comment row may be stored.
        Assert.Contains(Sitio.Texto("msg_recorrido_adjunto"), Comentar("Sin ruta " & marca, "ruta.gpx", "<gpx/>"))
        Using db = Sitio.Bd()
            Assert.False(db.COMENTARIO.Any(Function(x) x.DS_COMENTARIO = "Sin ruta " & marca))
        End Using
    End Sub

    <Fact>
    Public Sub Comentario_con_un_recorrido_de_mas_de_4_MB_se_rechaza()
        web.Registrar()
        ' 4,500,000 filler characters plus the tags exceed 4 MB whether it is counted as 4,000,000
        ' or 4,194,304 bytes.
        Dim html = Comentar("Ruta larga " & marca, "ruta.kml", "<kml>" & New String("x"c, 4500000) & "</kml>")
        Assert.Contains(Sitio.Texto("msg_imagen_tamanyo"), html)
        Assert.DoesNotContain(Sitio.Texto("msg_registro_ok"), html)
        Using db = Sitio.Bd()
            Assert.False(db.COMENTARIO.Any(Function(x) x.DS_COMENTARIO = "Ruta larga " & marca))
        End Using
    End Sub

    ''' <summary>
    ''' EnviarFormulario posts only the fields the Datos form actually shows, in the form's order.
    ''' The name, surnames and age are fixed here.
    ''' </summary>
    Private Function Datos(login As String, correo As String, pass As String, repetida As String) As String
        Return web.EnviarFormulario("Rincon/Datos", New Dictionary(Of String, String) From {{"DS_NOMBRE", "Eva " & marca}, {"DS_APELLIDO1", "Sanz"},
            {"DS_APELLIDO2", "Mora"}, {"DS_EMAIL", correo}, {"DS_LOGIN", login}, {"DS_PASSWORD", pass}, {"DS_PASSWORD_REPETIR", repetida}, {"EN_EDAD", "41"}})
    End Function

    <Fact>
    Public Sub Datos_guarda_los_cambios_y_rechaza_contrasenas_distintas()
        Dim login = web.Registrar()
        ' Different passwords must be refused with msg_validacion_pass; the next call, with
        ' matching ones, must save.
        Assert.Contains(Sitio.Texto("msg_validacion_pass"), Datos(login, "eva@club.es", "uno", "dos"))
        Assert.Contains(Sitio.Texto("msg_registro_ok"), Datos(login, "eva@club.es", "nueva1", "nueva1"))
        Using db = Sitio.Bd()
            Dim u = db.USUARIO.Single(Function(x) x.DS_LOGIN = login)
            ' The age is numeric in the model, which is why CStr is applied before comparing the
            ' three values as one array.
            Assert.Equal({"Eva " & marca, "eva@club.es", "41"}, {u.DS_NOMBRE, u.DS_EMAIL, CStr(u.EN_EDAD)})
        End Using
        ' A new Sitio has no session cookie, so seeing the log-out label after LogOn proves the
        ' new password works.
        Assert.Contains(Sitio.Texto("label_sesion_cerrar"), New Sitio().Enviar("Acceso/LogOn", "DS_LOGIN", login, "DS_PASSWORD", "nueva1"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the client releases this test's HTTP connection.
        web.Dispose()
    End Sub
End Class
