' A WPF page for creating or editing a user. Read-only properties pull each field from its
' control: an empty field marks its label and control and throws RequiredFieldException, and a
' filled one unmarks them. The save handler reads these properties in turn inside one Try, so the
' first bad field stops the save and its exception becomes an error message. _iD_USUARIO is zero
' after load and takes the saved user's ID after each save, so later saves from the same page go
' down the edit branch.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL

Namespace UI.Usuarios
Partial Public Class CrearUsuarioUI

#Region "Private"

    ''' <summary>
    ''' Zero means nothing has been saved from this page yet; it is reset on load and overwritten
    ''' after every successful Guardar.
    ''' </summary>
    Dim _iD_USUARIO As Integer

    ReadOnly Property Nombre As String
        Get
            If (String.IsNullOrWhiteSpace(txtNombre.Text)) Then
                UTIL.Validacion.MarcarCampos(lblNombre, txtNombre)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblNombre, txtNombre)

            Return txtNombre.Text
        End Get
    End Property

    ReadOnly Property Apellido1 As String
        Get
            If (String.IsNullOrWhiteSpace(txtApellido1.Text)) Then
                UTIL.Validacion.MarcarCampos(lblApellido1, txtApellido1)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblApellido1, txtApellido1)

            Return txtApellido1.Text
        End Get
    End Property

    ReadOnly Property Apellido2 As String
        Get
            If (String.IsNullOrWhiteSpace(txtApellido2.Text)) Then
                UTIL.Validacion.MarcarCampos(lblApellido2, txtApellido2)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblApellido2, txtApellido2)

            Return txtApellido2.Text
        End Get
    End Property

    ReadOnly Property Login As String
        Get
            If (String.IsNullOrWhiteSpace(txtLogin.Text)) Then
                UTIL.Validacion.MarcarCampos(lblLogin, txtLogin)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblLogin, txtLogin)

            Return txtLogin.Text
        End Get
    End Property

    ReadOnly Property Password1 As String
        Get
            If (String.IsNullOrWhiteSpace(txtPassword1.Password)) Then
                UTIL.Validacion.MarcarCampos(lblPassword1, txtPassword1)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblPassword1, txtPassword1)

            Return txtPassword1.Password
        End Get
    End Property

    ReadOnly Property Password2 As String
        Get
            If (String.IsNullOrWhiteSpace(txtPassword2.Password)) Then
                UTIL.Validacion.MarcarCampos(lblPassword2, txtPassword2)
                Throw New RequiredFieldException()
            End If

            ' Reading Password1 here checks the first box again, so an empty first box raises
            ' RequiredFieldException before the match test; String.Equals compares ordinally, so
            ' case matters.
            If (Not Password1.Equals(txtPassword2.Password)) Then
                UTIL.Validacion.MarcarCampos(lblPassword1, txtPassword1)
                UTIL.Validacion.MarcarCampos(lblPassword2, txtPassword2)
                Throw New PasswordEqualsException()
            End If

            ' Only the second pair is unmarked here because the Password1 getter above has already
            ' unmarked the first pair.
            UTIL.Validacion.DesmarcarCampos(lblPassword2, txtPassword2)

            Return txtPassword2.Password
        End Get
    End Property

    ''' <summary>
    ''' Edad stays text; it becomes a number only through CInt in the save handler, after
    ''' Validacion.Edad has accepted it.
    ''' </summary>
    ReadOnly Property Edad As String
        Get
            If (String.IsNullOrWhiteSpace(txtEdad.Text)) Then
                UTIL.Validacion.MarcarCampos(lblEdad, txtEdad)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblEdad, txtEdad)

            Return txtEdad.Text
        End Get
    End Property

    ReadOnly Property Correo As String
        Get
            If (String.IsNullOrWhiteSpace(txtCorreo.Text)) Then
                UTIL.Validacion.MarcarCampos(lblCorreo, txtCorreo)
                Throw New RequiredFieldException()
            End If

            UTIL.Validacion.DesmarcarCampos(lblCorreo, txtCorreo)

            Return txtCorreo.Text
        End Get
    End Property

    ReadOnly Property Sexo As String
        Get
            ' IsChecked is a nullable Boolean, so both False and an unset value fall through to
            ' "M".
            If rbHombre.IsChecked Then
                Return "H"
            End If

            Return "M"
        End Get
    End Property

    Property FecBaja As Nullable(Of Date)
        Get
            ' An empty picker yields Nothing; any other text is parsed by CDate with the current
            ' culture, the same culture ToShortDateString uses in the setter.
            If String.IsNullOrWhiteSpace(dpFecBaja.Text) Then
                Return Nothing
            End If

            Return CDate(dpFecBaja.Text)
        End Get
        Set(value As Nullable(Of Date))
            If (value Is Nothing) Then
                dpFecBaja.Text = UTIL.Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                dpFecBaja.Text = value.Value.ToShortDateString()
            End If
        End Set
    End Property

    ReadOnly Property Centro As Integer
        Get
            ' SelectedValue is compared with a boxed 0. Returning Nothing from an Integer property
            ' gives 0, so "no centre" and a real value of 0 both reach Guardar as 0.
            If (cbCentro.SelectedValue.Equals(0)) Then
                Return Nothing
            End If

            Return cbCentro.SelectedValue
        End Get
    End Property

