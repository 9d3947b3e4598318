' The Admin's controllers as its pages call them (a new controller per click), against a fresh database made
' from database/schema.sql. Only paths that show no message box: those need WPF, which cannot run here.
Public Class AdminTests

    ''' <summary>
    ''' This login is the session user set in the shared constructor. The tests write it into
    ''' DS_USUALTA and DS_USUMOD and expect it back.
    ''' </summary>
    Private Const Sesion As String = "admin"

    ''' <summary>
    ''' This runs once, before the first test. All tests then share one database, which is why their
    ''' titles and logins differ from each other.
    ''' </summary>
    Shared Sub New()
        ' |DataDirectory| of the Admin's connection string: an empty App_Data beside the tests.
        Dim dir = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
        ' The folder and everything in it are removed, so no database from an earlier run remains
        ' when the schema is applied.
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        ' This is the value that |DataDirectory| in the connection string resolves to.
        AppDomain.CurrentDomain.SetData("DataDirectory", dir)
        ' Mono's EF loads System.Web with the first model, and System.Web puts ASP.NET's configuration system in
        ' place, which does not see this App.config: the Admin's "name=dbConnection" would no longer be found.
        ' The configuration system from before is put back.
        Dim campo = GetType(Configuration.ConfigurationManager).GetField("configSystem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        ' The configuration system is captured before the first dbConnection is built, because
        ' building it is what replaces the configuration system.
        Dim config = campo.GetValue(Nothing)
        Using db As New dbConnection()
            ' The whole schema script runs as one store command.
            db.ExecuteStoreCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")))
        End Using
        ' Restoring the configuration system lets every later New dbConnection() find
        ' "name=dbConnection" in App.config.
        campo.SetValue(Nothing, config)
        ' What Login leaves behind: the message dictionary and the session user (read by Utilidad.GetSession).
        Dim app As New Windows.Application()
        app.Resources.MergedDictionaries.Add(New Windows.ResourceDictionary())
        app.Properties("usuario") = New USUARIO With {.DS_LOGIN = Sesion}
    End Sub

    ''' <summary>
    ''' Guardar must return True. The generated key is read back from the same object after the
    ''' save.
    ''' </summary>
    Private Shared Function NuevoCentro(titulo As String, Optional baja As Date? = Nothing) As Integer
        Dim c As New CENTRO With {.DS_TITULO = titulo, .DS_CENTRO = "Sede", .DS_DIRECCION = "Calle 1", .DS_TELEFONO = "900000000",
                                   .DS_EMAIL = "sede@club.es", .DS_USUALTA = Sesion, .DT_FECBAJA = baja}
        Assert.True(New ControladorCentro().Guardar(c))
        Return c.ID_CENTRO
    End Function

    ''' <summary>
    ''' The user is not saved here. The password is Encriptar("clave"), so tests can log in with
    ''' "clave" and compare the stored value.
    ''' </summary>
    Private Shared Function Usuario(login As String) As USUARIO
        Return New USUARIO With {.DS_NOMBRE = login, .DS_APELLIDO1 = "Ruiz", .DS_APELLIDO2 = "Gil", .DS_LOGIN = login,
                                 .DS_PASSWORD = UTIL.Utilidad.Encriptar("clave"), .EN_EDAD = 30, .CH_SEXO = "M",
                                 .DS_EMAIL = login & "@club.es", .DS_USUALTA = Sesion}
    End Function

    ''' <summary>
    ''' A centre of 0 is passed the way the combo's prompt entry sends it. The returned id relies on
    ''' Guardar filling ID_USUARIO on this object.
    ''' </summary>
    Private Shared Function NuevoUsuario(login As String, centro As Integer, Optional baja As Date? = Nothing) As Integer
        Dim u = Usuario(login)
        u.DT_FECBAJA = baja
        Call New ControladorUsuario().Guardar(u, centro)
        Return u.ID_USUARIO
    End Function

    Private Shared Function NuevaCompeticion(titulo As String) As Integer
        Dim c As New COMPETICION With {.DS_TITULO = titulo, .DS_COMPETICION = "42 km", .DT_FECHA = Date.Today, .DS_USUALTA = Sesion}
        Call New ControladorCompeticion().Guardar(c)
        Return c.ID_COMPETICION
    End Function

    Private Shared Function NuevoPatrocinador(titulo As String) As Integer
        Dim p As New PATROCINADOR With {.DS_TITULO = titulo, .DS_PATROCINADOR = "Marca", .OB_LOGOTIPO = {1, 2}, .DS_USUALTA = Sesion}
        Call New ControladorPatrocinador().Guardar(p)
        Return p.ID_PATROCINADOR
    End Function

    Private Shared Function NuevoPremio(titulo As String) As Integer
        Dim p As New PREMIO With {.DS_TITULO = titulo, .DS_PREMIO = "Trofeo", .DT_FECHA = Date.Today, .DS_USUALTA = Sesion}
        Call New ControladorPremio().Guardar(p)
        Return p.ID_PREMIO
    End Function

    ' A comment as the web posts it: waiting for moderation.
    Private Shared Function NuevoComentario(idUsuario As Integer, texto As String) As Integer
        ' The comment is inserted through the model in its own context. SaveChanges fills
        ' ID_COMENTARIO before the context is disposed.
        Using db As New dbConnection()
            Dim c As New COMENTARIO With {.ID_USUARIO = idUsuario, .DS_COMENTARIO = texto, .BO_ACTIVO = "0", .DT_FECHA = Date.Now}
            db.AddToCOMENTARIO(c)
            db.SaveChanges()
            Return c.ID_COMENTARIO
        End Using
    End Function

    <Fact>
    Public Sub Centro_se_crea_se_modifica_y_se_da_de_baja()
        Dim id = NuevoCentro("Centro Norte")
        ' An offer already closed does not stop closing its centre.
        Call New ControladorOferta().Guardar(New OFERTA With {.DS_TITULO = "Cerrada", .DS_OFERTA = "x", .DT_FECBAJA = Date.Today.AddDays(-2)}, id)
        ' The update also changes the title, address, phone and email. DS_USUALTA from the
        ' creation must survive next to the new DS_USUMOD.
        Dim baja = Date.Today.AddDays(-1)
        ' A new object with the existing id is sent, as the modification page does. Guardar must
        ' still return True although the centre has an offer.
        Assert.True(New ControladorCentro().Guardar(New CENTRO With {.ID_CENTRO = id, .DS_TITULO = "Centro Sur", .DS_CENTRO = "Sede",
            .DS_DIRECCION = "Calle 2", .DS_TELEFONO = "600000000", .DS_EMAIL = "sur@club.es", .DS_USUMOD = Sesion, .DT_FECBAJA = baja}))
        ' A new controller is used for each load, as each page click creates one.
        Dim c = New ControladorCentro().LoadByPK(id)
        Assert.Equal({"Centro Sur", "Calle 2", Sesion, Sesion}, {c.DS_TITULO, c.DS_DIRECCION, c.DS_USUALTA, c.DS_USUMOD})
        Assert.Equal(baja, c.DT_FECBAJA.Value)
    End Sub

    <Fact>
    Public Sub Oferta_se_crea_y_se_modifica_de_centro()
        ' Two centres are created so that the update can move the offer from c1 to c2.
        Dim c1 = NuevoCentro("Centro O1"), c2 = NuevoCentro("Centro O2")
        Dim o As New OFERTA With {.DS_TITULO = "Bono", .DS_OFERTA = "Diez sesiones", .DS_USUALTA = Sesion}
        Call New ControladorOferta().Guardar(o, c1)
        ' The update object has no DS_USUALTA, yet the assert expects the value from the creation
        ' to be kept.
        Call New ControladorOferta().Guardar(New OFERTA With {.ID_OFERTA = o.ID_OFERTA, .DS_TITULO = "Bono mensual", .DS_OFERTA = "Un mes", .DS_USUMOD = Sesion}, c2)
        Dim r = New ControladorOferta().LoadByPK(o.ID_OFERTA)
        Assert.Equal({"Bono mensual", "Un mes", Sesion, Sesion}, {r.DS_TITULO, r.DS_OFERTA, r.DS_USUALTA, r.DS_USUMOD})
        ' The centre is read through the reference and must now be c2.
        Assert.Equal(c2, r.CENTROReference.Value.ID_CENTRO)
    End Sub

    <Fact>
    Public Sub Instalacion_se_crea_y_se_modifica_de_centro_e_imagen()
        Dim c1 = NuevoCentro("Centro I1"), c2 = NuevoCentro("Centro I2")
        Dim i As New INSTALACION With {.DS_TITULO = "Pista", .DS_INSTALACION = "400 m", .OB_IMAGEN = {1, 2, 3}, .DS_USUALTA = Sesion}
        Call New ControladorInstalacion().Guardar(i, c1)
        ' Both the image and the centre change in one save. The old image {1, 2, 3} must be fully
        ' replaced by {9}.
        Call New ControladorInstalacion().Guardar(New INSTALACION With {.ID_INSTALACION = i.ID_INSTALACION, .DS_TITULO = "Pista cubierta",
            .DS_INSTALACION = "200 m", .OB_IMAGEN = {9}, .DS_USUMOD = Sesion}, c2)
        Dim r = New ControladorInstalacion().LoadByPK(i.ID_INSTALACION)
        Assert.Equal({"Pista cubierta", "200 m", Sesion}, {r.DS_TITULO, r.DS_INSTALACION, r.DS_USUMOD})
        Assert.Equal(New Byte() {9}, r.OB_IMAGEN)
        Assert.Equal(c2, r.CENTROReference.Value.ID_CENTRO)
    End Sub

    ' As the Modificar pages send the image: Nothing when no new file was chosen, empty after Quitar.
    <Fact>
    Public Sub Modificar_sin_imagen_nueva_la_conserva_y_tras_Quitar_la_borra()
        ' A facility, a sponsor and a prize each get the image {1, 2}, so one edit can check all
        ' three kinds.
        Dim centro = NuevoCentro("Centro Imagen"), patro = NuevoPatrocinador("Con logo")
        Dim inst As New INSTALACION With {.DS_TITULO = "Gimnasio", .DS_INSTALACION = "x", .OB_IMAGEN = {1, 2}, .DS_USUALTA = Sesion}
        Call New ControladorInstalacion().Guardar(inst, centro)
        Dim premio As New PREMIO With {.DS_TITULO = "Con foto", .DS_PREMIO = "Trofeo", .DT_FECHA = Date.Today, .OB_PREMIO = {1, 2}, .DS_USUALTA = Sesion}
        Call New ControladorPremio().Guardar(premio)
        ' One edit sends the same image argument to all three controllers, so each case covers
        ' every kind.
        Dim modificar = Sub(imagen As Byte())
                            Call New ControladorInstalacion().Guardar(New INSTALACION With {.ID_INSTALACION = inst.ID_INSTALACION, .DS_TITULO = "Gimnasio",
                                .DS_INSTALACION = "x", .DS_USUMOD = Sesion, .OB_IMAGEN = imagen}, centro)
                            Call New ControladorPatrocinador().Guardar(New PATROCINADOR With {.ID_PATROCINADOR = patro, .DS_TITULO = "Con logo",
                                .DS_PATROCINADOR = "Marca", .DS_USUMOD = Sesion, .OB_LOGOTIPO = imagen})
                            Call New ControladorPremio().Guardar(New PREMIO With {.ID_PREMIO = premio.ID_PREMIO, .DS_TITULO = "Con foto",
                                .DS_PREMIO = "Trofeo", .DT_FECHA = Date.Today, .DS_USUMOD = Sesion, .OB_PREMIO = imagen})
                        End Sub
        ' The three stored images are read back, each through a new controller.
        Dim guardadas = Function() {New ControladorInstalacion().LoadByPK(inst.ID_INSTALACION).OB_IMAGEN,
                                    New ControladorPatrocinador().LoadByPK(patro).OB_LOGOTIPO, New ControladorPremio().LoadByPK(premio.ID_PREMIO).OB_PREMIO}
        ' Nothing means no new file was chosen, so each image must stay {1, 2}.
        modificar(Nothing)
        Assert.Equal({New Byte() {1, 2}, New Byte() {1, 2}, New Byte() {1, 2}}, guardadas())
        ' An empty array means the image was removed, so each must read back as Nothing.
        modificar(New Byte() {})
        Assert.Equal({Nothing, Nothing, Nothing}, guardadas())
    End Sub

    <Fact>
    Public Sub Competicion_se_crea_y_se_modifica_con_recorrido()
        Dim id = NuevaCompeticion("Media maratón")
        ' The route is added on modification, and the date moves a week ahead.
        Call New ControladorCompeticion().Guardar(New COMPETICION With {.ID_COMPETICION = id, .DS_TITULO = "Maratón", .DS_COMPETICION = "42 km",
            .DT_FECHA = Date.Today.AddDays(7), .OB_RECORRIDO = "<kml/>", .DS_USUMOD = Sesion})
        Dim c = New ControladorCompeticion().LoadByPK(id)
        Assert.Equal({"Maratón", "<kml/>", Sesion, Sesion}, {c.DS_TITULO, c.OB_RECORRIDO, c.DS_USUALTA, c.DS_USUMOD})
        ' DT_FECHA is a Date, so it is compared on its own, outside the string array.
        Assert.Equal(Date.Today.AddDays(7), c.DT_FECHA)
    End Sub

    <Fact>
    Public Sub Patrocinador_se_crea_y_se_modifica_con_baja()
        Dim id = NuevoPatrocinador("Bebidas")
        Call New ControladorPatrocinador().Guardar(New PATROCINADOR With {.ID_PATROCINADOR = id, .DS_TITULO = "Bebidas SA",
            .DS_PATROCINADOR = "Agua", .OB_LOGOTIPO = {7}, .DT_FECBAJA = Date.Today, .DS_USUMOD = Sesion})
        Dim p = New ControladorPatrocinador().LoadByPK(id)
        Assert.Equal({"Bebidas SA", "Agua", Sesion, Sesion}, {p.DS_TITULO, p.DS_PATROCINADOR, p.DS_USUALTA, p.DS_USUMOD})
        Assert.Equal(New Byte() {7}, p.OB_LOGOTIPO)
        ' A closing date of today must be stored and read back unchanged.
        Assert.Equal(Date.Today, p.DT_FECBAJA.Value)
    End Sub

    <Fact>
    Public Sub Premio_se_crea_y_se_modifica_con_imagen()
        Dim id = NuevoPremio("Copa")
        Call New ControladorPremio().Guardar(New PREMIO With {.ID_PREMIO = id, .DS_TITULO = "Copa de oro", .DS_PREMIO = "Primer puesto",
            .DT_FECHA = Date.Today.AddDays(1), .OB_PREMIO = {5, 6}, .DS_USUMOD = Sesion})
        Dim p = New ControladorPremio().LoadByPK(id)
        Assert.Equal({"Copa de oro", "Primer puesto", Sesion, Sesion}, {p.DS_TITULO, p.DS_PREMIO, p.DS_USUALTA, p.DS_USUMOD})
        Assert.Equal(New Byte() {5, 6}, p.OB_PREMIO)
        Assert.Equal(Date.Today.AddDays(1), p.DT_FECHA)
    End Sub

    <Fact>
    Public Sub Usuario_se_crea_y_se_modifica_sin_clave_ni_centro()
        Dim id = NuevoUsuario("lucia", NuevoCentro("Centro U"))
        ' ValidarLogin is expected to return False while "lucia" is in use.
        Assert.False(New ControladorUsuario().ValidarLogin("lucia"))
        ' As ModificarUsuarioUI sends it: empty password boxes and no centre chosen.
        Dim m = Usuario("lucia2")
        m.ID_USUARIO = id
        ' An empty password must keep the stored encrypted "clave".
        m.DS_PASSWORD = String.Empty
        m.DS_USUMOD = Sesion
        ' A centre of 0 must clear ID_CENTRO instead of keeping "Centro U".
        Call New ControladorUsuario().Guardar(m, 0)
        Dim u = New ControladorUsuario().LoadByPK(id)
        Assert.Equal({"lucia2", UTIL.Utilidad.Encriptar("clave"), Sesion}, {u.DS_LOGIN, u.DS_PASSWORD, u.DS_USUMOD})
        Assert.Null(u.ID_CENTRO)
        ' After the rename, the old login is free again.
        Assert.True(New ControladorUsuario().ValidarLogin("lucia"))
    End Sub

    ' As CrearUsuarioUI sends it with the centre combo on its prompt entry (0).
    <Fact>
    Public Sub Usuario_se_crea_sin_centro()
        ' The user is created with centre 0 and loaded straight back by the returned id.
        Dim u = New ControladorUsuario().LoadByPK(NuevoUsuario("nuevosincentro", 0))
        Assert.Equal("nuevosincentro", u.DS_LOGIN)
        Assert.Null(u.ID_CENTRO)
    End Sub

    <Fact>
    Public Sub Usuario_entra_con_clave_centro_y_sin_baja()
        Dim centro = NuevoCentro("Centro L")
        NuevoUsuario("activo", centro)
        ' A closing date tomorrow still allows login; one from yesterday does not.
        NuevoUsuario("futuro", centro, Date.Now.AddDays(1))
        NuevoUsuario("pasado", centro, Date.Now.AddDays(-1))
        ' This user must be refused even with the right password, because it has no centre.
        NuevoUsuario("sincentro", 0)
        ' Only "activo" and "futuro" with "clave" must get a user back. A wrong password, a past
        ' closing date and a missing centre each return Nothing.
        Dim ctrl As New ControladorUsuario
        Assert.NotNull(ctrl.ValidarUsuario("activo", "clave"))
        Assert.NotNull(ctrl.ValidarUsuario("futuro", "clave"))
        Assert.Null(ctrl.ValidarUsuario("activo", "otra"))
        Assert.Null(ctrl.ValidarUsuario("pasado", "clave"))
        Assert.Null(ctrl.ValidarUsuario("sincentro", "clave"))
    End Sub

    <Fact>
    Public Sub Patrocinador_se_vincula_y_desvincula_de_competicion()
        Dim comp = NuevaCompeticion("Carrera vinculada")
        Dim a = NuevoPatrocinador("Vinculo A"), b = NuevoPatrocinador("Vinculo B")
        ' The link row must record the session login as DS_USUALTA.
        Call New ControladorPatrocinadorCompeticion().Guardar(comp, a)
        Assert.Equal({a}, New ControladorPatrocinador().LoadByFilterCompAsoc("", comp).Select(Function(p) p.ID_PATROCINADOR))
        Using db As New dbConnection()
            Assert.Equal(Sesion, db.PATROCINADOR_COMPETICION.Single(Function(p) p.ID_COMPETICION = comp).DS_USUALTA)
        End Using
        ' Sponsors from other tests are also unlinked, so only membership is checked here, not
        ' equality.
        Dim libres = New ControladorPatrocinador().LoadByFilterCompNoAsoc("", comp).Select(Function(p) p.ID_PATROCINADOR)
        Assert.Contains(b, libres)
        Assert.DoesNotContain(a, libres)
        ' "Vinculo" narrows the list to this test's two sponsors, leaving only b.
        Assert.Equal({b}, New ControladorPatrocinador().LoadByFilterCompNoAsoc("Vinculo", comp).Select(Function(p) p.ID_PATROCINADOR))
        ' After unlinking, a must be back among the unlinked. The results are sorted by id so the
        ' order does not matter.
        Call New ControladorPatrocinadorCompeticion().Borrar(comp, a)
        Assert.Empty(New ControladorPatrocinador().LoadByFilterCompAsoc("", comp))
        Assert.Equal({a, b}, New ControladorPatrocinador().LoadByFilterCompNoAsoc("Vinculo", comp).Select(Function(p) p.ID_PATROCINADOR).OrderBy(Function(x) x))
    End Sub

    <Fact>
    Public Sub Comentario_se_retira_y_se_valida()
        Dim id = NuevoComentario(NuevoUsuario("autor", NuevoCentro("Centro C")), "Buen recorrido")
        ' True withdraws the comment: BO_ACTIVO becomes "0", a closing date is set and DS_USUMOD
        ' is written.
        Call New ControladorComentario().Guardar(id, True)
        Dim c = New ControladorComentario().LoadByPK(id)
        Assert.Equal({"0", Sesion}, {c.BO_ACTIVO, c.DS_USUMOD})
        Assert.NotNull(c.DT_FECBAJA)
        ' False validates the comment: BO_ACTIVO becomes "1" and the closing date is cleared.
        Call New ControladorComentario().Guardar(id, False)
        c = New ControladorComentario().LoadByPK(id)
        Assert.Equal("1", c.BO_ACTIVO)
        Assert.Null(c.DT_FECBAJA)
    End Sub

    ' Consultar pages with a title box: a part of the title, or empty for all.
    Private Shared Sub FiltraPorTitulo(titulos As Func(Of String, IEnumerable(Of String)))
        ' "Alfa" occurs in one title only, so equality is checked. The empty filter is checked as
        ' a superset because other tests leave rows too.
        Assert.Equal({"Filtro Alfa"}, titulos("Alfa"))
        Assert.Superset(New HashSet(Of String) From {"Filtro Alfa", "Filtro Beta"}, New HashSet(Of String)(titulos("")))
    End Sub

    <Fact>
    Public Sub Filtro_por_titulo()
        ' Each title is created as a centre, a competition, a sponsor and a prize, so one helper
        ' checks four filters.
        For Each t In {"Filtro Alfa", "Filtro Beta"}
            NuevoCentro(t) : NuevaCompeticion(t) : NuevoPatrocinador(t) : NuevoPremio(t)
        Next
        FiltraPorTitulo(Function(s) New ControladorCentro().LoadByFilter(s).Select(Function(x) x.DS_TITULO))
        FiltraPorTitulo(Function(s) New ControladorCompeticion().LoadByFilter(s).Select(Function(x) x.DS_TITULO))
        FiltraPorTitulo(Function(s) New ControladorPatrocinador().LoadByFilter(s).Select(Function(x) x.DS_TITULO))
        FiltraPorTitulo(Function(s) New ControladorPremio().LoadByFilter(s).Select(Function(x) x.DS_TITULO))
    End Sub

    ' Consultar pages with a centre (or user) combo and text boxes: 0 and empty turn a filter off.
    <Fact>
    Public Sub Filtro_por_centro_o_usuario_y_texto()
        Dim c1 = NuevoCentro("Centro F1"), c2 = NuevoCentro("Centro F2")
        Call New ControladorInstalacion().Guardar(New INSTALACION With {.DS_TITULO = "Frontón", .DS_INSTALACION = "x"}, c1)
        Call New ControladorInstalacion().Guardar(New INSTALACION With {.DS_TITULO = "Piscina", .DS_INSTALACION = "x"}, c2)
        Call New ControladorOferta().Guardar(New OFERTA With {.DS_TITULO = "Yoga", .DS_OFERTA = "x"}, c1)
        Call New ControladorOferta().Guardar(New OFERTA With {.DS_TITULO = "Pilates", .DS_OFERTA = "x"}, c2)
        Dim u1 = NuevoUsuario("filtrouno", c1), u2 = NuevoUsuario("filtrodos", c2)
        NuevoComentario(u1, "Cuesta dura") : NuevoComentario(u2, "Llano")

        ' Only the centre filter is set, so the facility in c2 must be left out.
        Assert.Equal({"Frontón"}, New ControladorInstalacion().LoadByFilter("", c1).Select(Function(x) x.DS_TITULO))
        ' Only the text filter is set: "Pisc" with centre 0.
        Assert.Equal({"Piscina"}, New ControladorInstalacion().LoadByFilter("Pisc", 0).Select(Function(x) x.DS_TITULO))
        Assert.Equal({"Yoga"}, New ControladorOferta().LoadByFilter("", c1).Select(Function(x) x.DS_TITULO))
        Assert.Equal({"Pilates"}, New ControladorOferta().LoadByFilter("Pila", 0).Select(Function(x) x.DS_TITULO))
        ' Both filters must hold together: "Pila" matches an offer in c2, but the centre asked for
        ' is c1, so nothing is returned.
        Assert.Empty(New ControladorOferta().LoadByFilter("Pila", c1))
        ' The user filter takes a centre and then three texts; here only the centre is set.
        Assert.Equal({"filtrouno"}, New ControladorUsuario().LoadByFilter(c1, "", "", "").Select(Function(x) x.DS_LOGIN))
        ' "Ruiz" is the first surname every test user gets, so "filtrod" alone leaves only
        ' "filtrodos".
        Assert.Equal({"filtrodos"}, New ControladorUsuario().LoadByFilter(0, "filtrod", "Ruiz", "").Select(Function(x) x.DS_LOGIN))
        ' Comments are filtered by author: u2 wrote only "Llano".
        Assert.Equal({"Llano"}, New ControladorComentario().LoadByFilter("", u2).Select(Function(x) x.DS_COMENTARIO))
        Assert.Equal({"Cuesta dura"}, New ControladorComentario().LoadByFilter("Cuesta", 0).Select(Function(x) x.DS_COMENTARIO))
    End Sub

    ' The active centres offered by the Crear/Modificar combos (CargarCBCentros(..., True)).
    <Fact>
    Public Sub Centros_activos_sin_baja_o_con_baja_futura()
        Dim abierto = NuevoCentro("Abierto"), futuro = NuevoCentro("Cierra mañana", Date.Now.AddDays(1)),
            cerrado = NuevoCentro("Cerrado", Date.Now.AddDays(-1))
        ' LoadActivos is what the Crear and Modificar combos offer.
        Dim activos = New ControladorCentro().LoadActivos().Select(Function(c) c.ID_CENTRO)
        Assert.Contains(abierto, activos)
        ' A centre that closes tomorrow still counts as active.
        Assert.Contains(futuro, activos)
        Assert.DoesNotContain(cerrado, activos)
    End Sub

    ' The log that the error box sends the user to: maraton.log beside the program (log4net.config).
    <Fact>
    Public Sub El_log_se_escribe_junto_al_programa()
        Dim fichero = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "maraton.log")
        ' The length before writing is recorded so that only text written by this test is read. It
        ' is 0 if the file does not exist yet.
        Dim antes = If(IO.File.Exists(fichero), New IO.FileInfo(fichero).Length, 0)
        UTIL.Log.LogInfo("msg_guardado_ok")
        ' FileShare.ReadWrite lets the test read the file while the logger may still hold it open
        ' for writing.
        Using f As New IO.FileStream(fichero, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), r As New IO.StreamReader(f)
            f.Seek(antes, IO.SeekOrigin.Begin)
            ' The expected line has the level, two spaces and the logger's full name.
            Assert.Contains("INFO  Maraton.Admin.UTIL.Log", r.ReadToEnd())
        End Using
    End Sub

End Class
