' Handles password recovery. The user enters a login, and Aceptar looks up that user, sends them
' an email, and returns to the Login window. Cancelar returns to the Login window without doing
' anything.
Namespace UI

    Public Class RecuperarPass

        Public Sub New()

            InitializeComponent()

        End Sub

        ''' <summary>
        ''' Reading the property checks the field. A blank value marks the label and text box and
        ''' throws RequiredFieldException, while a filled value clears the marks.
        ''' </summary>
        Public ReadOnly Property Login() As String
            Get
                If String.IsNullOrWhiteSpace(txtLogin.Text) Then
                    UTIL.Validacion.MarcarCampos(lblLogin, txtLogin)
                    Throw New Exceptions.RequiredFieldException
                End If
                UTIL.Validacion.DesmarcarCampos(lblLogin, txtLogin)
                Return txtLogin.Text
            End Get
        End Property

        Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnAceptar.Click
            Try
                Dim controlador As New Controlador.ControladorUsuario
                Dim usuario As New USUARIO
                ' The lookup uses the raw text, so the required-field check only runs when
                ' Me.Login is read for logging below.
                usuario = controlador.LoadByLogin(txtLogin.Text)

                If usuario Is Nothing Then
                    UTIL.Mensaje.MensajeError("msg_login_no_existe", "", "")
                    UTIL.Log.LogWarn("log_usuario_intento_reseteo", "%1", Me.Login)
                Else
                    ' The email is sent before the confirmation message, and then this window is
                    ' replaced by a new Login window.
                    UTIL.Utilidad.EnviarCorreo(usuario)
                    UTIL.Mensaje.MensajeInfo("label_pass_mail_envio", "", "")
                    Dim login As New Login
                    login.Activate()
                    login.Show()
                    Me.Close()

                    UTIL.Log.LogInfo("log_usuario_reseteo", "%1", Me.Login)
                End If

            Catch ex As Exceptions.RequiredFieldException
                ' A blank login read at the warning log lands here and shows the exception text as
                ' the error message.
                UTIL.Mensaje.MensajeError(ex.ToString, "", "")
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub RecuperarPass_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Loaded
            txtLogin.Focus()
        End Sub

        Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnCancelar.Click
            Dim login As New Login
            login.Activate()
            login.Show()
            Me.Close()
        End Sub

    End Class

End Namespace
