' WPF code-behind for a form that creates or updates a sponsor from a name, a description, an
' optional end date and an optional logo image, saving through ControladorPatrocinador. The id
' field links the handlers. Loaded resets it to zero, a save with zero records the creating user,
' and each successful save copies the entity's id back so that later saves can take the update
' branch. The logo path chosen in the picker is kept in txtLogotipo, and the file is read as bytes
' only at save time.
Imports Maraton.Admin.Controlador
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging
Imports Microsoft.Win32
Imports System.IO
Imports Maraton.Admin.Exceptions

Namespace UI.Patrocinadores
    Public Class CrearPatrocinadorUI

        ''' <summary>
        ''' Zero means the form is creating a sponsor. Any other value is sent as ID_PATROCINADOR
        ''' and makes the save record the modifying user.
        ''' </summary>
        Dim _iD_PATROCINADOR As Integer

#Region "Propiedades"
        ''' <summary>
        ''' Reading this property validates the field. Blank or whitespace text marks the label and
        ''' box and throws RequiredFieldException, so reading it in the save handler stops the save
        ''' before the controller is called.
        ''' </summary>
        Public ReadOnly Property Nombre As String
            Get
                If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                    UTIL.Validacion.MarcarCampos(lblNombre, txtNombre)
                    Throw New RequiredFieldException()
                Else
                    UTIL.Validacion.DesmarcarCampos(lblNombre, txtNombre)

                    Return txtNombre.Text
                End If
            End Get
        End Property

        ''' <summary>
        ''' Validates the same way as Nombre. It is read second, so a blank name is reported before
        ''' a blank description.
        ''' </summary>
        Public ReadOnly Property Descripcion As String
            Get
                If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                    UTIL.Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                    Throw New RequiredFieldException()
                Else
                    UTIL.Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)
                    Return txtDescripcion.Text
                End If
            End Get
        End Property

        ''' <summary>
        ''' Blank picker text gives Nothing. Other text is converted with CDate. Setting Nothing
        ''' writes a resource text into the picker instead of a date.
        ''' </summary>
        Public Property FecBaja As Date?
            Get
                If String.IsNullOrWhiteSpace(dpFecBaja.Text) Then
                    Return Nothing
                Else
                    Return CDate(dpFecBaja.Text)
                End If
            End Get
            Set(value As Date?)
                If Not value.HasValue Then
                    dpFecBaja.Text = UTIL.Mensaje.MensajeResource("label_seleccione_fecha")
                Else
                    dpFecBaja.Text = CDate(value).ToShortDateString()
                End If
            End Set
        End Property

#End Region

        Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
            Try

                Dim _controlador As New ControladorPatrocinador
                Dim _patrocinador As New PATROCINADOR

                With _patrocinador
                    .DS_TITULO = Nombre
                    .DS_PATROCINADOR = Descripcion

                    If _iD_PATROCINADOR = 0 Then
                        .DS_USUALTA = UTIL.Utilidad.GetSession.DS_LOGIN
                    Else
                        .ID_PATROCINADOR = _iD_PATROCINADOR
                        .DS_USUMOD = UTIL.Utilidad.GetSession.DS_LOGIN
                    End If

                    .DT_FECBAJA = FecBaja

                    ' The file is read only while a preview is shown. The remove-logo handler
                    ' clears both the preview and the path, so OB_LOGOTIPO is then left unset.
                    If Not imgLogotipo.Source Is Nothing Then
                        'convers imagen
                        Dim fs As FileStream = New FileStream(txtLogotipo.Text, FileMode.Open, FileAccess.Read)
                        ' The upper bound is length minus one, so a 1000-byte file gives a buffer
                        ' indexed 0 to 999.
                        Dim byData(CInt(fs.Length) - 1) As Byte
                        fs.Read(byData, 0, Convert.ToInt32(fs.Length))

                        fs.Close()
                        .OB_LOGOTIPO = byData
                    End If

                End With


                _controlador.Guardar(_patrocinador)

                UTIL.Mensaje.MensajeInfo("msg_guardado_ok")

                ' The id is read back after Guardar. When it is non-zero, the next click updates
                ' the same sponsor instead of adding another.
                _iD_PATROCINADOR = _patrocinador.ID_PATROCINADOR

            Catch ex As RequiredFieldException
                ' Validation failures show an error message. Any other exception is only logged.
                UTIL.Mensaje.MensajeError(ex.ToString)
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnLogotipo_Click(sender As Object, e As RoutedEventArgs) Handles btnLogotipo.Click
            Try
                Dim ofd As New OpenFileDialog
                Dim img As New BitmapImage

                ofd.Title = UTIL.Utilidad.TITULO_DIALOG_IMG
                ofd.Filter = UTIL.Utilidad.EXTENSIONES_IMG


                ' A file over 4194304 bytes (4 × 1024 × 1024) only raises a warning, and the
                ' current logo and path stay unchanged.
                If ofd.ShowDialog Then
                    'Si la imagen es mayor de 4MB
                    If (New System.IO.FileInfo(ofd.FileName).Length > 4194304) Then
                        UTIL.Mensaje.MensajeWarn("msg_imagen_tamanyo")
                    Else

                        ' UriSource must be set between BeginInit and EndInit for the bitmap to
                        ' load from the chosen file.
                        img.BeginInit()
                        img.UriSource = New Uri(ofd.FileName)
                        img.EndInit()
                        'asignamos imagen al Control de imagen


                        imgLogotipo.Stretch = Media.Stretch.Fill
                        imgLogotipo.Source = img

                        txtLogotipo.Text = ofd.FileName

                    End If
                End If

            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub


        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            Dim contentFrame As Frame = CType(Application.Current.MainWindow, Main).contenido

            ' With no navigation history, the frame is emptied and the main window's logo is shown
            ' again.
            If contentFrame.NavigationService.CanGoBack Then
                contentFrame.NavigationService.GoBack()
            Else
                contentFrame.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
            End If
        End Sub

        Private Sub btnQuitarLogotipo_Click(sender As Object, e As RoutedEventArgs) Handles btnQuitarLogotipo.Click
            Try
                txtLogotipo.Text = String.Empty

                imgLogotipo.Source = Nothing
            Catch ex As Exception
                UTIL.Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Each load starts the form in create mode, whatever id an earlier save left.
        ''' </summary>
        Private Sub CrearPatrocinadorUI_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
            _iD_PATROCINADOR = 0
        End Sub

    End Class
End Namespace
