Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL
Namespace UI.Centros

    Partial Public Class ConsultarCentrosUI
        Inherits System.Windows.Controls.Page

        ''' <summary>
        ''' Rebinds the grid with the centres whose name matches the box's current text, as
        ''' ControladorCentro.LoadByFilter returns them; any error goes up to the calling handler,
        ''' which logs it.
        ''' </summary>
        Private Sub BindGrid()
            Try
                'Se obtienen los centros filtrados por el nombre
                Dim ctrl As New ControladorCentro
                gdDatos.ItemsSource = ctrl.LoadByFilter(txtNombre.Text)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private Sub ConsultarCentrosUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
            Try
                BindGrid()
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' The grid is requeried on every change of the text, so typing two letters runs two
        ''' queries; an empty box is passed on to LoadByFilter as it is.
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
                ' Exactly one selected row is required: with none or several, the warning keyed
                ' msg_grid_seleccioneRegistro is shown and Exit Try leaves before navigating.
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Try
                End If

                ' The grid's items are the CENTRO objects bound in BindGrid, and only their
                ' ID_CENTRO goes to the edit page.
                Dim item As CENTRO = CType(gdDatos.SelectedItem, CENTRO)
                ' Pages open inside the main window's contenido frame, which keeps the history
                ' that btnVolver_Click goes back through.
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarCentroUI(item.ID_CENTRO))
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Ver y el doble click abren la misma vista de consulta.
        ''' </summary>
        Private Sub btnVer_Click(sender As Object, e As RoutedEventArgs) Handles btnVer.Click, gdDatos.MouseDoubleClick
            Try
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Try
                End If

                Dim item As CENTRO = CType(gdDatos.SelectedItem, CENTRO)
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerCentroUI(item.ID_CENTRO))
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnNuevo_Click(sender As Object, e As RoutedEventArgs) Handles btnNuevo.Click
            Try
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New CrearCentroUI())
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            ' When the frame has no page to go back to, its content is cleared and the main
            ' window's logo is shown again in place of a page.
            Dim frame = (CType(Application.Current.MainWindow, Main).contenido)
            If frame.NavigationService.CanGoBack Then
                frame.NavigationService.GoBack()
            Else
                frame.Content = Nothing : CType(Application.Current.MainWindow, Main).logo.Visibility = System.Windows.Visibility.Visible
            End If
        End Sub

    End Class
End Namespace
