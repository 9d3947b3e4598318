Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL
Imports System.Windows

Namespace UI
    ''' <summary>
    ''' Ventana de login.
    ''' </summary>
    ''' <remarks>
    ''' Esta clase valida los datos de login y da acceso al sistema si la autenticación
    ''' ha sido exitosa.
    ''' </remarks>
    Partial Public Class Login
        ''' <summary>
        ''' Get del TextBox de Login.
        ''' </summary>
        ''' <remarks>
        ''' Este método GET comprueba que el TextBox no esté vacío y lanza una excepción 
        ''' en caso de que lo esté.
        ''' </remarks>
        ''' <exception cref="RequiredFieldException"></exception>
        Public ReadOnly Property Login() As String
            Get
                ' Whitespace-only input counts as empty. The field stays marked until a later read
                ' finds text.
                If String.IsNullOrWhiteSpace(txtLogin.Text) Then
                    Validacion.MarcarCampos(lblLogin, txtLogin)
                    Throw New RequiredFieldException
                End If
                Validacion.DesmarcarCampos(lblLogin, txtLogin)
                Return txtLogin.Text
            End Get
        End Property

        ''' <summary>
        ''' Get del TextBox de Password.
        ''' </summary>
        ''' <remarks>
        ''' Este método GET comprueba que el PasswordBox no esté vacío y lanza una 
        ''' excepción en caso de que lo esté.
        ''' </remarks>
        ''' <exception cref="RequiredFieldException"></exception>
        Public ReadOnly Property Password() As String
            Get
                If String.IsNullOrWhiteSpace(txtPassword.Password) Then
                    Validacion.MarcarCampos(lblPassword, txtPassword)
                    Throw New RequiredFieldException
                End If
                Validacion.DesmarcarCampos(lblPassword, txtPassword)
                Return txtPassword.Password
            End Get
        End Property

        ''' <summary>
        ''' Manejador del botón Aceptar.
        ''' </summary>
        ''' <remarks>
        ''' Este evento comprueba que el usuario exista en la base de datos y lo autentica, 
        ''' inicializando el programa.
        ''' </remarks>
        Private Sub btnAceptar_Click(sender As Object, e As RoutedEventArgs) Handles btnAceptar.Click
            Try
                Dim contUser As New ControladorUsuario
                Dim user As New USUARIO

                ' Login is read before Password. If both are blank, only the login field is marked
                ' on this click.
                user = contUser.ValidarUsuario(Me.Login, Me.Password)

                If user Is Nothing Then
                    ' A null user means the credentials did not match. The attempted login name is
                    ' logged as a warning.
                    UTIL.Mensaje.MensajeError("msg_login_error", "", "")
                    UTIL.Log.LogWarn("log_usuario_intento", "%1", Me.Login)
                Else
                    ' Add throws if "usuario" is already present, so the key must be absent here.
                    ' That error would only be logged.
                    Application.Current.Properties.Add("usuario", user)
                    Dim anotherForm As New Main
                    anotherForm.Activate()
                    ' Main is shown before this window closes, so a window stays open at every
                    ' moment.
                    anotherForm.Show()
                    Me.Close()
                    UTIL.Log.LogInfo("log_usuario_acceso", "%1", Me.Login)

                End If


            Catch ex As RequiredFieldException
                UTIL.Mensaje.MensajeError(ex.ToString(), "", "")

            Catch ex As Exception
                ' Other errors are only logged, and the window stays open.
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub Login_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
            txtLogin.Focus()
            SetLanguageDictionary()

        End Sub

        Private Sub btnCancelar_Click(sender As Object, e As RoutedEventArgs) Handles btnCancelar.Click
            ' Cancel, or Escape through IsCancel, shuts down the whole application, not just this
            ' window.
            Application.Current.Shutdown()
        End Sub

        Private Sub SetLanguageDictionary()
            Try
                Dim dict As New ResourceDictionary

                ' The match is on the exact culture name. For example, "en-US" or "ca" falls back
                ' to mensajes.xaml.
                Select Case System.Threading.Thread.CurrentThread.CurrentCulture.ToString
                    Case "en-GB"
                        dict.Source = New Uri(".\Resources\Messages\mensajes.en-GB.xaml", UriKind.Relative)
                    Case "ca-ES"
                        dict.Source = New Uri(".\Resources\Messages\mensajes.ca-ES.xaml", UriKind.Relative)
                    Case Else
                        dict.Source = New Uri(".\Resources\Messages\mensajes.xaml", UriKind.Relative)
                End Select

                ' Merged dictionaries that are added later take precedence over earlier ones for
                ' the same key.
                Application.Current.Resources.MergedDictionaries.Add(dict)

            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub


        Private Sub lnkOlvido_Click(sender As Object, e As RoutedEventArgs) Handles lnkOlvido.Click
            Dim anotherForm As New RecuperarPass
            anotherForm.Activate()
            anotherForm.Show()
            Me.Close()
        End Sub
    End Class
End Namespace
