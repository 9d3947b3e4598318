' Shows one prize record read-only, loading it when the page raises Loaded from the id given to
' the constructor. The stored image bytes are decoded with System.Drawing, re-encoded as BMP and
' handed to a WPF BitmapImage for the image control. Load errors are rethrown to the Loaded
' handler, which logs them. The back button uses the main window's frame history, and the modify
' button opens the edit page for the same id.
Imports System.IO
Imports System.Drawing

Namespace UI.Premios

    Partial Public Class VerPremioUI

        Private _iD_PREMIO As Integer

        Public Sub New(ByVal iD_PREMIO As Integer)
            MyBase.New()
            ' The id is stored before InitializeComponent so it is already set when the Loaded
            ' handler calls CargarRegistro.
            _iD_PREMIO = iD_PREMIO
            InitializeComponent()
        End Sub

        Private Sub CargarRegistro()
            Try
                Dim cont As New Controlador.ControladorPremio
                Dim registro As New PREMIO
                ' The record returned by the controller replaces the empty PREMIO created above.
                registro = cont.LoadByPK(_iD_PREMIO)

                With registro
                    txtNombre.Text = .DS_TITULO
                    txtDescripcion.Text = .DS_PREMIO
                    dpFecha.Text = .DT_FECHA.ToString
                    ' A record with no image bytes leaves the image control empty.
                    If .OB_PREMIO Is Nothing Then
                        imgPremio.Source = Nothing
                    Else
                        Dim byteImagen As Byte() = .OB_PREMIO
                        Dim ms As New System.IO.MemoryStream()
                        ms.Write(byteImagen, 0, byteImagen.Length)
                        ms.Position = 0
                        ' GDI+ decodes the stored bytes so that any format it can read is
                        ' accepted, and the BMP copy saved below is what WPF reads.
                        Dim image As Drawing.Image = Drawing.Image.FromStream(ms)
                        Dim bitmapImage As New System.Windows.Media.Imaging.BitmapImage
                        bitmapImage.BeginInit()
                        Dim memoryStream As New System.IO.MemoryStream()
                        image.Save(memoryStream, System.Drawing.Imaging.ImageFormat.Bmp)
                        ' The GDI+ image can be disposed here because the BMP copy in memoryStream
                        ' now holds the pixels.
                        image.Dispose()
                        ' Save leaves the stream at its end, so it is rewound before BitmapImage
                        ' reads it in EndInit.
                        memoryStream.Seek(0, System.IO.SeekOrigin.Begin)
                        bitmapImage.StreamSource = memoryStream
                        bitmapImage.EndInit()
                        imgPremio.Source = bitmapImage
                    End If
                End With

            Catch ex As Exception
                ' The exception goes up to VerPremioUI_Loaded, where it is logged.
                Throw ex
            End Try
        End Sub


        Private Sub VerPremioUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded
            Try
                CargarRegistro()
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
            Dim frame As System.Windows.Controls.Frame = CType(Application.Current.MainWindow, Main).contenido

            ' With no history, the frame is cleared and the main window's logo is shown again.
            If (frame.NavigationService.CanGoBack) Then
                frame.NavigationService.GoBack()
            Else
                frame.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
            End If
        End Sub

        Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
            CType(Application.Current.MainWindow, Main).contenido.Navigate(New ModificarPremioUI(_iD_PREMIO))
        End Sub

    End Class

End Namespace
