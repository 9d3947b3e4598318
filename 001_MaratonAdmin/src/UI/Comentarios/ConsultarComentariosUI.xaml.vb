' Search page for comments. The grid is re-queried through ControladorComentario whenever the
' description text or the user combo changes, and a single selected row opens its detail page. The
' Loaded handler fills the user combo before the first BindGrid, so the user filter has values to
' read. Errors in BindGrid are rethrown to the calling event handler, which logs them.
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL

Namespace UI.Comentarios
    Public Class ConsultarComentariosUI
        Inherits System.Windows.Controls.Page

        Public Property Nombre As String
        Private Sub BindGrid()
            Try
                Dim ctrlComentario As New ControladorComentario
                ' Both filters come straight from the controls, and SelectedValue is passed as it
                ' is, including when no user is chosen.
                Dim listComentarios = ctrlComentario.LoadByFilter(txtDescripcion.Text, cbUsuario.SelectedValue)
                ' Each pass overwrites Nombre with that comment's user name and both surnames,
                ' joined by spaces. After the loop Nombre holds the last comment's user, and it
                ' stays unchanged when the list is empty.
                For i As Integer = 0 To listComentarios.Count - 1
                    With listComentarios.Item(i)
                        Me.Nombre = (.USUARIOReference.Value.DS_NOMBRE & " " & _
                                    .USUARIOReference.Value.DS_APELLIDO1 & " " & _
                                    .USUARIOReference.Value.DS_APELLIDO2)
                    End With
                Next

                gdDatos.ItemsSource = listComentarios
            Catch ex As Exception
                Throw ex

            End Try
        End Sub

        Private Sub ConsultarComentariosUI_Loaded(sender As System.Object, e As System.EventArgs) Handles MyBase.Loaded
            Try
                Dim ctrlUsuario As New ControladorUsuario
                ' The combo is filled first so that BindGrid can read cbUsuario.SelectedValue.
                ctrlUsuario.CargarCBUsuarios(cbUsuario, False)
                BindGrid()

            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Every keystroke runs the filtered query again.
        ''' </summary>
        Private Sub txtDescripcion_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles txtDescripcion.TextChanged
            Try
                BindGrid()
            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        Private Sub cbUsuario_SelectionChanged(sender As System.Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles cbUsuario.SelectionChanged
            Try
                BindGrid()
            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        Private Sub btnVer_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVer.Click
            Try
                ' Exactly one row must be selected; zero or several rows show a warning looked up
                ' by message key, and the handler stops.
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                ' The cast holds because the grid's ItemsSource is the COMENTARIO list returned by
                ' LoadByFilter.
                Dim iID_COMENTARIO = (CType(gdDatos.SelectedItem, COMENTARIO)).ID_COMENTARIO
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerComentarioUI(iID_COMENTARIO))
            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Double-clicking repeats btnVer_Click's check and navigation, so both paths open the same
        ''' detail page.
        ''' </summary>
        Private Sub gdDatos_MouseDoubleClick(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
            Try
                If gdDatos.SelectedItems.Count <> 1 Then
                    Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                Dim iID_COMENTARIO = (CType(gdDatos.SelectedItem, COMENTARIO)).ID_COMENTARIO
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerComentarioUI(iID_COMENTARIO))

            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub
    End Class
End Namespace
