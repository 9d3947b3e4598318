' Lists prizes in a grid filtered by the name text box, reloading on page load and on each text
' change. Modify, View and double-click each need exactly one selected row. They read that row's
' ID_PREMIO and open the edit or view page in the main window's content frame, or show a warning
' by message key. New opens the creation page. Each handler logs its errors instead of letting
' them escape.
Imports System.Windows
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UI
Imports Maraton.Admin.UTIL

Namespace UI.Premios
Public Class ConsultarPremiosUI

    Private Sub BindGrid()
        Try
            Dim ctrlPremio As New ControladorPremio
            ' Each call asks the controller again with the current text and replaces the whole
            ' ItemsSource, so any earlier selection is lost.
            Me.gdDatos.ItemsSource = ctrlPremio.LoadByFilter(Me.txtNombre.Text)

        Catch ex As Exception
            ' Rethrown to the calling handler, which logs it.
            Throw ex
        End Try
    End Sub

    Private Sub ConsultarPremiosUI_Loaded(sender As System.Object, e As System.EventArgs) Handles Me.Loaded
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on every keystroke, so typing "abc" triggers three full reloads.
    ''' </summary>
    Private Sub txtNombre_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles txtNombre.TextChanged
        Try
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
        Try
            ' Exactly one row is required: with none selected there is no item to read, and with
            ' several it would be unclear which to edit.
            If (Me.gdDatos.SelectedItems.Count = 1) Then
                ' The cast relies on the grid rows being PREMIO objects, as returned by
                ' LoadByFilter.
                Dim iD_PREMIO As Integer = CType(Me.gdDatos.SelectedItem, PREMIO).ID_PREMIO
                Dim main As Main = CType(Application.Current.MainWindow, Maraton.Admin.UI.Main)
                main.contenido.Navigate(New ModificarPremioUI(iD_PREMIO))
            Else
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVer_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnVer.Click
        Try
            If (Me.gdDatos.SelectedItems.Count = 1) Then
                Dim iD_PREMIO As Integer = CType(Me.gdDatos.SelectedItem, PREMIO).ID_PREMIO
                Dim main As Main = CType(Application.Current.MainWindow, Maraton.Admin.UI.Main)
                main.contenido.Navigate(New VerPremioUI(iD_PREMIO))
            Else
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the View button; a double-click with no row selected shows the warning.
    ''' </summary>
    Private Sub gdDatos_MouseDoubleClick(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
        Try
            If (Me.gdDatos.SelectedItems.Count = 1) Then
                Dim iD_PREMIO As Integer = CType(Me.gdDatos.SelectedItem, PREMIO).ID_PREMIO
                Dim main As Main = CType(Application.Current.MainWindow, Maraton.Admin.UI.Main)
                main.contenido.Navigate(New VerPremioUI(iD_PREMIO))
            Else
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnNuevo.Click
        Try
            CType(Application.Current.MainWindow, Maraton.Admin.UI.Main).contenido.Navigate(New CrearPremioUI)
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub
End Class
End Namespace
