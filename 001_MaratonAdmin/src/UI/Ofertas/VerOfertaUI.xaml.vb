' Shows one offer read-only. On load it fills the centre combo and copies the stored title,
' description, end date and centre straight into the controls, logging any error. The modify
' button opens the edit page for the same id in the main window's frame. The back button goes back
' in that frame or, with no history, clears it and shows the logo.
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL

Namespace UI.Ofertas
''' <summary>
''' Interaction logic for VerOfertaUI.xaml
''' </summary>
Partial Public Class VerOfertaUI

    Private _iD_OFERTA As Integer
    Public Sub New(ByVal iD_OFERTA As Integer)

        ' This call is required by the designer.
        Me._iD_OFERTA = iD_OFERTA

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CargarRegistro()
        Try
            Dim controlador As New ControladorOferta
            Dim registro As New OFERTA

            registro = controlador.LoadByPK(_iD_OFERTA)
            With registro
                Me.txtNombre.Text = .DS_TITULO
                Me.txtDescripcion.Text = .DS_OFERTA
                ' Nullable ToString gives an empty string when there is no end date, so the picker
                ' shows blank text, unlike the edit form's placeholder.
                Me.dpFecBaja.Text = .DT_FECBAJA.ToString
                ' The centre is set directly by id, with no check that the combo lists it.
                Me.cbCentro.SelectedValue = .CENTROReference.Value.ID_CENTRO
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub VerOfertaUI_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Loaded
        Try
            Dim ctrlCentro As New ControladorCentro()

            ' Loaded before CargarRegistro so the stored centre id can be selected; this passes
            ' False where the edit form passes True.
            ctrlCentro.CargarCBCentros(Me.cbCentro, False)

            CargarRegistro()
        Catch ex As Exception
            Maraton.Admin.UTIL.Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim contenido As Frame = CType(System.Windows.Application.Current.MainWindow, Main).contenido
        Dim logo As Image = CType(System.Windows.Application.Current.MainWindow, Main).logo
        If contenido.NavigationService.CanGoBack Then
            contenido.NavigationService.GoBack()
        Else
            contenido.Content = Nothing
            logo.Visibility = Visibility.Visible
        End If
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
        Try
            CType(System.Windows.Application.Current.MainWindow, Main).contenido.Navigate(New ModificarOfertaUI(_iD_OFERTA))
        Catch ex As Exception
            Maraton.Admin.UTIL.Log.LogError(ex)
        End Try
    End Sub
End Class
End Namespace