#End Region

#Region "Events"

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
        Try
            ' And, not AndAlso, evaluates both sides, so both checks always run. Correo is read
            ' first, so an empty email is reported ahead of an empty age.
            If (UTIL.Validacion.Correo(Correo) And UTIL.Validacion.Edad(Edad)) Then
                Dim ctrUsuario As ControladorUsuario = New ControladorUsuario()

                ' The login is checked for uniqueness before the name and surname fields are read.
                ' An empty name is reported only after the login passes. The account this page has
                ' already saved may keep its own login.
                If (ctrUsuario.ValidarLogin(Login) OrElse ctrUsuario.LoadByLogin(Login).ID_USUARIO = Me._iD_USUARIO) Then
                    ' Nombre, Apellido1, Apellido2 and Password2 are read in this order, so only
                    ' the first empty one among them is reported per click.
                    Dim usuario As New USUARIO

                    With usuario
                        .DS_NOMBRE = Nombre
                        .DS_APELLIDO1 = Apellido1
                        .DS_APELLIDO2 = Apellido2
                        .DS_LOGIN = Login
                        .DS_PASSWORD = Utilidad.Encriptar(Password2)
                        .EN_EDAD = CInt(Edad)
                        .DS_EMAIL = Correo
                        .CH_SEXO = Sexo
                        ' With ID 0 the record carries only the creating login. With an earlier
                        ' saved ID it carries that ID and the modifying login instead.
                        If (Me._iD_USUARIO = 0) Then
                            .DS_USUALTA = Utilidad.GetSession().DS_LOGIN
                        Else
                            .ID_USUARIO = Me._iD_USUARIO
                            .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                        End If
                        .DT_FECBAJA = FecBaja
                    End With

                    ctrUsuario.Guardar(usuario, Centro)

                    Mensaje.MensajeInfo("msg_guardado_ok")

                    ' The ID is read back from the object passed to Guardar, so the next click
                    ' edits the same record whenever this value is nonzero.
                    Me._iD_USUARIO = usuario.ID_USUARIO
                Else
                    Mensaje.MensajeError("msg_login_existe")
                End If
            End If
        Catch ex As RequiredFieldException
            ' The two specific catches must come before the general one, which would otherwise
            ' swallow them; other exceptions are only logged, with no message to the user.
            Mensaje.MensajeError(ex.ToString())
        Catch ex As PasswordEqualsException
            Mensaje.MensajeError(ex.ToString())
        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub CrearUsuarioUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try
            Me._iD_USUARIO = 0

            Dim ctrCentro As ControladorCentro = New ControladorCentro()
            ' The combo must be filled before any save, because the Centro getter calls Equals on
            ' SelectedValue.
            ctrCentro.CargarCBCentros(Me.cbCentro, True)

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub txtEdad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEdad.KeyDown
        Validacion.SoloNumeros(e)
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
        ' The cast assumes the main window is Main; this handler has no Try, so a failing cast is
        ' not caught here.
        Dim contenido As Frame = CType(Application.Current.MainWindow, Main).contenido
        If (contenido.NavigationService.CanGoBack) Then
            contenido.NavigationService.GoBack()
        Else
            ' With no history, clearing the frame and showing the logo again brings back the main
            ' window's empty state.
            contenido.Content = Nothing
            CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
        End If
    End Sub

#End Region

End Class
End Namespace
