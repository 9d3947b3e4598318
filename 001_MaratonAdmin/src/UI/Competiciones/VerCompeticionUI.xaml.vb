' A page that shows one competition, read-only, for the ID given to its constructor. When the page
' loads, it asks the competition controller for that record and fills the title, description, date
' and route fields, and any load error is logged. Its buttons act on the main window's content
' frame: go back, open the edit page, or open the sponsors page, passing the same ID.
Imports System.Windows

Namespace UI.Competiciones
Public Class VerCompeticionUI

    ''' <summary>
    ''' Set once in the constructor and used by the load and by both forward navigations.
    ''' </summary>
    Private _iD_COMPETICION As Integer

    Public Sub New(iD_COMPETICION As Integer)
        _iD_COMPETICION = iD_COMPETICION
        InitializeComponent()
    End Sub


    Private Sub CargarRegistro()
        Try

            Dim controlador As New Controlador.ControladorCompeticion

            Dim compe As New COMPETICION
            ' The controller's result replaces the empty instance created above.
            compe = controlador.LoadByPK(_iD_COMPETICION)

            With compe
                Me.txtNombre.Text = .DS_TITULO
                Me.txtDescripcion.Text = .DS_COMPETICION
                Me.dpFecha.Text = .DT_FECHA.ToString
                ' When the competition has no route, the route box keeps whatever text it already
                ' had.
                If Not IsNothing(.OB_RECORRIDO) Then
                    'recupero el recorrido
                    Me.txtRecorrido.Text = UTIL.Mensaje.MensajeResource("msg_recorrido_cargado")
                End If

            End With

        Catch ex As Exception
            ' Rethrown to the Loaded handler, which logs it.
            Throw ex
        End Try
    End Sub

    Private Sub VerCompeticionUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try
            CargarRegistro()
        Catch ex As Exception
            UTIL.Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
        ' The cast throws if the main window is not of type Main.
        Dim vMain = CType(Application.Current.MainWindow, Main)
        Dim contenido = vMain.contenido
        ' With no back history, the frame is emptied and the logo is shown again.
        If contenido.NavigationService.CanGoBack Then
            contenido.NavigationService.GoBack()
        Else
            'limpio el frame
            contenido.Content = Nothing
            'muestro el logo
            vMain.logo.Visibility = Windows.Visibility.Visible
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
        Try
            Dim vMain = CType(Application.Current.MainWindow, Main)
            Dim contenido = vMain.contenido
            Dim modificar As New ModificarCompeticionUI(_iD_COMPETICION)
            contenido.Navigate(modificar)
        Catch ex As Exception
            UTIL.Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnPatrocinador_Click(sender As Object, e As RoutedEventArgs) Handles btnPatrocinador.Click
        Try
            Dim vMain = CType(Application.Current.MainWindow, Main)
            Dim contenido = vMain.contenido
            Dim consultarPatro As New ConsultarCompPatroUI(_iD_COMPETICION)
            contenido.Navigate(consultarPatro)
        Catch ex As Exception
            UTIL.Log.LogError(ex)
        End Try
    End Sub

End Class
End Namespace
