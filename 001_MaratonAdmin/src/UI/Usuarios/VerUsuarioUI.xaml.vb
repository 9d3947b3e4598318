' Shows one user record read-only inside the main window's content frame and lets the user move to
' the edit page or go back. On Loaded the centre combo is filled first, and only then are the
' record's fields copied into the controls, so the user's centre can be selected among items that
' already exist. A failure in either step ends in the Loaded handler, which logs it and shows the
' error dialog.
Imports System.Windows
Imports System.Windows.Controls
Imports log4net

Namespace UI.Usuarios
    Partial Public Class VerUsuarioUI
        Inherits Page


        ''' <summary>
        ''' Key of the user being shown, set at construction and reused to open the edit page for
        ''' the same user.
        ''' </summary>
        Private _iD_USUARIO As Integer

        Public Sub New(iD_USUARIO As Integer)
            Me._iD_USUARIO = iD_USUARIO
            Me.InitializeComponent()
        End Sub

        Private Sub CargarRegistro()
            Try
                Dim _controlador As New Controlador.ControladorUsuario
                Dim _usuario As New USUARIO
                _usuario = _controlador.LoadByPK(_iD_USUARIO)
                With _usuario
                    txtNombre.Text = .DS_NOMBRE
                    txtApellido1.Text = .DS_APELLIDO1
                    txtApellido2.Text = .DS_APELLIDO2
                    txtLogin.Text = .DS_LOGIN
                    txtEdad.Text = .EN_EDAD.ToString
                    txtCorreo.Text = .DS_EMAIL
                    ' Only an exact "H" checks rbHombre; any other value, including lowercase or
                    ' blank, checks rbMujer.
                    If .CH_SEXO.Equals("H") Then
                        rbHombre.IsChecked = True
                    Else
                        rbMujer.IsChecked = True
                    End If
                    dpFecBaja.Text = .DT_FECBAJA.ToString

                    ' A user with no related centre gets SelectedValue 0 instead of an ID read
                    ' from the missing centre.
                    If (.CENTROReference.Value Is Nothing) Then
                        cbCentro.SelectedValue = 0
                    Else
                        cbCentro.SelectedValue = .CENTROReference.Value.ID_CENTRO
                    End If

                End With

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        Private Sub VerUsuarioUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded

            Try
                Dim _controlador As New Controlador.ControladorCentro
                ' Must run before CargarRegistro, otherwise the SelectedValue set there has no
                ' items to match.
                _controlador.CargarCBCentros(cbCentro, False)
                CargarRegistro()

            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
            Dim mainWindow As Main = Application.Current.MainWindow
            mainWindow.contenido.Navigate(New ModificarUsuarioUI(_iD_USUARIO))
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            Dim mainWindow As Main = Application.Current.MainWindow
            Dim _frame As Frame = mainWindow.contenido
            ' With no page to return to, the frame is emptied and the main window's logo is shown
            ' again.
            If _frame.NavigationService.CanGoBack() Then
                _frame.NavigationService.GoBack()
            Else
                _frame.Content = Nothing
                mainWindow.logo.Visibility = Windows.Visibility.Visible
            End If
        End Sub
    End Class
End Namespace
