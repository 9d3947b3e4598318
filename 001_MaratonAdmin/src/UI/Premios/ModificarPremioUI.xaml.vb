' Edits one prize record. On Loaded it reads the record by the id passed to the constructor and
' fills the name, description and date fields and the image preview. The Nombre, Descripcion and
' Fecha getters also validate their fields, so reading them during save can stop the save with
' RequiredFieldException. The image buttons set txtPremio and imgPremio, and btnGuardar reads both
' to decide what image data to send. Volver goes back in the main window's content frame.
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL
Imports System.IO
Imports System.Windows
Imports Microsoft.Win32
Imports System.Windows.Media.Imaging
Imports System.Drawing
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UI


Namespace UI.Premios
''' <summary>
''' Lógica de interacción para ModificarPremioUI.xaml
''' </summary>
Partial Public Class ModificarPremioUI

    ''' <summary>
    ''' Primary key of the prize being edited; CargarRegistro reads that record and btnGuardar
    ''' writes it back.
    ''' </summary>
    Private _iD_PREMIO As Integer

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByVal iD_PREMIO As Integer)

        ' Stored before InitializeComponent so the id is already set when the Loaded handler calls
        ' CargarRegistro.
        _iD_PREMIO = iD_PREMIO

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()
    End Sub


    '--------------------------------------- PROPIEDADES ---------------------------------------'

    ''' <summary>
    ''' Nombre
    ''' </summary>
    Public Property Nombre As String
        Get
            ' A blank field gets marked and the getter throws. Save reads Nombre, then
            ' Descripcion, then Fecha, so each click marks only the first empty field.
            If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                Validacion.MarcarCampos(lblNombre, txtNombre)
                Throw New RequiredFieldException
            End If
            ' Removes the mark left by an earlier failed save once the field has a value.
            Validacion.DesmarcarCampos(lblNombre, txtNombre)
            Return txtNombre.Text
        End Get
        Set(ByVal value As String)
            txtNombre.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Descripcion
    ''' </summary>
    Public Property Descripcion As String
        Get
            If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)
            Return txtDescripcion.Text
        End Get
        Set(ByVal value As String)
            txtDescripcion.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Fecha
    ''' </summary>
    Public Property Fecha As Date?
        Get
            If String.IsNullOrWhiteSpace(dpFecha.Text) Then
                Validacion.MarcarCampos(lblFecha, dpFecha)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblFecha, dpFecha)
            ' Parsed with CDate under the current culture, the same culture the setter uses with
            ' ToShortDateString.
            Return CDate(dpFecha.Text)
        End Get
        Set(ByVal value As Date?)
            If Not value.HasValue Then
                ' With no date, the picker shows a resource prompt text instead of a date.
                dpFecha.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                dpFecha.Text = CDate(value).ToShortDateString
            End If
        End Set
    End Property


    '--------------------------------------- METODOS PRIVADOS ---------------------------------------'

    ''' <summary>
    ''' Carga el registro
    ''' </summary>
    Private Sub CargarRegistro()

        Try
            Dim controladoraPremio As New ControladorPremio
            Dim premioCargado As PREMIO = New PREMIO
            ' Replaces the empty PREMIO created above. Loading goes through the property setters,
            ' so no validation runs here.
            premioCargado = controladoraPremio.LoadByPK(_iD_PREMIO)

            With premioCargado
                Nombre = .DS_TITULO
                Descripcion = .DS_PREMIO
                Fecha = .DT_FECHA
                ' Stored bytes are decoded with System.Drawing and re-encoded as BMP into a second
                ' stream, because WPF's BitmapImage takes a stream source set between BeginInit
                ' and EndInit.
                If .OB_PREMIO IsNot Nothing Then
                    Dim byteImg As Byte() = .OB_PREMIO
                    Dim msDatos As New MemoryStream
                    msDatos.Write(byteImg, 0, byteImg.Length)
                    msDatos.Position = 0
                    Dim imagenConvertida As Image = System.Drawing.Image.FromStream(msDatos)

                    Dim image As BitmapImage = New BitmapImage()
                    image.BeginInit()

                    Dim ms As New MemoryStream
                    imagenConvertida.Save(ms, Imaging.ImageFormat.Bmp)
                    ' Once the BMP copy is in ms, the GDI image is no longer needed.
                    imagenConvertida.Dispose()
                    ms.Seek(0, SeekOrigin.Begin)
                    image.StreamSource = ms

                    image.EndInit()

                    imgPremio.Source = image

                End If
            End With

        Catch ex As Exception
            ' Passes the error on to the Loaded handler, which logs it.
            Throw ex
        End Try

    End Sub


    '--------------------------------------- METODOS eventos ---------------------------------------'

    ''' <summary>
    ''' Evento al pulsar en el boton guardar
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnGuardar.Click
        Try
            Dim controladoraPremio As New ControladorPremio
            Dim premio As New PREMIO

            With premio
                ' The id from the constructor tells Guardar which record to update.
                .ID_PREMIO = _iD_PREMIO
                .DS_TITULO = Nombre
                .DS_PREMIO = Descripcion
                ' Records the login of the current session user as the modifier.
                .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                ' Value is always present here, since the Fecha getter throws rather than return
                ' an empty date.
                .DT_FECHA = Fecha.Value
                ' cargar imagen
                If String.IsNullOrWhiteSpace(txtPremio.Text) Then
                    ' txtPremio only holds a path picked on this page. When it is empty, Nothing
                    ' keeps the stored image; with the image taken off by Quitar, an empty one removes it.
                    .OB_PREMIO = If(imgPremio.Source Is Nothing, New Byte() {}, Nothing)
                Else
                    ' Reads the whole chosen file. The array upper bound is Length - 1, so a
                    ' 1000-byte file gives indices 0 to 999.
                    Dim fs As New FileStream(txtPremio.Text, FileMode.Open, FileAccess.Read)

                    Dim blob(CInt(fs.Length) - 1) As Byte
                    fs.Read(blob, 0, System.Convert.ToInt32(fs.Length))
                    fs.Close()
                    .OB_PREMIO = blob
                End If
            End With

            ' The success message is shown only if Guardar returns without throwing.
            controladoraPremio.Guardar(premio)
            Mensaje.MensajeInfo("msg_guardado_ok", "", "")

        Catch ex As RequiredFieldException
            ' Missing-field errors get their own message; Log.LogError logs any other failure and shows msg_error.
            Mensaje.MensajeError(ex.ToString, "", "")
        Catch ex As Exception
            ' Capturamos la excepción y grabamos el error
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Al cargar el UserControl
    ''' </summary>
    Private Sub ModificarPremioUI_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Loaded
        Try
            ' Load errors are logged, and the page stays on screen with whatever fields were
            ' filled.
            CargarRegistro()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Al picar en añadir nuevo premio
    ''' </summary>
    Private Sub btnPremio_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnPremio.Click


        Try
            Dim ofd As OpenFileDialog = New OpenFileDialog
            Dim img As BitmapImage = New BitmapImage

            ofd.Title = Utilidad.TITULO_DIALOG_IMG
            ofd.Filter = Utilidad.EXTENSIONES_IMG

            ' ShowDialog returns a nullable Boolean, and both False and Nothing skip the block.
            If ofd.ShowDialog() Then
                Dim archivoSeleccionado As New FileInfo(ofd.FileName)
                ' Mirar tamanyo de archivo < 4 mb
                If archivoSeleccionado.Length > 4194304 Then
                    ' Files larger than 4 × 1024 × 1024 bytes are refused, and the current preview
                    ' and path stay as they were.
                    Mensaje.MensajeWarn("msg_imagen_tamanyo", "", "")
                    Return
                End If

                img.BeginInit()
                ' The preview is loaded from the file path. txtPremio keeps that path so save can
                ' read the bytes from it.
                img.UriSource = New Uri(ofd.FileName)
                img.EndInit()

                imgPremio.Stretch = System.Windows.Media.Stretch.Fill
                imgPremio.Source = img
                txtPremio.Text = ofd.FileName
            End If


        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Al picar en el boton volver
    ''' </summary>
    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        ' Goes back in the main window's contenido frame if there is history. Otherwise it empties
        ' the frame and shows the logo again.
        Dim main As Main = Application.Current.MainWindow
        With main.contenido
            If .NavigationService.CanGoBack Then
                .NavigationService.GoBack()
            Else
                .Content = Nothing
                main.logo.Visibility = Windows.Visibility.Visible
            End If
        End With
    End Sub

    ''' <summary>
    ''' Al quitar una foto de premio
    ''' </summary>
    Private Sub btnQuitarPremio_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnQuitarPremio.Click
        Try

            ' Clearing both the path and the preview is the state that save treats as a removed
            ' image.
            txtPremio.Text = String.Empty
            imgPremio.Source = Nothing
        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

End Class
End Namespace
