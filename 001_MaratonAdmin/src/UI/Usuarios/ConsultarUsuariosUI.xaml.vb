' Lists users filtered by centre, first name and two surnames, and lets the operator view, modify
' or create a user. Page load, a centre change and every edit in the three name boxes all call
' BindGrid, which queries ControladorUsuario and replaces the grid's rows. View, modify and
' double-click need exactly one selected row. They take that row's ID_USUARIO and navigate the
' main window's contenido frame to the matching page. The event handlers log exceptions, and
' BindGrid rethrows its own so that the handler that called it logs them.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Controlador

Namespace UI.Usuarios
Partial Public Class ConsultarUsuariosUI
    Inherits Page


#Region "Metodos Privados"
    ''' <summary>
    ''' BindGrid
    ''' </summary>
    Private Sub BindGrid()
        ' No logging happens here; any failure goes back to the calling event handler, which logs
        ' it.
        Try
            Dim ctrlUsuario As New ControladorUsuario

            ' If no centre is selected, CInt turns Nothing into 0, and that 0 is passed to
            ' LoadByFilter as the centre filter.
            Dim listUsuarios = ctrlUsuario.LoadByFilter(CInt(cbCentro.SelectedValue), txtNombre.Text, txtApellido1.Text, txtApellido2.Text)
            For i = 0 To listUsuarios.Count - 1
                Dim tipoUsuario As String
                ' A user with no linked centre gets the label_usuario text, and one with a centre
                ' gets label_personal.
                If listUsuarios(i).CENTROReference.Value Is Nothing Then
                    tipoUsuario = Mensaje.MensajeResource("label_usuario")
                Else
                    tipoUsuario = Mensaje.MensajeResource("label_personal")
                End If
                ' DS_LOGIN carries the type label for display, so on these loaded objects the
                ' login value is overwritten.
                listUsuarios(i).DS_LOGIN = tipoUsuario
            Next

            ' Assigning ItemsSource on every call means the grid shows only the latest query's
            ' result.
            gdDatos.ItemsSource = listUsuarios

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' ConsultarUsuariosUI_Loaded
    ''' </summary>
    Private Sub ConsultarUsuariosUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try

            Dim ctrlCentro As New ControladorCentro()
            ' The centre combo is filled before the first BindGrid, so the initial query reads its
            ' selection.
            ctrlCentro.CargarCBCentros(cbCentro, False)

            BindGrid()

        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' cbCentro_SelectionChanged
    ''' </summary>
    Private Sub cbCentro_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cbCentro.SelectionChanged
        Try
            ' Changing the centre reloads the grid at once; there is no separate search button.
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' txtNombre_TextChanged
    ''' </summary>
    Private Sub txtNombre_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtNombre.TextChanged
        Try
            ' Each keystroke runs a new query, so the grid follows the text as it is typed.
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' txtApellido1_TextChanged
    ''' </summary>
    Private Sub txtApellido1_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtApellido1.TextChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' txtApellido2_TextChanged
    ''' </summary>
    Private Sub txtApellido2_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtApellido2.TextChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' btnModificar_Click
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
        Try

            ' Zero or several selected rows both show the msg_grid_seleccioneRegistro warning;
            ' navigation happens only with one row.
            If Not gdDatos.SelectedItems.Count = 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                ' The selected item is cast to USUARIO, which relies on the grid being filled only
                ' by BindGrid.
                Dim id_usuario As Integer = DirectCast(gdDatos.SelectedItem, USUARIO).ID_USUARIO
                ' The main window must be of type Main, whose contenido frame hosts these pages.
                Dim ventana = DirectCast(Application.Current.MainWindow(), Main)
                ventana.contenido.Navigate(New ModificarUsuarioUI(id_usuario))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' btnVer_Click
    ''' </summary>
    Private Sub btnVer_Click(sender As Object, e As RoutedEventArgs) Handles btnVer.Click
        Try
            If Not gdDatos.SelectedItems.Count = 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                Dim id_usuario As Integer = DirectCast(gdDatos.SelectedItem, USUARIO).ID_USUARIO
                Dim ventana = DirectCast(Application.Current.MainWindow(), Main)
                ventana.contenido.Navigate(New VerUsuarioUI(id_usuario))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' gdDatos_MouseDoubleClick
    ''' </summary>
    Private Sub gdDatos_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
        Try
            If Not gdDatos.SelectedItems.Count = 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                ' Double-clicking a row opens the same read-only view as the Ver button.
                Dim id_usuario As Integer = DirectCast(gdDatos.SelectedItem, USUARIO).ID_USUARIO
                Dim ventana = DirectCast(Application.Current.MainWindow(), Main)
                ventana.contenido.Navigate(New VerUsuarioUI(id_usuario))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' btnNuevo_Click
    ''' </summary>
    Private Sub btnNuevo_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnNuevo.Click
        Try

            Dim ventana = DirectCast(Application.Current.MainWindow(), Main)
            ' Creating a user does not depend on the grid selection.
            ventana.contenido.Navigate(New CrearUsuarioUI())


        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub


End Class
End Namespace
