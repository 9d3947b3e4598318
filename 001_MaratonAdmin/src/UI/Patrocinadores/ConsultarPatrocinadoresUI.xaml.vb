' Lists sponsor records in a grid filtered by the name typed in txtNombre, and navigates the main
' window's contenido frame to the create, view or modify pages. The grid is reloaded through
' BindGrid when the page loads and after each text change. The view and modify actions need
' exactly one selected row and pass its ID_PATROCINADOR to the next page. Event handlers log any
' exception instead of letting it escape.
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL
Namespace UI.Patrocinadores

    Partial Public Class ConsultarPatrocinadoresUI
        Inherits System.Windows.Controls.Page

        ''' <summary>
        ''' Builds a new controller on each call and replaces the grid's whole ItemsSource with the
        ''' filtered result; exceptions go back to the calling handler, which logs them.
        ''' </summary>
        Private Sub BindGrid()
            Try
                Dim ctrl As New ControladorPatrocinador
                gdDatos.ItemsSource = ctrl.LoadByFilter(txtNombre.Text)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private Sub ConsultarPatrocinadoresUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
            Try
                BindGrid()
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Requeries on every keystroke, so typing a five-letter name triggers five loads.
        ''' </summary>
        Private Sub txtNombre_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtNombre.TextChanged
            Try
                BindGrid()
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub


        Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
            Try
                ' Zero selected rows and several selected rows both show the warning; Exit Try
                ' skips the navigation.
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Try
                End If

                ' A selected item that is not a PATROCINADOR makes this cast throw, and the Catch
                ' logs it.
                Dim item As PATROCINADOR = CType(gdDatos.SelectedItem, PATROCINADOR)
                Dim idPatrocinador As Integer = item.ID_PATROCINADOR

                ' The cast assumes the application's main window is a Main; any other window type
                ' throws, and the Catch logs it.
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarPatrocinadorUI(idPatrocinador))
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVer_Click(sender As Object, e As RoutedEventArgs) Handles btnVer.Click
            Try
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Try
                End If

                Dim item As PATROCINADOR = CType(gdDatos.SelectedItem, PATROCINADOR)
                Dim idPatrocinador As Integer = item.ID_PATROCINADOR

                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerPatrocinadorUI(idPatrocinador))
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Double-clicking a row opens the same read-only view as btnVer, under the same
        ''' single-selection rule.
        ''' </summary>
        Private Sub gdDatos_MouseDoubleClick(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
            Try
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Try
                End If

                Dim item As PATROCINADOR = CType(gdDatos.SelectedItem, PATROCINADOR)
                Dim idPatrocinador As Integer = item.ID_PATROCINADOR

                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerPatrocinadorUI(idPatrocinador))
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub


        Private Sub btnNuevo_Click(sender As Object, e As RoutedEventArgs) Handles btnNuevo.Click
            Try
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New CrearPatrocinadorUI())
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

    End Class
End Namespace
