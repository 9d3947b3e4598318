Imports System.Web.Mvc
Imports System.Web.Security
Imports Maraton.UTIL.Validacion
Imports Maraton.UTIL


Namespace Maraton.Controller
    <HandleError()>
    Public Class AccesoController
        Inherits System.Web.Mvc.Controller

        Function LogOn() As ActionResult
            Return View()
        End Function

        ''' <summary>
        ''' Checks the posted login against stored accounts; a match needs the same login, the same
        ''' encrypted password, and either no DT_FECBAJA date or one still in the future.
        ''' </summary>
        <HttpPost()>
        Function LogOn(model As USUARIO) As ActionResult
            Try
                If ModelState.IsValid Then
                    ' Registro stores passwords encrypted, so the typed password is encrypted the
                    ' same way and compared in that form, never as plain text.
                    Dim password = Utilidad.Encriptar(model.DS_PASSWORD)

                    Dim db = New dbConnection
                    Dim user = (From p As USUARIO In db.USUARIO
                               Where p.DS_LOGIN = model.DS_LOGIN And p.DS_PASSWORD = password And (p.DT_FECBAJA Is Nothing Or p.DT_FECBAJA > Date.Now())).FirstOrDefault()
                    If user IsNot Nothing Then
                        ' False makes the authentication cookie non-persistent, so it ends when
                        ' the browser session ends.
                        FormsAuthentication.SetAuthCookie(model.DS_LOGIN, False)
                        ' The whole user entity is kept in session under "USUARIO" for other pages
                        ' to read, and LogOff clears it.
                        Session.Add("USUARIO", user)
                        UTIL.Log.LogInfo("EL USUARIO " & model.DS_LOGIN & " HA INICIADO SESIÓN")
                        Return RedirectToAction("Index", "Home")
                    End If

                    ' Reached when no active account matched: unknown login, wrong password or a
                    ' past DT_FECBAJA. One generic error message covers all three cases.
                    UTIL.Log.LogInfo("EL USUARIO " & model.DS_LOGIN & " HA INTENTADO INICIAR SESIÓN")
                    ModelState.AddModelError("", Global.Maraton.Resources.Messages.msg_rincon_login_error)
                End If

                Return View(model)
            Catch ex As Exception
                ' Any exception is logged and the action falls through to return Nothing instead
                ' of a view.
                UTIL.Log.LogError(ex)
            End Try

            Return Nothing
        End Function

        Function LogOff() As ActionResult
            Try
                FormsAuthentication.SignOut()

                ' Clearing the session removes the "USUARIO" entry stored at LogOn, alongside the
                ' cookie sign-out above.
                Session.Clear()
                Return RedirectToAction("Index", "Home")
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try

            Return Nothing
        End Function

        Function Registro() As ActionResult
            Return View()
        End Function

        <HttpPost()>
        Function Registro(coll As FormCollection, model As USUARIO) As ActionResult
            ' The checks run in a fixed order (model state, password confirmation, mail format,
            ' age, free login), and only the first failure is reported. The confirmation is read
            ' by position, as the seventh form field (index 6), so the order of inputs in the form
            ' must not change.
            Try
                'Si el modelo pasa la validación
                If ModelState.IsValid Then
                    'Validar pass
                    If (coll.Item(6).Equals(model.DS_PASSWORD)) Then
                        'Validar mail
                        If UTIL.Validacion.Correo(model.DS_EMAIL) Then
                            'Validacion EDAD
                            If (UTIL.Validacion.Edad(model.EN_EDAD)) Then

                                'Validación: Login ya existe
                                If (ValidarLogin(model.DS_LOGIN)) Then
                                    'Insertamos usuario
                                    Dim db = New dbConnection()
                                    model.DS_USUALTA = model.DS_LOGIN
                                    ' The password is encrypted only after it has been compared in
                                    ' plain text with the confirmation field. This keeps the
                                    ' stored value in the same form that LogOn compares against.
                                    model.DS_PASSWORD = Utilidad.Encriptar(model.DS_PASSWORD)
                                    db.AddToUSUARIO(model)
                                    db.SaveChanges()

                                    ' TempData survives the redirect, so the LogOn view can show
                                    ' the success message once.
                                    TempData("Resultado") = Global.Maraton.Resources.Messages.msg_registro_ok
                                    Return RedirectToAction("LogOn")
                                Else
                                    'El login ya existe
                                    ModelState.AddModelError("", Global.Maraton.Resources.Messages.msg_error_login)
                                    ' On every error path Resultado is set empty in ViewData,
                                    ' while the message itself goes into ModelState.
                                    ViewData("Resultado") = String.Empty
                                End If

                            Else
                                ModelState.AddModelError("", Global.Maraton.Resources.Messages.msg_formato_edad)
                                ViewData("Resultado") = String.Empty
                            End If

                        Else
                            ModelState.AddModelError("", Global.Maraton.Resources.Messages.msg_formato_correo)
                            ViewData("Resultado") = String.Empty
                        End If

                    Else
                        ModelState.AddModelError("", Global.Maraton.Resources.Messages.msg_validacion_pass)
                        ViewData("Resultado") = String.Empty
                    End If
                End If

                Return View(model)
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try

            Return Nothing
        End Function

        ''' <summary>
        ''' Returns True only when no row has this login. Deregistered accounts are not filtered
        ''' out, so their logins stay taken. On a database error it returns False, so Registro
        ''' reports the login as already existing.
        ''' </summary>
        Private Function ValidarLogin(ByVal strLogin As String) As Boolean
            Try
                Dim db = New dbConnection()
                Dim user = (From p As USUARIO In db.USUARIO
                            Where p.DS_LOGIN = strLogin).FirstOrDefault()

                If (user Is Nothing) Then
                    Return True
                End If

                Return False
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try

            Return False
        End Function

        Function Recordar() As ActionResult
            Return View()
        End Function

        ''' <summary>
        ''' Looks up an active account by login alone, using the same DT_FECBAJA rule as LogOn.
        ''' </summary>
        <HttpPost()>
        Function Recordar(model As USUARIO) As ActionResult
            Try
                Dim db = New dbConnection()
                Dim user = (From p As USUARIO In db.USUARIO
                            Where p.DS_LOGIN = model.DS_LOGIN And (p.DT_FECBAJA Is Nothing Or p.DT_FECBAJA > Date.Now())).FirstOrDefault()

                If (user Is Nothing) Then
                    ' "%1" in the resource text is replaced by the posted login before logging.
                    UTIL.Log.LogWarn(Global.Maraton.Resources.Messages.log_usuario_intento_reseteo.Replace("%1", model.DS_LOGIN))
                    ViewData("Resultado") = Global.Maraton.Resources.Messages.msg_login_no_existe
                Else
                    ' The mail is sent based on the login alone. The outcome message goes to
                    ' ViewData for the view.
                    UTIL.Utilidad.EnviarCorreo(model.DS_LOGIN)
                    UTIL.Log.LogInfo(Global.Maraton.Resources.Messages.log_usuario_reseteo.Replace("%1", model.DS_LOGIN))
                    ViewData("Resultado") = Global.Maraton.Resources.Messages.label_pass_mail_envio
                End If

                ' View() is returned without the model, so the posted login is not passed back
                ' into the form.
                Return View()
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try

            Return Nothing
        End Function

    End Class
End Namespace
