' Shows one comment record, chosen by its ID, and lets the user mark it inactive or active again.
' The ID is stored before InitializeComponent, and the Loaded handler then reads the record
' through ControladorComentario to fill the controls. Both status buttons call Guardar and then
' update the checkbox and drop date on screen without reloading the record.
Option Explicit On
Option Strict On
Imports Maraton.Admin.Controlador
Imports System.Windows.Controls.DatePicker
Imports System.Windows.Controls
Imports Maraton.Admin.UTIL

Namespace UI.Comentarios
''' <summary>
''' Interaction logic for VerComentarioUI.xaml
''' </summary>
Partial Public Class VerComentarioUI
    Inherits System.Windows.Controls.Page

    ''' <summary>
    ''' Set only in the constructor and read by the load handler and both status buttons.
    ''' </summary>
    Dim _iD_COMENTARIO As Integer

    Public Sub New(iD_COMENTARIO As Integer)
        _iD_COMENTARIO = iD_COMENTARIO
        Me.InitializeComponent()

    End Sub

    Private Sub VerComentarioUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded

        Try

            ' Errors while loading are logged, not rethrown, so the page stays open with whatever
            ' controls were already filled.
            Me.CargarRegistro()

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Volver a la anterior pantalla 
    ''' </summary>
    Private Sub btnVolver_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnVolver.Click

        ' The cast requires the application's main window to be a Main; any other window type
        ' makes CType throw.
        Dim frame As Frame = CType(Windows.Application.Current.MainWindow, Main).contenido

        'Volver
        If frame.NavigationService.CanGoBack Then
            frame.NavigationService.GoBack()
        Else
            ' With no navigation history, the frame is emptied and the main window's logo is shown
            ' instead.
            frame.Content = Nothing
            CType(Windows.Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
        End If

    End Sub

    ''' <summary>
    ''' Funcionalidad Baja 
    ''' </summary>
    Private Sub btnBaja_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnBaja.Click

        Try

            'Inactivar
            Dim ctrlComentario As New ControladorComentario
            ' True goes with showing the comment as inactive and stamping today's date as its drop
            ' date.
            ctrlComentario.Guardar(_iD_COMENTARIO, True)

            chbActivo.IsChecked = False
            dpFecBaja.Text = Now().ToShortDateString()

            Mensaje.MensajeInfo("msg_guardado_ok", "", "")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub btnValidar_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnValidar.Click

        Try

            Dim ctrlComentario As New ControladorComentario
            ' False goes with marking the comment active and clearing its drop date.
            ctrlComentario.Guardar(_iD_COMENTARIO, False)

            chbActivo.IsChecked = True
            dpFecBaja.Text = String.Empty

            Mensaje.MensajeInfo("msg_guardado_ok", "", "")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Carga de datos en Ventana
    ''' </summary>
    Private Sub CargarRegistro()

        Try
            Dim ctrlComentario As New ControladorComentario
            Dim objComentario As New COMENTARIO

            objComentario = ctrlComentario.LoadByPK(_iD_COMENTARIO)

            With objComentario


                chbActivo.IsChecked = CType(.BO_ACTIVO, Boolean)
                txtComentario.Text = .DS_COMENTARIO
                dpFecBaja.Text = .DT_FECBAJA.ToString()


                dpFecha.Text = .DT_FECHA.ToString()
                ' VB's & treats Nothing as an empty string, so names "Ana", "Ruiz" and Nothing
                ' give "Ana Ruiz ".
                txtUsuario.Text = .USUARIO.DS_NOMBRE & " " & .USUARIO.DS_APELLIDO1 & " " & .USUARIO.DS_APELLIDO2

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

End Class
End Namespace
