Imports System.Net.Http

' Las páginas públicas (HomeController) sobre datos puestos en la base de datos del sitio.
Public Class HomeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so each test gets its own Sitio and
    ''' its own cookie session.
    ''' </summary>
    Private ReadOnly web As New Sitio
    ''' <summary>
    ''' Eight hex characters from a new GUID are added to every title and address a test writes. The
    ''' test can then find its own rows among rows from other runs in the shared database, so
    ''' Contains and DoesNotContain stay independent of them.
    ''' </summary>
    Private ReadOnly marca As String = Guid.NewGuid().ToString("N").Substring(0, 8)

    ''' <summary>
    ''' SaveChanges runs before the return, so the entity the caller gets already holds its
    ''' generated ID_CENTRO for use as a foreign key. The default name "Centro" is the text that the
    ''' Instalaciones and Contacto tests look for.
    ''' </summary>
    Private Function NuevoCentro(db As dbConnection, Optional baja As Date? = Nothing, Optional nombre As String = "Centro") As CENTRO
        Dim c = CENTRO.CreateCENTRO(0, nombre & " " & marca, "Sede", "Calle " & marca, "976000000", "sede@club.es")
        c.DT_FECBAJA = baja
        ' The latitude includes the object's hash code, so two centres made in one test usually
        ' differ. Contacto matches this exact latitude text, read back from the same entity.
        c.GO_LATITUD = "41." & c.GetHashCode()
        ' Contacto expects this longitude as literal text after the latitude, as ", -0.88".
        c.GO_LONGITUD = "-0.88"
        db.AddToCENTRO(c)
        db.SaveChanges()
        Return c
    End Function

    <Fact>
    Public Sub Inicio_muestra_el_titulo_y_el_menu_de_Messages()
        ' The empty route requests the site root.
        Dim html = web.Pagina("")
        Assert.Contains("<title>" & Sitio.Texto("label_app") & "</title>", html)
        ' Each label must be the whole text of an element, which is why ">" and "<" surround it. A
        ' label that appears only inside a longer text does not pass.
        For Each clave In {"label_menu_ofertas", "label_menu_competiciones", "label_menu_instalaciones", "label_menu_premios",
                           "label_menu_patrocinadores", "label_menu_contacto", "label_sesion_iniciar"}
            Assert.Contains(">" & Sitio.Texto(clave) & "<", html)
        Next
    End Sub

    <Fact>
    Public Sub Ofertas_muestra_las_vigentes_y_oculta_las_de_baja()
        Using db = Sitio.Bd()
            Dim centro = NuevoCentro(db).ID_CENTRO
            db.AddToOFERTA(OFERTA.CreateOFERTA(0, centro, "Vigente " & marca, "Descuento"))
            ' An offer that closes five days from now counts as current. Next to the one closed
            ' five days ago, this checks that the page compares the closing date with now, not
            ' merely whether it is set.
            db.AddToOFERTA(New OFERTA With {.ID_CENTRO = centro, .DS_TITULO = "Futura " & marca, .DS_OFERTA = "x", .DT_FECBAJA = Date.Now.AddDays(5)})
            db.AddToOFERTA(New OFERTA With {.ID_CENTRO = centro, .DS_TITULO = "Caducada " & marca, .DS_OFERTA = "x", .DT_FECBAJA = Date.Now.AddDays(-5)})
            db.SaveChanges()
        End Using
        Dim html = web.Pagina("Home/Ofertas")
        Assert.Contains("Vigente " & marca, html)
        Assert.Contains("Futura " & marca, html)
        Assert.DoesNotContain("Caducada " & marca, html)
    End Sub

    <Fact>
    Public Sub Competiciones_escribe_y_sirve_el_recorrido()
        Dim id As Integer
        Using db = Sitio.Bd()
            ' The route text is stored as is. The last assert reads it back through the
            ' /Kml/{id}.kml address that the page links to.
            Dim c As New COMPETICION With {.DS_TITULO = "Maratón " & marca, .DS_COMPETICION = "42 km", .DT_FECHA = Date.Today.AddDays(20), .OB_RECORRIDO = "<kml>" & marca & "</kml>"}
            db.AddToCOMPETICION(c)
            db.SaveChanges()
            id = c.ID_COMPETICION
        End Using
        Dim html = web.Pagina("Home/Competiciones")
        Assert.Contains("Maratón " & marca, html)
        Assert.Contains("/Kml/" & id & ".kml", html)
        Assert.Equal("<kml>" & marca & "</kml>", web.Cliente.GetStringAsync("Kml/" & id & ".kml").Result)
    End Sub

    <Fact>
    Public Sub Instalaciones_muestra_las_vigentes_con_su_centro_e_imagen()
        ' These exact bytes must come back unchanged from GetImageInst, labelled as image/jpeg.
        Dim imagen As Byte() = {&HFF, &HD8, &HFF, &HE0, 1, 2, 3, &HFF, &HD9}
        Dim id As Integer
        Using db = Sitio.Bd()
            Dim centro = NuevoCentro(db).ID_CENTRO
            Dim inst = INSTALACION.CreateINSTALACION(0, centro, "Pista " & marca, "Pista de atletismo")
            inst.OB_IMAGEN = imagen
            db.AddToINSTALACION(inst)
            ' The closed facility shares the open one's centre, so only its past closing date
            ' keeps it off the page.
            db.AddToINSTALACION(New INSTALACION With {.ID_CENTRO = centro, .DS_TITULO = "Cerrada " & marca, .DS_INSTALACION = "x", .DT_FECBAJA = Date.Now.AddDays(-1)})
            db.SaveChanges()
            id = inst.ID_INSTALACION
        End Using
        Dim html = web.Pagina("Home/Instalaciones")
        Assert.Contains("Pista " & marca, html)
        ' The centre's name must appear with its facility; it comes from NuevoCentro's default
        ' name.
        Assert.Contains("Centro " & marca, html)
        Assert.Contains("/Home/GetImageInst/" & id, html)
        Assert.DoesNotContain("Cerrada " & marca, html)
        Dim respuesta = web.Cliente.GetAsync("Home/GetImageInst/" & id).Result
        Assert.Equal("image/jpeg", respuesta.Content.Headers.ContentType.MediaType)
        Assert.Equal(imagen, respuesta.Content.ReadAsByteArrayAsync().Result)
    End Sub

    <Fact>
    Public Sub Premios_muestra_cada_premio_con_su_imagen()
        Dim id As Integer
        Using db = Sitio.Bd()
            Dim p = PREMIO.CreatePREMIO(0, "Trofeo " & marca, "Copa al ganador", Date.Today)
            p.OB_PREMIO = {1, 2, 3}
            db.AddToPREMIO(p)
            db.SaveChanges()
            id = p.ID_PREMIO
        End Using
        Dim html = web.Pagina("Home/Premios")
        Assert.Contains("Trofeo " & marca, html)
        ' The image is fetched by the id captured inside the Using block and must equal the three
        ' stored bytes.
        Assert.Equal(New Byte() {1, 2, 3}, web.Cliente.GetByteArrayAsync("Home/GetImagePremio/" & id).Result)
    End Sub

    <Fact>
    Public Sub Patrocinadores_muestra_los_vigentes_con_su_logotipo()
        Dim id As Integer
        Using db = Sitio.Bd()
            Dim p = PATROCINADOR.CreatePATROCINADOR(0, "Banco " & marca, "Patrocinador principal")
            p.OB_LOGOTIPO = {4, 5, 6}
            db.AddToPATROCINADOR(p)
            ' An initializer is used here instead of CreatePATROCINADOR so that the closing date
            ' is set before the entity is added.
            db.AddToPATROCINADOR(New PATROCINADOR With {.DS_TITULO = "Antiguo " & marca, .DS_PATROCINADOR = "x", .DT_FECBAJA = Date.Now.AddDays(-1)})
            db.SaveChanges()
            id = p.ID_PATROCINADOR
        End Using
        Dim html = web.Pagina("Home/Patrocinadores")
        Assert.Contains("Banco " & marca, html)
        Assert.DoesNotContain("Antiguo " & marca, html)
        Assert.Equal(New Byte() {4, 5, 6}, web.Cliente.GetByteArrayAsync("Home/GetImagePatro/" & id).Result)
    End Sub

    <Fact>
    Public Sub Contacto_muestra_los_centros_vigentes_y_oculta_los_de_baja()
        Dim centro As CENTRO
        Using db = Sitio.Bd()
            centro = NuevoCentro(db)
            ' The closed centre is named "Cerrado", so the text "Centro " & marca matches only the
            ' open one.
            NuevoCentro(db, Date.Now.AddDays(-1), "Cerrado")
        End Using
        Dim html = web.Pagina("Home/Contacto")
        Assert.Contains("Centro " & marca, html)
        Assert.Contains(Sitio.Texto("label_contacto_direccion") & ": Calle " & marca, html)
        ' The location line is the label, the stored latitude and the fixed longitude, joined by
        ' ", ".
        Assert.Contains(Sitio.Texto("label_ubicacion") & ": " & centro.GO_LATITUD & ", -0.88", html)
        Assert.DoesNotContain("Cerrado " & marca, html)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        web.Dispose()
    End Sub
End Class
