Imports System.Web
Imports System.Web.Mvc
Imports Maraton.UTIL
Imports Maraton.Resources
Imports System.IO
Imports System.Text

Namespace Maraton.Controller
    ''' <summary>
    ''' Serves a signed-in user's own area: personal statistics, the list of competitions with a
    ''' flag for those the user is registered in, registration before a competition's date, report
    ''' parameters for the user's bib number, the list of active comments with their routes written
    ''' out as .kml files, new comments with an optional KML upload, and viewing and editing the
    ''' user's profile. Each action treats a non-empty Session as a login and reads the USUARIO
    ''' object from it, either by key or as item 0. Result messages set before a redirect travel in
    ''' TempData and are read back by the target action. Any exception is logged and the action
    ''' returns Nothing.
    ''' </summary>
    <HandleError()> _
    Public Class RinconController
        Inherits System.Web.Mvc.Controller

        ' GET: /Rincon/Estadisticas
        Function Estadisticas(ByVal model As VW_ESTADISTICAS) As ActionResult
            Try
                ' Any stored session value passes this check, but the cast below needs the USUARIO
                ' entry to be present.
                If Session.Count > 0 Then
                    Dim idUsu As Double
                    Dim bdProm As New dbConnection
                    idUsu = CType(Session("USUARIO"), USUARIO).ID_USUARIO
                    ' The incoming model parameter is replaced. FirstOrDefault gives Nothing when
                    ' the statistics view has no row for this user, and the view then receives a
                    ' null model.
                    model = (From p In bdProm.VW_ESTADISTICAS _
                       Where p.ID_USUARIO = idUsu _
                       Select p).FirstOrDefault
                    Return View(model)
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            ' Reached only after a caught exception.
            Return Nothing
        End Function

        ' GET: /Rincon/Inscripciones
        Public Function Inscripciones() As ActionResult
            Try
                If Session.Count > 0 Then
                    ' Inscripcion puts its outcome message in TempData before redirecting here,
                    ' and it is copied to ViewData so this view can show it.
                    If IsNothing(TempData("Resultado")) = False Then
                        ViewData("Resultado") = TempData("Resultado")
                    End If
                    Dim idUsu As Double
                    Dim bdPerf As New dbConnection
                    Dim listCompet = (From p In bdPerf.COMPETICION _
                       Select p).OrderBy(Function(p) p.DS_TITULO).ToList
                    idUsu = CType(Session("USUARIO"), USUARIO).ID_USUARIO
                    ' Runs one registration query per competition. A competition with no
                    ' registration for this user gets DS_COMPETICION set to "0" as a marker for
                    ' the view. SaveChanges is not called here, so the change is never saved.
                    For i = 0 To listCompet.Count - 1
                        Dim idCompet = listCompet(i).ID_COMPETICION
                        Dim inscrip = (From p In bdPerf.INSCRIPCION _
                           Where p.ID_USUARIO = idUsu _
                           And p.ID_COMPETICION = idCompet _
                           Select p).FirstOrDefault
                        If IsNothing(inscrip) Then
                            listCompet(i).DS_COMPETICION = "0"
                        End If
                    Next
                    Return View(listCompet)
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' GET: /Rincon/Inscripcion/5
        Public Function Inscripcion(ByVal id As Integer) As ActionResult
            Try
                If Session.Count > 0 Then
                    Dim bdPerf As New dbConnection
                    Dim competencia = (From p In bdPerf.COMPETICION _
                       Where p.ID_COMPETICION = id _
                       Select p).FirstOrDefault
                    ' If no competition matches id, competencia is Nothing and this access throws,
                    ' ending in the catch. Registration is accepted only while the date is
                    ' strictly later than now; a past date or the current moment gives
                    ' msg_fuera_plazo.
                    If competencia.DT_FECHA > Now Then
                        Dim inscrip As New INSCRIPCION
                        With inscrip
                            ' Uses the first session entry rather than the USUARIO key, so that
                            ' entry must hold the user. No check for an existing registration is
                            ' made here.
                            .ID_USUARIO = CType(Session.Item(0), USUARIO).ID_USUARIO
                            .ID_COMPETICION = id
                            .DS_USUALTA = CType(Session.Item(0), USUARIO).DS_LOGIN
                        End With
                        bdPerf.AddToINSCRIPCION(inscrip)
                        bdPerf.SaveChanges()
                        TempData("Resultado") = Resources.Messages.msg_registro_ok
                    Else
                        TempData("Resultado") = Resources.Messages.msg_fuera_plazo
                    End If
                    ' Redirects so the TempData message reaches the list view.
                    Return RedirectToAction("Inscripciones")
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' GET: /Rincon/ViewPdf/5
        Public Function ViewPdf(ByVal id As Integer) As ActionResult
            Try
                If Session.Count > 0 Then
                    Dim bd As New dbConnection
                    Dim listPatr As List(Of String) = (From p In bd.VW_PATROCINADORES_COMP _
                       Where p.ID_COMPETICION = id _
                       Select p.DS_TITULO).ToList
                    Dim strBuilder As New StringBuilder(String.Empty)
                    ' Builds the sponsor titles as one comma-separated string. For example, A and
                    ' B give "A, B, ", and the trailing ", " is removed to leave "A, B". The count
                    ' check keeps Remove from getting a negative start on an empty builder.
                    If listPatr.Count > 0 Then
                        For i = 0 To listPatr.Count - 1
                            strBuilder.Append(listPatr(i))
                            strBuilder.Append(", ")
                        Next
                        strBuilder.Remove(strBuilder.Length - 2, 2)
                    End If
                    Dim idUsu As Double
                    idUsu = CType(Session(0), USUARIO).ID_USUARIO
                    ' Is Nothing when the user is not registered for this competition, and the
                    ' insc accesses below then throw into the catch.
                    Dim insc = (From p In bd.INSCRIPCION _
                       Where p.ID_COMPETICION = id _
                       And p.ID_USUARIO = idUsu _
                       Select p).FirstOrDefault
                    ' The dictionary keys come from the report object's own parameter field names,
                    ' so they match whatever the report defines.
                    With New Dorsal
                        Dim param As New System.Collections.Generic.Dictionary(Of String, Object)
                        param.Add(.Parameter_Numero.ParameterFieldName, insc.EN_DORSAL)
                        param.Add(.Parameter_Colabora.ParameterFieldName, Resources.Messages.label_pdf_colabora)
                        param.Add(.Parameter_Competicion.ParameterFieldName, insc.COMPETICIONReference.Value.DS_TITULO)
                        param.Add(.Parameter_Fecha.ParameterFieldName, insc.COMPETICIONReference.Value.DT_FECHA)
                        param.Add(.Parameter_Patrocinador.ParameterFieldName, strBuilder.ToString)
                        ' The action writes no content itself. It passes the parameters to
                        ' Report.CargarInforme and then returns an EmptyResult.
                        Report.CargarInforme(param)
                    End With
                    Return New EmptyResult
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' GET: /Rincon/Comentarios
        Public Function Comentarios() As ActionResult
            Try
                If Session.Count > 0 Then
                    Dim bd As New dbConnection
                    Dim listCom As New List(Of COMENTARIO)
                    ' A comment is active when BO_ACTIVO is "1" and it has no end date or an end
                    ' date still in the future. The list is ordered newest first by DT_FECHA.
                    listCom = (From p In bd.COMENTARIO _
                        Where p.BO_ACTIVO = "1" _
                        And (p.DT_FECBAJA Is Nothing Or p.DT_FECBAJA > Now) _
                        Select p).OrderByDescending(Function(p) p.DT_FECHA).ToList
                    Dim fic As String
                    For i = 0 To listCom.Count - 1
                        ' On every request, each comment's OB_RECORRIDO is written to
                        ' ~/Kml/<ID_COMENTARIO>.kml, overwriting any earlier file with that name.
                        fic = IO.Path.Combine(Server.MapPath("~/Kml/"), listCom(i).ID_COMENTARIO & ".kml")
                        Dim sw As New StreamWriter(fic)
                        sw.Write(listCom(i).OB_RECORRIDO)
                        sw.Close()
                    Next
                    Return View(listCom)
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' GET: /Rincon/NuevoComentario
        Public Function NuevoComentario() As ActionResult
            Try
                If Session.Count > 0 Then
                    Return View()
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' POST: /Rincon/NuevoComentario
        <HttpPost()> _
        Function NuevoComentario(ByVal file As HttpPostedFileBase, ByVal model As COMENTARIO) As ActionResult
            Try
                If Session.Count > 0 Then
                    If ModelState.IsValid Then
                        ' Accepts either no file or a file whose name ends in ".kml", in any
                        ' letter case. Any other file sets a message and redisplays the form.
                        If Not (file Is Nothing OrElse file.FileName.ToLower.EndsWith(".kml")) Then
                            ViewData("Resultado") = Resources.Messages.msg_recorrido_adjunto
                        Else
                            Dim bdComent As New dbConnection
                            With model
                                ' New comments are saved inactive, so Comentarios does not list
                                ' them until BO_ACTIVO becomes "1".
                                .BO_ACTIVO = "0"
                                .DS_USUALTA = CType(Session("USUARIO"), USUARIO).DS_LOGIN
                                If file IsNot Nothing Then
                                    ' The limit is 4194304 bytes (4 × 1024 × 1024). A larger
                                    ' upload returns the form with an error and without the posted
                                    ' model.
                                    If file.InputStream.Length > 4194304 Then
                                        ModelState.AddModelError("", Resources.Messages.msg_imagen_tamanyo)
                                        Return View()
                                    Else
                                        Dim binReader As New BinaryReader(file.InputStream)
                                        Dim allBytes() = binReader.ReadBytes(file.InputStream.Length)
                                        ' The upload is decoded as UTF-8. A leading XML
                                        ' declaration is cut up to its first ">", so "<?xml
                                        ' version=\"1.0\"?><kml>…" is stored as "<kml>…".
                                        Dim strKml As String = System.Text.Encoding.UTF8.GetString(allBytes)
                                        If strKml.StartsWith("<?xml") Then
                                            strKml = strKml.Remove(0, strKml.IndexOf(">") + 1)
                                        End If
                                        .OB_RECORRIDO = strKml
                                    End If
                                End If
                                .ID_USUARIO = CType(Session("USUARIO"), USUARIO).ID_USUARIO
                            End With
                            bdComent.AddToCOMENTARIO(model)
                            bdComent.SaveChanges()
                            TempData("Resultado") = Resources.Messages.msg_registro_ok
                            Return RedirectToAction("Comentarios")
                        End If
                    End If
                    ' Reached when model validation fails or the file type is rejected.
                    Return View()
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' GET: /Rincon/Datos
        Public Function Datos() As ActionResult
            Try
                If Session.Count > 0 Then
                    Dim idUsu As Double
                    Dim bdPerf As New dbConnection
                    idUsu = CType(Session("USUARIO"), USUARIO).ID_USUARIO
                    Dim usu = (From p In bdPerf.USUARIO _
                       Where p.ID_USUARIO = idUsu _
                       Select p).FirstOrDefault
                    Return View(usu)
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            Return Nothing
        End Function

        ' POST: /Rincon/Datos
        <HttpPost()> _
        Function Datos(ByVal coll As FormCollection, ByVal model As USUARIO) As ActionResult
            Try
                If Session.Count > 0 Then
                    If ModelState.IsValid Then
                        ' The seventh posted form value, taken by index, must equal DS_PASSWORD
                        ' exactly. The order of fields in the form decides which input that is.
                        If coll(6).Equals(model.DS_PASSWORD) Then
                            ' The e-mail check runs first, then the age check. Only the first
                            ' failing check adds its error.
                            If Validacion.Correo(model.DS_EMAIL) Then
                                If Validacion.Edad(model.EN_EDAD) Then
                                    Dim idUsu As Double
                                    Dim usu As USUARIO
                                    Dim bdPerf As New dbConnection
                                    idUsu = CType(Session("USUARIO"), USUARIO).ID_USUARIO
                                    ' The user is reloaded from the database by session ID, so
                                    ' only the fields assigned below change.
                                    usu = (From p In bdPerf.USUARIO _
                                       Where p.ID_USUARIO = idUsu _
                                       Select p).FirstOrDefault
                                    With usu
                                        .DS_NOMBRE = model.DS_NOMBRE
                                        .DS_APELLIDO1 = model.DS_APELLIDO1
                                        .DS_APELLIDO2 = model.DS_APELLIDO2
                                        ' The password is stored after passing through
                                        ' Utilidad.Encriptar, not as posted.
                                        .DS_PASSWORD = Utilidad.Encriptar(model.DS_PASSWORD)
                                        .DS_EMAIL = model.DS_EMAIL
                                        .EN_EDAD = model.EN_EDAD
                                        ' DS_USUMOD is set from the login posted in the form. This
                                        ' happens before model.DS_LOGIN is overwritten with the
                                        ' stored login on the next lines.
                                        .DS_USUMOD = model.DS_LOGIN
                                        model.CH_SEXO = .CH_SEXO 'Se modifica para que no salte error en la valid
                                        model.DS_LOGIN = .DS_LOGIN
                                    End With
                                    bdPerf.SaveChanges()
                                    ViewData("Resultado") = Messages.msg_registro_ok
                                Else
                                    ModelState.AddModelError("", Messages.msg_formato_edad)
                                End If
                            Else
                                ModelState.AddModelError("", Messages.msg_formato_correo)
                            End If
                        Else
                            ModelState.AddModelError("", Messages.msg_validacion_pass)
                        End If
                    End If
                    ' The same view is returned for success and for validation errors. On success
                    ' it carries msg_registro_ok in ViewData.
                    Return View(model)
                Else
                    Return View("NoAutorizado")
                End If
            Catch ex As Exception
                Log.LogError(ex)
            End Try
            ' Reached only after a caught exception.
            Return Nothing
        End Function
    End Class
End Namespace
