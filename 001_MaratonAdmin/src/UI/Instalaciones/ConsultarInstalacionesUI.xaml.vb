' Shows a searchable grid of installations and sends the user to the create, view or modify pages.
' When the page loads it fills the centre combo first and then binds the grid. After that, every
' edit to the name box and every change of centre reloads the grid through BindGrid, using both
' filters together. The view and modify actions need exactly one selected row, whose
' ID_INSTALACION is passed to the next page. The next page is opened in the main window's
' contenido frame. Each event handler logs its own errors instead of letting them escape.
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Controlador

Namespace UI.Instalaciones
Public Class ConsultarInstalacionesUI


#Region "Metodos Modulares"

    ''' <summary>
    ''' Queries with the current name text and centre. CInt turns a missing SelectedValue (Nothing)
    ''' into 0, so an empty combo still yields a number.
    ''' </summary>
    Private Sub BindGrid()

        Try
            ' Se obtienen las instalaciones filtradas por lo seleccionado en la busqueda
            Dim oController As New ControladorInstalacion
            Me.gdDatos.ItemsSource = oController.LoadByFilter(Me.txtNombre.Text, CInt(Me.cbCentro.SelectedValue))

        Catch ex As Exception
            ' Rethrown so the calling event handler logs the error; BindGrid itself handles
            ' nothing.
            Throw ex
        End Try

    End Sub

#End Region

#Region "Eventos"

#Region "Eventos Pagina"

    Private Sub ConsultarInstalacionesUI_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Loaded

        Try
            ' Carga de centros
            Dim ctrlCentro As New ControladorCentro
            ' Centres are loaded before the grid so the centre filter has a value when BindGrid
            ' first runs.
            ctrlCentro.CargarCBCentros(Me.cbCentro, False)

            ' Carga de grid 
            BindGrid()

        Catch ex As Exception
            ' A failed load is only logged, and the page stays open with whatever controls were
            ' filled.
            Log.LogError(ex)
        End Try

    End Sub

#End Region

#Region "Eventos Busqueda Controles"

    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles txtNombre.TextChanged

        Try
            ' Runs a new query on every text change, so each keystroke reloads the grid.
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub cbCentro_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles cbCentro.SelectionChanged

        Try
            ' The centre filter is reapplied together with the current name text.
            BindGrid()
        Catch ex As Exception
            Log.LogError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' The selected row is cast to INSTALACION to get the ID that the modify page is built with.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnModificar.Click

        Try
            'Se validad que solo haya seleccionado un registro
            If Me.gdDatos.SelectedItems.Count <> 1 Then
                ' The count check rejects both an empty selection and a selection of several rows
                ' with the same warning.
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else

                'Se obtiene el ID
                Dim oID As Integer = CType(Me.gdDatos.SelectedItem, INSTALACION).ID_INSTALACION

                '' Navega hacia modificar
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarInstalacionUI(oID))

            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub btnVer_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVer.Click

        Try
            'Se validad que solo haya seleccionado un registro
            If Me.gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else

                'Se obtiene el ID
                Dim oID As Integer = CType(Me.gdDatos.SelectedItem, INSTALACION).ID_INSTALACION

                ' Navega hacia ver
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerInstalacionUI(oID))

            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as the view button, including the single-row check.
    ''' </summary>
    Private Sub gdDatos_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick

        Try
            'Se validad que solo haya seleccionado un registro
            If Me.gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else

                'Se obtiene el ID
                Dim oID As Integer = CType(Me.gdDatos.SelectedItem, INSTALACION).ID_INSTALACION

                ' Navega hacia ver
                CType(Application.Current.MainWindow, Main).contenido.Navigate(New VerInstalacionUI(oID))

            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub


#End Region

#Region "Eventos botones"


    ''' <summary>
    ''' The create page gets no ID because no row is needed.
    ''' </summary>
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnNuevo.Click

        Try

            'Navegando hacia crear
            CType(Application.Current.MainWindow, Main).contenido.Navigate(New CrearInstalacionUI())

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
