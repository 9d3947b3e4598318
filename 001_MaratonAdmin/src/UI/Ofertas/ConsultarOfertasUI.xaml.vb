' Shows offers in a grid, filtered by the name box and the selected centre, and sends the user to
' pages that view, edit or create an offer. BindGrid asks ControladorOferta for the filtered list
' and rethrows any error, so the event handler that called it does the logging. On load the centre
' combo is filled first and the grid is then bound. Every change to the name box or the combo
' rebinds the grid. Navigation goes through the contenido frame of the main window, passing the
' selected offer's ID_OFERTA.
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL

Namespace UI.Ofertas
Public Class ConsultarOfertasUI
    
    Private Sub BindGrid()
        Try
            Dim ctrl As New ControladorOferta
            ' The text and combo value are passed as they stand, so an empty name or no selection
            ' reaches the controller unchanged; if the call throws, ItemsSource keeps its previous
            ' items.
            gdDatos.ItemsSource = ctrl.LoadByFilter(txtNombre.Text, cbCentro.SelectedValue)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ConsultarOfertasUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try
            Dim objContCentro As New ControladorCentro
            ' The combo is filled before the first bind so BindGrid reads a populated
            ' SelectedValue.
            objContCentro.CargarCBCentros(cbCentro, False)
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtNombre.TextChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
      
    End Sub

    Private Sub cbCentro_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles cbCentro.SelectionChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
        
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
        Try
            ' Exactly one row must be selected; zero or several rows show the
            ' msg_grid_seleccioneRegistro warning and nothing is opened.
            If gdDatos.SelectedItems.Count <> 1 Then

                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro")
            Else
                ' The implicit cast requires the grid items to be OFERTA objects, as supplied by
                ' LoadByFilter.
                Dim objOferta As OFERTA = gdDatos.SelectedItem
                Dim idOferta As Integer = objOferta.ID_OFERTA
                ' Frame.Navigate records this page in the frame's journal, so the opened page can
                ' go back here.
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarOfertaUI(idOferta))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
     
    End Sub

    Private Sub btnVer_Click(sender As Object, e As RoutedEventArgs) Handles btnVer.Click
        Try
            If gdDatos.SelectedItems.Count <> 1 Then

                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro")
            Else
                Dim objOferta As OFERTA = gdDatos.SelectedItem
                Dim idOferta As Integer = objOferta.ID_OFERTA
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerOfertaUI(idOferta))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
       
    End Sub


    Private Sub gdDatos_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
        Try
            'Lanzamos la consulta si se ha seleccionado un registro
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro")
            Else
                Dim objOferta As OFERTA = gdDatos.SelectedItem
                Dim idOferta As Integer = objOferta.ID_OFERTA
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerOfertaUI(idOferta))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As RoutedEventArgs) Handles btnNuevo.Click
        Try
            ' No selection is needed to create an offer.
            CType(Application.Current.MainWindow, Main).contenido.Navigate(New CrearOfertaUI)
        Catch ex As Exception
            Log.LogError(ex)
        End Try
      
    End Sub
End Class
End Namespace
