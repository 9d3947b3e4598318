' Lists competitions filtered by the name typed in txtNombre and sends the main window's contenido
' frame to pages that create, view or modify a competition. BindGrid fills the grid on Loaded and
' again on each text change. The view and modify actions need exactly one selected row and pass
' that row's ID_COMPETICION to the target page. Every handler logs its exceptions instead of
' letting them leave the page.
Imports Maraton.Admin.UTIL

Namespace UI.Competiciones
Public Class ConsultarCompeticionesUI

    Private Sub BindGrid()
        Try
            Dim dao As New Controlador.ControladorCompeticion()
            ' The textbox text goes to LoadByFilter as typed; errors pass up to the calling
            ' handler, which logs them.
            gdDatos.ItemsSource = dao.LoadByFilter(txtNombre.Text)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ConsultarCompeticionesUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As System.Windows.Controls.TextChangedEventArgs) Handles txtNombre.TextChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
        Try
            ' With zero or several rows selected, a warning is shown by message key and nothing
            ' opens.
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                ' The cast assumes the rows are COMPETICION items, as bound by BindGrid.
                Dim cod As Integer = CType(gdDatos.SelectedItem, COMPETICION).ID_COMPETICION
                Dim vMain As Main = System.Windows.Application.Current.MainWindow
                ' Navigating the shared frame, rather than opening a window, keeps this list in
                ' the frame's back history.
                vMain.contenido.Navigate(New ModificarCompeticionUI(cod))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVer_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVer.Click
        Try
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                Dim cod As Integer = CType(gdDatos.SelectedItem, COMPETICION).ID_COMPETICION
                Dim vMain As Main = System.Windows.Application.Current.MainWindow
                vMain.contenido.Navigate(New VerCompeticionUI(cod))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click opens the read-only view, the same as btnVer_Click, not the modify page.
    ''' </summary>
    Private Sub gdDatos_MouseDoubleClick(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
        Try
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                Dim cod As Integer = CType(gdDatos.SelectedItem, COMPETICION).ID_COMPETICION
                Dim vMain As Main = System.Windows.Application.Current.MainWindow
                vMain.contenido.Navigate(New VerCompeticionUI(cod))
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnNuevo.Click
        Try
            Dim vMain As Main = System.Windows.Application.Current.MainWindow
            ' Creating a competition needs no selection, so no row check is done here.
            vMain.contenido.Navigate(New CrearCompeticionUI())
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

End Class
End Namespace
