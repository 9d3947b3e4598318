' Detail page for one centre. The constructor keeps the centre id, and the Loaded handler uses
' CargarRegistro to fetch that record and fill the fields and map image. The buttons either open
' the edit page for the same id or leave through the main window's content frame. Load errors are
' rethrown by CargarRegistro and logged by the Loaded handler.
Imports System.Windows.Controls.Primitives
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL

Namespace UI.Centros


    Public Class VerCentroUI : Inherits System.Windows.Controls.Page
        Private _iD_CENTRO As Integer

        Public Sub New(iD_CENTRO As Integer)

            ' The id must be stored here because CargarRegistro reads it only later, when Loaded
            ' fires.
            _iD_CENTRO = iD_CENTRO

            InitializeComponent()
        End Sub
        Private Sub CargarRegistro()
            Try
                Dim dataManager As New ControladorCentro()
                Dim obj As New CENTRO()
                obj = dataManager.LoadByPK(Me._iD_CENTRO)
                With obj
                    txtNombre.Text = .DS_TITULO
                    txtDescripcion.Text = .DS_CENTRO
                    txtDireccion.Text = .DS_DIRECCION
                    txtTelefono.Text = .DS_TELEFONO
                    txtCorreo.Text = .DS_EMAIL
                    dpFecBaja.Text = .DT_FECBAJA.ToString()

                    ' The map image is requested only when both coordinates are present; otherwise
                    ' imgUbicacion keeps whatever source the XAML gives it.
                    If ( _
                        Not .GO_LATITUD Is Nothing And _
                        Not .GO_LONGITUD Is Nothing _
                    ) Then
                        imgUbicacion.Source = Google.ShowMapUsingLatLng(.GO_LATITUD, .GO_LONGITUD)
                    End If

                End With
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        Private Sub btnModificar_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
            CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarCentroUI(Me._iD_CENTRO))
        End Sub

        Private Sub VerCentroUI_Loaded(sender As System.Object, e As System.EventArgs) Handles MyBase.Loaded
            Try

                CargarRegistro()

            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        Private Sub btnVolver_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
            Dim frame = (CType(Application.Current.MainWindow, Main).contenido)
            ' With no earlier page in the history, the frame is emptied and the main window's logo
            ' is shown again as the home view.
            If frame.NavigationService.CanGoBack Then
                frame.NavigationService.GoBack()
            Else
                frame.Content = Nothing : CType(Application.Current.MainWindow, Main).logo.Visibility = System.Windows.Visibility.Visible
            End If

        End Sub
    End Class
End Namespace
