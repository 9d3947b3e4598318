Imports Maraton.UTIL

Public Class ValidacionTests

    <Fact>
    Public Sub Correo_acepta_una_direccion_y_rechaza_lo_que_no_lo_es()
        Assert.True(Validacion.Correo("ana.garcia@club-maraton.es"))
        Assert.False(Validacion.Correo("ana.garcia@club"))
        Assert.False(Validacion.Correo("ana garcia@club.es"))
    End Sub

    <Fact>
    Public Sub Edad_exige_al_menos_cinco_anos()
        Assert.True(Validacion.Edad(5))
        Assert.False(Validacion.Edad(4))
    End Sub

End Class
