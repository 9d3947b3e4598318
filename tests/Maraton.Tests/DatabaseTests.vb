' The web's own model (dbConnection and entity classes) against a fresh database made from database/schema.sql.
Public Class DatabaseTests

    ' Read before the first model load: with System.Web loaded, EF4 starts ASP.NET's configuration system,
    ' which no longer sees this test assembly's App.config.
    Friend Shared ReadOnly Cs As String = Configuration.ConfigurationManager.ConnectionStrings("dbConnection").ConnectionString

    Shared Sub New()
        ' |DataDirectory| of the connection string (App.config): an empty App_Data beside the tests.
        Dim dir = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
        AppDomain.CurrentDomain.SetData("DataDirectory", dir)
        Using db As New dbConnection(Cs)
            db.ExecuteStoreCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")))
        End Using
    End Sub

    Private Shared Function NewCentro(db As dbConnection) As CENTRO
        Dim c = CENTRO.CreateCENTRO(0, "Centro", "Sede", "Calle 1", "900000000", "sede@club.es")
        db.AddToCENTRO(c)
        db.SaveChanges()
        Return c
    End Function

    Private Shared Function NewUsuario(db As dbConnection, login As String) As USUARIO
        Dim u As New USUARIO With {.DS_NOMBRE = "Ana", .DS_APELLIDO1 = "Ruiz", .DS_APELLIDO2 = "Gil", .DS_LOGIN = login,
                                    .DS_PASSWORD = "x", .EN_EDAD = 30, .CH_SEXO = "M", .DS_EMAIL = login & "@club.es"}
        db.AddToUSUARIO(u)
        db.SaveChanges()
        Return u
    End Function

    Private Shared Function NewCompeticion(db As dbConnection) As COMPETICION
        Dim c As New COMPETICION With {.DS_TITULO = "Maratón", .DS_COMPETICION = "42 km", .DT_FECHA = Date.Today.AddDays(30)}
        db.AddToCOMPETICION(c)
        db.SaveChanges()
        Return c
    End Function

    <Fact>
    Public Sub Insert_gets_identity_key_and_reads_back()
        Dim id As Integer
        Using db As New dbConnection(Cs)
            id = NewCentro(db).ID_CENTRO
        End Using
        Assert.True(id > 0)
        Using db As New dbConnection(Cs)
            Assert.Equal("Sede", db.CENTRO.Single(Function(c) c.ID_CENTRO = id).DS_CENTRO)
        End Using
    End Sub

    <Fact>
    Public Sub Instalacion_loads_its_centro()
        Dim id As Integer
        Using db As New dbConnection(Cs)
            Dim inst = INSTALACION.CreateINSTALACION(0, NewCentro(db).ID_CENTRO, "Pista", "Pista de atletismo")
            db.AddToINSTALACION(inst)
            db.SaveChanges()
            id = inst.ID_INSTALACION
        End Using
        Using db As New dbConnection(Cs)
            Assert.Equal("Centro", db.INSTALACION.Single(Function(i) i.ID_INSTALACION = id).CENTRO.DS_TITULO)
        End Using
    End Sub

    <Fact>
    Public Sub Active_filter_keeps_open_and_future_end_dates()
        Using db As New dbConnection(Cs)
            Dim centro = NewCentro(db).ID_CENTRO
            For Each fin In New Date?() {Nothing, Date.Now.AddDays(1), Date.Now.AddDays(-1)}
                db.AddToOFERTA(New OFERTA With {.ID_CENTRO = centro, .DS_TITULO = "Oferta", .DS_OFERTA = "x", .DT_FECBAJA = fin})
            Next
            db.SaveChanges()
            Dim activas = (From p In db.OFERTA Where (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now) And p.ID_CENTRO = centro Select p).ToList()
            Assert.Equal(2, activas.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Estadisticas_view_counts_positioned_races()
        Using db As New dbConnection(Cs)
            Dim u = NewUsuario(db, "est")
            For Each pos In New Integer?() {3, 4, Nothing}
                db.AddToINSCRIPCION(New INSCRIPCION With {.ID_USUARIO = u.ID_USUARIO, .ID_COMPETICION = NewCompeticion(db).ID_COMPETICION, .EN_POSICION = pos})
            Next
            db.SaveChanges()
            Dim e = db.VW_ESTADISTICAS.Where(Function(v) v.ID_USUARIO = u.ID_USUARIO).FirstOrDefault()
            Assert.Equal({2, 3, 4}, {e.CARRERAS, e.MEJOR_PUESTO, e.PEOR_PUESTO})
            Assert.Equal(3.5D, e.MEDIO_PUESTO)
        End Using
    End Sub

    <Fact>
    Public Sub Dorsal_is_the_next_number_in_its_competition()
        Using db As New dbConnection(Cs)
            Dim comp = NewCompeticion(db).ID_COMPETICION
            Dim a As New INSCRIPCION With {.ID_USUARIO = NewUsuario(db, "d1").ID_USUARIO, .ID_COMPETICION = comp}
            Dim b As New INSCRIPCION With {.ID_USUARIO = NewUsuario(db, "d2").ID_USUARIO, .ID_COMPETICION = comp}
            db.AddToINSCRIPCION(a) : db.SaveChanges()
            db.AddToINSCRIPCION(b) : db.SaveChanges()
            Assert.Equal({1, 2}, {a.EN_DORSAL, b.EN_DORSAL})
        End Using
    End Sub

End Class
