' Lists the sponsors linked to one competition, filtered by the name typed in txtNombre, and opens
' a read-only sponsor view for the chosen row. The constructor stores the competition id before
' InitializeComponent, so it is already set when Loaded shows the competition title and fills the
' grid. Each text change fills the grid again. Viewing needs exactly one selected row, and
' btnVolver leaves the page through the main window's frame history.
Imports System.Windows.Controls
Imports Maraton.Admin.UTIL

Namespace UI.Competiciones
Public Class ConsultarCompPatroUI

    ''' <summary>
    ''' Set once in the constructor and read by Loaded and BindGrid; every query on this page is
    ''' scoped to this competition.
    ''' </summary>
    Private _iD_COMPETICION As Integer

    Public Sub New(iD_COMPETICION As Integer)

        _iD_COMPETICION = iD_COMPETICION
        InitializeComponent()
    End Sub

    Private Sub BindGrid()
        Try
            Dim dao As New Controlador.ControladorPatrocinador()
            ' The query takes the current textbox text plus the competition id, so each keystroke
            ' filters again; errors pass up to the calling handler, which logs them.
            gdDatos.ItemsSource = dao.LoadByFilterCompAsoc(txtNombre.Text, _iD_COMPETICION)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ConsultarCompPatroUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded
        Try
            Dim dao As New Controlador.ControladorCompeticion()
            ' The title lookup runs before the grid bind, so if it throws, the grid stays empty
            ' until the text changes.
            lblCompeticion.Content = dao.LoadByPK(_iD_COMPETICION).DS_TITULO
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

    Private Sub btnVer_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVer.Click
        Try
            ' With zero or several rows selected, a warning is shown by message key and no
            ' navigation happens.
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                ' The cast assumes the rows are VW_PATROCINADOR_COMPETICION items, as bound by
                ' BindGrid.
                Dim cod As Integer = CType(gdDatos.SelectedItem, VW_PATROCINADOR_COMPETICION).ID_PATROCINADOR
                Dim verPatrocinador As New Patrocinadores.VerPatrocinadorUI(cod)
                ' Disabling btnModificar keeps the sponsor view read-only when it is reached from
                ' this list.
                verPatrocinador.btnModificar.IsEnabled = False
                Dim vMain As Main = System.Windows.Application.Current.MainWindow
                vMain.contenido.Navigate(verPatrocinador)
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click follows the same selection check and navigation as btnVer_Click.
    ''' </summary>
    Private Sub gdDatos_MouseDoubleClick(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatos.MouseDoubleClick
        Try
            If gdDatos.SelectedItems.Count <> 1 Then
                Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
            Else
                Dim cod As Integer = CType(gdDatos.SelectedItem, VW_PATROCINADOR_COMPETICION).ID_PATROCINADOR
                Dim verPatrocinador As New Patrocinadores.VerPatrocinadorUI(cod)
                verPatrocinador.btnModificar.IsEnabled = False
                Dim vMain As Main = System.Windows.Application.Current.MainWindow
                vMain.contenido.Navigate(verPatrocinador)
            End If
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim fra_contenido As Frame = CType(System.Windows.Application.Current.MainWindow, Main).contenido
        ' The page returns to the previous page in the main frame's history; with no history it
        ' empties the frame and shows the main window's logo instead.
        If (fra_contenido.NavigationService.CanGoBack) Then
            fra_contenido.NavigationService.GoBack()
        Else
            fra_contenido.Content = Nothing
            CType(System.Windows.Application.Current.MainWindow, Main).logo.Visibility = System.Windows.Visibility.Visible
        End If
    End Sub
End Class
End Namespace
