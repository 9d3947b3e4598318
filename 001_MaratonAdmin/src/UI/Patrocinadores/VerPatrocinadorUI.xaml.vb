' Shows one sponsor record, read-only, for the ID passed to the constructor. When the page loads,
' it fetches the record through the controller and fills in the name, description, deactivation
' date and logo. Load errors are logged, not shown. Back steps back through the host frame's
' history, or clears the frame and shows the main window's logo when there is nothing to go back
' to. Modify opens the edit page for the same ID in that frame.
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL

Namespace UI.Patrocinadores
Public Class VerPatrocinadorUI

    ''' <summary>
    ''' Set once in the constructor; used both to load the record and to open the edit page.
    ''' </summary>
    Private _iD_PATROCINADOR As Integer

    Public Sub New(ByVal iD_PATROCINADOR As Integer)
        Me._iD_PATROCINADOR = iD_PATROCINADOR
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub CargarRegistro()
        Try
            Dim ctrlPatrocinador As New ControladorPatrocinador()
            Dim clsPatrocinador As New PATROCINADOR
            clsPatrocinador = ctrlPatrocinador.LoadByPK(Me._iD_PATROCINADOR)

            With clsPatrocinador
                Me.txtNombre.Text = .DS_TITULO
                Me.txtDescripcion.Text = .DS_PATROCINADOR
                Me.dpFecBaja.Text = .DT_FECBAJA.ToString()
                ' La imagen
                If .OB_LOGOTIPO IsNot Nothing Then
                    Dim bytes As Byte() = .OB_LOGOTIPO
                    ' Init a memory stream with our image data.
                    Dim msDatos As New System.IO.MemoryStream()
                    ' Writing leaves the stream position at the end, so it must be reset to 0
                    ' before FromStream reads it, or no image data would be found.
                    msDatos.Write(bytes, 0, bytes.Length)
                    msDatos.Position = 0
                    ' Create an image from the stream.
                    Dim image As Drawing.Image = System.Drawing.Image.FromStream(msDatos)
                    ' BitmapImage to hold the result.
                    Dim bi As New BitmapImage()
                    bi.BeginInit()
                    ' Save to image as bmp so the BitmapImage can understand the format.
                    Dim ms As New System.IO.MemoryStream()
                    ' The decoded image is re-encoded as BMP into a second stream, and the GDI
                    ' image is disposed once it has been copied.
                    image.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                    image.Dispose()
                    ' This stream is rewound and left open because it becomes the BitmapImage's
                    ' source, which is read from the start.
                    ms.Seek(0, SeekOrigin.Begin)
                    bi.StreamSource = ms
                    bi.EndInit()
                    ' Display the image.
                    Me.imgLogotipo.Source = bi
                Else
                    ' Clears any image left on the control when the record has no logo.
                    Me.imgLogotipo.Source = Nothing
                End If

            End With

        Catch ex As Exception
            ' Passed up to the Loaded handler, which logs it.
            Throw ex
        End Try
    End Sub

    Private Sub VerPatrocinadorUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded
        Try
            CargarRegistro()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim contenido As Frame = CType(Application.Current.MainWindow, Maraton.Admin.UI.Main).contenido
        ' With no history, as when this page was the first one shown in the frame, the frame is
        ' emptied and the main window's logo is shown again.
        If contenido.NavigationService.CanGoBack Then
            contenido.NavigationService.GoBack()
        Else
            contenido.Content = Nothing
            CType(Application.Current.MainWindow, Maraton.Admin.UI.Main).logo.Visibility = Windows.Visibility.Visible
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnModificar.Click
        ' Opens the edit page for this record in the main window's frame, so Back from there
        ' returns here.
        CType(Application.Current.MainWindow, Maraton.Admin.UI.Main).contenido.Navigate(New ModificarPatrocinadorUI(Me._iD_PATROCINADOR))
    End Sub

End Class
End Namespace
