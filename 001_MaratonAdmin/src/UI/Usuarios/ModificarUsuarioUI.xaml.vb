' A WPF page for editing an existing user, identified by the id passed to its constructor. On
' Loaded it fills the centre combo box, then loads the user record and writes each value into the
' controls through the property setters. The property getters read the controls back. For required
' values, an empty control makes the getter call Validacion.MarcarCampos and throw, so reading a
' property both checks and returns it. Saving reads every property into a new USUARIO and passes
' it, with the selected centre id, to ControladorUsuario.Guardar. The back button steps back in
' the main window's frame, or clears it.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL

Namespace UI.Usuarios
    ''' <summary>
    ''' Lógica de interacción para ModificarUsuarioUI.xaml
    ''' </summary>
    Partial Public Class ModificarUsuarioUI
        Inherits Page

        ''' <summary>
        ''' Primary key of the user being edited; CargarRegistro loads by it, and btnGuardar_Click
        ''' copies it into ID_USUARIO so the save targets the same record.
        ''' </summary>
        Private _iD_USUARIO As Integer

        Public Sub New(ByVal iD_USUARIO As Integer)

            Me._iD_USUARIO = iD_USUARIO

            ' Llamada necesaria para inicializar el Diseñador.
            InitializeComponent()
        End Sub

#Region " Atributos "

        Property Nombre As String
            Get
                ' Whitespace-only text counts as empty, so "   " also throws
                ' RequiredFieldException; Apellido1, Apellido2, Login, Edad and Correo follow the
                ' same pattern.
                If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                    Validacion.MarcarCampos(lblNombre, txtNombre)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblNombre, txtNombre)
                    Return txtNombre.Text
                End If
            End Get
            Set(ByVal value As String)
                txtNombre.Text = value
            End Set
        End Property

        Property Apellido1 As String
            Get
                If String.IsNullOrWhiteSpace(txtApellido1.Text) Then
                    Validacion.MarcarCampos(lblApellido1, txtApellido1)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblApellido1, txtApellido1)
                    Return txtApellido1.Text
                End If
            End Get
            Set(ByVal value As String)
                txtApellido1.Text = value
            End Set
        End Property

        Property Apellido2 As String
            Get
                If String.IsNullOrWhiteSpace(txtApellido2.Text) Then
                    Validacion.MarcarCampos(lblApellido2, txtApellido2)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblApellido2, txtApellido2)
                    Return txtApellido2.Text
                End If
            End Get
            Set(ByVal value As String)
                txtApellido2.Text = value
            End Set
        End Property

        Property Login As String
            Get
                If String.IsNullOrWhiteSpace(txtLogin.Text) Then
                    Validacion.MarcarCampos(lblLogin, txtLogin)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblLogin, txtLogin)
                    Return txtLogin.Text
                End If
            End Get
            Set(ByVal value As String)
                txtLogin.Text = value
            End Set
        End Property

        Property [Password1] As String
            Get
                ' The password is optional, so blank or whitespace-only input returns String.Empty
                ' without marking the field as an error.
                If String.IsNullOrWhiteSpace(txtPassword1.Password) Then
                    Return String.Empty
                Else
                    Validacion.DesmarcarCampos(lblPassword1, txtPassword1)
                    Return txtPassword1.Password
                End If
            End Get
            Set(ByVal value As String)
                txtPassword1.Password = value
            End Set
        End Property

        Property [Password2] As String
            Get
                ' Compares the value returned by Password1 with the raw second box: "abc" against
                ' "abd" marks both and throws, two blank boxes give "" and "" and return "", and "
                ' " in both throws because Password1 has already reduced the first to "".
                If Not Password1.Equals(txtPassword2.Password) Then
                    Validacion.MarcarCampos(lblPassword1, txtPassword1)
                    Validacion.MarcarCampos(lblPassword2, txtPassword2)
                    Throw New PasswordEqualsException()
                Else
                    Validacion.DesmarcarCampos(lblPassword2, txtPassword2)
                    Return txtPassword2.Password
                End If
            End Get
            Set(ByVal value As String)
                txtPassword2.Password = value
            End Set
        End Property

        Property Edad As String
            Get
                If String.IsNullOrWhiteSpace(txtEdad.Text) Then
                    Validacion.MarcarCampos(lblEdad, txtEdad)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblEdad, txtEdad)
                    Return txtEdad.Text
                End If
            End Get
            Set(ByVal value As String)
                txtEdad.Text = value
            End Set
        End Property

        Property Correo As String
            Get
                If String.IsNullOrWhiteSpace(txtCorreo.Text) Then
                    Validacion.MarcarCampos(lblCorreo, txtCorreo)
                    Throw New RequiredFieldException

                Else
                    Validacion.DesmarcarCampos(lblCorreo, txtCorreo)
                    Return txtCorreo.Text
                End If
            End Get
            Set(ByVal value As String)
                txtCorreo.Text = value
            End Set
        End Property

        Property Sexo As String
            Get
                ' IsChecked is a nullable Boolean; if neither radio button is checked it is
                ' treated as False and "M" is returned.
                If rbHombre.IsChecked Then
                    Return "H"
                Else
                    Return "M"
                End If
            End Get
            Set(ByVal value As String)
                ' The value must not be Nothing, since Equals is called on it; any value other
                ' than "H" checks rbMujer.
                If value.Equals("H") Then
                    rbHombre.IsChecked = True
                Else
                    rbMujer.IsChecked = True
                End If

            End Set
        End Property

        Property FecBaja As Nullable(Of DateTime)
            Get
                ' An empty picker, or the placeholder the setter writes, means no leaving date.
                ' Other text is parsed by CDate with the current culture.
                If String.IsNullOrWhiteSpace(dpFecBaja.Text) OrElse dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha") Then
                    Return Nothing
                Else
                    Return CDate(dpFecBaja.Text)
                End If
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                If Not value.HasValue Then
                    dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
                Else
                    ' Written as the current culture's short date with the time dropped, the form
                    ' the getter's CDate reads back.
                    dpFecBaja.Text = value.Value.ToShortDateString()
                End If
            End Set
        End Property

        Property Centro As Integer
            Get
                ' 0 is the value CargarRegistro selects for a user with no centre, and it goes to
                ' Guardar unchanged.
                If cbCentro.SelectedValue.Equals(0) Then
                    Return 0
                End If

                Return CInt(cbCentro.SelectedValue)
            End Get
            Set(ByVal value As Integer)
                cbCentro.SelectedValue = value
            End Set
        End Property

#End Region

#Region " Métodos "

        ''' <summary>
        ''' Assigns through the setters, so none of the getter checks run while loading. cbCentro
        ''' must already be filled, because the user's centre is looked up among its items.
        ''' </summary>
        Private Sub CargarRegistro()
            Try
                Dim _control As New ControladorUsuario
                Dim _usu As New USUARIO
                ' The empty USUARIO created above is replaced by the loaded record.
                _usu = _control.LoadByPK(Me._iD_USUARIO)

                With _usu
                    Me.Nombre = .DS_NOMBRE
                    Me.Apellido1 = .DS_APELLIDO1
                    Me.Apellido2 = .DS_APELLIDO2
                    Me.Login = .DS_LOGIN
                    ' EN_EDAD becomes text because Edad backs a text box and is string-typed.
                    Me.Edad = .EN_EDAD.ToString
                    Me.Correo = .DS_EMAIL
                    Me.Sexo = .CH_SEXO
                    ' A Nothing date makes the setter show the "select a date" placeholder
                    ' instead.
                    Me.FecBaja = .DT_FECBAJA

                    If .CENTROReference.Value Is Nothing Then
                        cbCentro.SelectedValue = 0
                    Else
                        ' Each item is treated as a CENTRO. If no item matches the user's centre
                        ' id, the loop ends and the selection is left as it was.
                        For Each _item As CENTRO In cbCentro.Items
                            If _item.ID_CENTRO = .CENTROReference.Value.ID_CENTRO Then
                                cbCentro.SelectedValue = .CENTROReference.Value.ID_CENTRO
                                Exit For
                            End If
                        Next
                    End If
                End With
            Catch ex As Exception
                ' Errors propagate to ModificarUsuarioUI_Loaded, which logs them.
                Throw ex
            End Try

        End Sub

        Private Sub ModificarUsuarioUI_Loaded(sender As Object, e As EventArgs) Handles MyBase.Loaded

            Try
                Dim _conCentro As New ControladorCentro
                ' Must run before CargarRegistro, which selects the user's centre from the items
                ' loaded here.
                _conCentro.CargarCBCentros(cbCentro, True)
                CargarRegistro()

            Catch ex As Exception
                ' A load failure is only logged; the page keeps whatever fields were filled before
                ' the error.
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
            Try

                ' The Correo and Edad getters run first, so an empty email or age throws before
                ' Validacion is called. And (not AndAlso) evaluates both checks. If either returns
                ' False, nothing is saved and this method shows no message.
                If Validacion.Correo(Me.Correo) And Validacion.Edad(Me.Edad) Then

                    Dim _control As New ControladorUsuario
                    Dim _usu As New USUARIO

                    With _usu
                        ' Each property read below checks its field again; the first empty one, in
                        ' this order, throws and stops the save, so later fields are not marked.
                        .ID_USUARIO = _iD_USUARIO
                        .DS_NOMBRE = Me.Nombre
                        .DS_APELLIDO1 = Me.Apellido1
                        .DS_APELLIDO2 = Me.Apellido2
                        .DS_LOGIN = Me.Login

                        ' Reading Password2 also runs the equality check. A blank result stores
                        ' String.Empty; any other value is stored through Utilidad.Encriptar.
                        If String.IsNullOrWhiteSpace(Me.Password2) Then
                            .DS_PASSWORD = String.Empty
                        Else
                            .DS_PASSWORD = Utilidad.Encriptar(Me.Password2)
                        End If

                        ' Edad has passed Validacion.Edad above, so its text (e.g. "30") is
                        ' converted to the integer 30 here.
                        .EN_EDAD = CType(Me.Edad, Integer)
                        .DS_EMAIL = Me.Correo
                        .CH_SEXO = Me.Sexo
                        ' The modifying user is the login held in the current session.
                        .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                        .DT_FECBAJA = Me.FecBaja

                    End With

                    ' The centre is passed separately from the USUARIO, as 0 when none is
                    ' selected.
                    _control.Guardar(_usu, Me.Centro)
                    Mensaje.MensajeInfo("msg_guardado_ok", "", "")

                End If

            Catch ex As RequiredFieldException
                ' Missing fields and mismatched passwords get their own message. Any other error is
                ' logged, and Log.LogError shows msg_error.
                Mensaje.MensajeError(ex.ToString, "", "")
            Catch ex As PasswordEqualsException
                Mensaje.MensajeError(ex.ToString, "", "")
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub txtEdad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEdad.KeyDown
            ' Every key pressed in the age box goes to Validacion.SoloNumeros with its event
            ' arguments.
            Validacion.SoloNumeros(e)
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            ' Requires the application's main window to be a Main, whose contenido frame hosts
            ' this page.
            Dim frame As Frame = CType(Application.Current.MainWindow, Main).contenido

            If frame.NavigationService.CanGoBack Then
                frame.NavigationService.GoBack()
            Else
                ' With no history to return to, the frame is emptied and the main window's logo is
                ' shown in its place.
                frame.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
            End If
        End Sub

#End Region

    End Class
End Namespace
