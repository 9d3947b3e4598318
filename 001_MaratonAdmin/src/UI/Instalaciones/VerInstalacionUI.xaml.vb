' Shows a single installation record in a WPF page and lets the user move on to its edit page or
' leave. The constructor stores the installation key. The Loaded handler fills the centre combo
' first and then calls CargarRegistro, which loads the record through ControladorInstalacion and
' copies its fields and stored image into the controls. Loading errors rise out of CargarRegistro
' and are logged by the Loaded handler.
Imports System.IO
Imports System.Drawing.Imaging
Imports Maraton.Admin.Controlador
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

Namespace UI.Instalaciones

    Public Class VerInstalacionUI
        ''' <summary>
        ''' Key received by the constructor, used both to load the record and to open the edit page.
        ''' </summary>
        Dim _iD_INSTALACION As Integer

        Public Sub New(ID_INSTALACION As Integer)
            Me._iD_INSTALACION = ID_INSTALACION
            InitializeComponent()
        End Sub

        Private Sub CargarRegistro()
            Try
                Dim ctrlInstalacion As New ControladorInstalacion
                Dim objInstalacion As New INSTALACION

                objInstalacion = ctrlInstalacion.LoadByPK(Me._iD_INSTALACION)
                With objInstalacion

                    txtNombre.Text = .DS_TITULO
                    txtDescripcion.Text = .DS_INSTALACION
                    dpFecBaja.Text = .DT_FECBAJA.ToString
                    ' This selection only matches if cbCentro already holds its items, which is
                    ' why the Loaded handler fills it first.
                    cbCentro.SelectedValue = .CENTROReference.Value.ID_CENTRO

                    If .OB_IMAGEN Is Nothing Then
                        imgInstalacion.Source = Nothing
                    Else
                        'Convirtiendo de VARBINARY a BMP

                        ' Or Else: Cargamos la imagen del Array
                        Dim DATA As Byte() = .OB_IMAGEN
                        Dim msDatos As New MemoryStream()
                        msDatos.Write(DATA, 0, DATA.Length)
                        ' Write leaves the position at the end, so the stream is rewound for
                        ' FromStream to read the image from its first byte.
                        msDatos.Position = 0
                        ' Ahora que tenemos el Stream, pasamos cargamos la imagen
                        Dim IMAGEN As System.Drawing.Image = System.Drawing.Image.FromStream(msDatos)
                        ' Y finalmente a BITMAPIMAGE
                        Dim BITMAP As New BitmapImage
                        BITMAP.BeginInit()
                        Dim msBmp As New MemoryStream()
                        ' Re-encoding as BMP into a separate stream lets the System.Drawing image
                        ' be disposed here, while the BitmapImage reads from msBmp once it is
                        ' rewound.
                        IMAGEN.Save(msBmp, System.Drawing.Imaging.ImageFormat.Bmp)
                        IMAGEN.Dispose()
                        msBmp.Seek(0, SeekOrigin.Begin)
                        BITMAP.StreamSource = msBmp
                        BITMAP.EndInit()
                        imgInstalacion.Source = BITMAP
                    End If

                End With

            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private Sub VerInstalacionUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
            Try
                Dim ctrlCentro As New ControladorCentro
                ctrlCentro.CargarCBCentros(Me.cbCentro, False)

                ' Cargamos los datos de la Instalación
                CargarRegistro()
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try

        End Sub

        Private Sub btnModificar_Click(sender As Object, e As RoutedEventArgs) Handles btnModificar.Click
            Try
                DirectCast(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarInstalacionUI(Me._iD_INSTALACION))
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            Dim contenido As Frame = DirectCast(Application.Current.MainWindow, Main).contenido
            If contenido.NavigationService.CanGoBack Then
                contenido.NavigationService.GoBack()
            Else
                ' When there is no history to return to, the frame is emptied and the main
                ' window's logo is shown instead.
                contenido.Content = Nothing
                DirectCast(Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
            End If
        End Sub
    End Class
End Namespace
