' A WPF page for creating or editing a prize. The Nombre, Descripcion and Fecha properties check
' their input controls: an empty field is highlighted and a RequiredFieldException is thrown,
' otherwise the highlight is cleared. The save handler reads these properties to build a PREMIO,
' which it passes to ControladorPremio. The chosen image is shown as a preview and its path is
' kept in txtPremio, and the file is only read into bytes at save time. _iD_PREMIO decides whether
' a save inserts a new record or updates an existing one.
Imports System.IO

Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

Imports Microsoft.Win32

Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL

Namespace UI.Premios

''' <summary>
''' Interaction logic for CrearPremioUI.xaml
''' </summary>
Partial Public Class CrearPremioUI

    ''' <summary>
    ''' Zero means a new record. The page sets it to zero on Loaded and copies it from the saved
    ''' entity after each successful save.
    ''' </summary>
    Private _iD_PREMIO As Integer

#Region "Properties"
    ''' <summary>
    ''' Reading this getter changes the UI highlight and can throw, so callers must be ready to
    ''' catch RequiredFieldException.
    ''' </summary>
    Public ReadOnly Property Nombre As String
        Get
            If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                MarcarCampos(lblNombre, txtNombre)
                Throw New RequiredFieldException()
            End If
            DesmarcarCampos(lblNombre, txtNombre)
            Return txtNombre.Text
        End Get
    End Property

    Public ReadOnly Property Descripcion As String
        Get
            If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                MarcarCampos(lblDescripcion, txtDescripcion)
                Throw New RequiredFieldException()
            End If
            DesmarcarCampos(lblDescripcion, txtDescripcion)
            Return txtDescripcion.Text
        End Get
    End Property

    ''' <summary>
    ''' The getter parses the picker text with CDate, so it follows the current culture's date
    ''' format. The setter writes a prompt message instead of clearing the text when given no value.
    ''' </summary>
    Public Property Fecha As Nullable(Of DateTime)
        Get
            If String.IsNullOrWhiteSpace(dpFecha.Text) Then
                MarcarCampos(lblFecha, dpFecha)
                Throw New RequiredFieldException()
            End If
            DesmarcarCampos(lblFecha, dpFecha)
            Return CDate(dpFecha.Text)
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Si la fecha no tiene valor se muestra el mensaje para que el usuario seleccione una fecha en el campo
            If Not value.HasValue Then
                dpFecha.Text = MensajeResource("label_seleccione_fecha")
            Else
                dpFecha.Text = value.Value.ToShortDateString()
            End If
        End Set
    End Property

#End Region

#Region "Events"
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnGuardar.Click

        Try

            Dim contPremio As New ControladorPremio()

            Dim premio As New PREMIO()
            With premio
                ' Validation runs in order Nombre, Descripcion, Fecha. The first blank field
                ' throws, and the fields after it keep their previous highlight state.
                .DS_TITULO = Nombre
                .DS_PREMIO = Descripcion
                ' With no ID, only the creating user is set. With an ID, the ID and the modifying
                ' user are set so the record is updated.
                If _iD_PREMIO = 0 Then
                    .DS_USUALTA = GetSession().DS_LOGIN
                Else
                    .ID_PREMIO = _iD_PREMIO
                    .DS_USUMOD = GetSession().DS_LOGIN
                End If
                .DT_FECHA = Fecha.Value

                ' The image bytes are only read when a preview is showing. After Quitar, OB_PREMIO
                ' is left unset.
                If imgPremio.Source IsNot Nothing Then
                    Dim fs As FileStream = New FileStream(txtPremio.Text, FileMode.Open, FileAccess.Read)
                    ' The upper bound is Length - 1, so a 1000-byte file gives indices 0 to 999.
                    Dim bytes(CInt(fs.Length) - 1) As Byte
                    fs.Read(bytes, 0, Convert.ToInt32(fs.Length))
                    fs.Close()
                    .OB_PREMIO = bytes
                End If
            End With

            contPremio.Guardar(premio)

            MensajeInfo("msg_guardado_ok", "", "")

            ' After this, the next click takes the update branch whenever the ID is non-zero.
            _iD_PREMIO = premio.ID_PREMIO

        Catch ex As RequiredFieldException
            ' Only validation failures are shown to the user. Any other exception is logged
            ' without a message.
            MensajeError(ex.ToString(), "", "")

        Catch ex As Exception
            LogError(ex)
        End Try

    End Sub

    Private Sub btnPremio_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnPremio.Click
        Try
            Dim dialog As New OpenFileDialog()
            Dim imgAux As New BitmapImage

            dialog.Title = TITULO_DIALOG_IMG
            dialog.Filter = EXTENSIONES_IMG

            If dialog.ShowDialog() Then
                Dim fi As New FileInfo(dialog.FileName)
                ' 4194304 bytes is 4 MiB. A larger file is rejected, and a file of exactly that
                ' size is accepted.
                If fi.Length > 4194304L Then
                    MensajeWarn("msg_imagen_tamanyo", "", "")
                Else
                    ' UriSource can only be set on a BitmapImage between BeginInit and EndInit.
                    imgAux.BeginInit()
                    imgAux.UriSource = New Uri(dialog.FileName)
                    imgAux.EndInit()

                    imgPremio.Stretch = Stretch.Fill
                    imgPremio.Source = imgAux
                    txtPremio.Text = dialog.FileName
                End If
            End If

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim contenido As Frame = DirectCast(Application.Current.MainWindow, Main).contenido
        ' If there is no history, the main frame is emptied and the main window's logo is shown
        ' again.
        If contenido.NavigationService.CanGoBack Then
            contenido.NavigationService.GoBack()
        Else
            contenido.Content = Nothing
            DirectCast(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
        End If
    End Sub

    Private Sub btnQuitarPremio_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnQuitarPremio.Click
        Try

            ' Clearing both the path and the preview makes the next save skip the image block.
            txtPremio.Text = String.Empty
            imgPremio.Source = Nothing

        Catch ex As Exception
            LogError(ex)
        End Try
    End Sub

    Private Sub CrearPremioUI_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles MyBase.Loaded
        ' Each time the page loads, it starts again in new-record mode.
        _iD_PREMIO = 0
    End Sub
#End Region

End Class
End Namespace
