' Edits an existing sponsor record in a WPF page: the constructor stores the record key, the
' Loaded handler fills the form through ControladorPatrocinador.LoadByPK, and the save button
' builds a PATROCINADOR from the form's properties and hands it to Guardar. Reading Nombre or
' Descripcion also validates them: a blank field is marked and RequiredFieldException is thrown,
' which the save handler turns into an error message. The logo lives in two controls: imgLogotipo
' shows it and txtLogotipo holds the path of a newly picked file. The save handler reads both to
' decide whether to keep, replace or clear the stored bytes.
Imports System.IO
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL
Imports System.Windows
Imports System.Windows.Controls
Imports Microsoft.Win32

Namespace UI.Patrocinadores
    Partial Public Class ModificarPatrocinadorUI

#Region "PRIVADOS"

        ''' <summary>
        ''' Key of the record being edited. It is set once in the constructor and used both to load
        ''' the record and as its ID when saving.
        ''' </summary>
        Dim _iD_PATROCINADOR As Integer

#End Region

#Region "CONSTRUCTOR"

        Public Sub New(iD_PATROCINADOR As Integer)

            MyBase.New()
            ' Stored before InitializeComponent, so the key is already set when Loaded later calls
            ' CargarRegistro.
            Me._iD_PATROCINADOR = iD_PATROCINADOR
            Me.InitializeComponent()

        End Sub


#End Region

#Region "PROPIEDADES"

        Public Property Nombre As String
            Get
                ' The save handler reads Nombre before Descripcion. When both are blank, only the
                ' name field gets marked, because the throw here ends the save.
                If (String.IsNullOrWhiteSpace(Me.txtNombre.Text)) Then
                    Validacion.MarcarCampos(Me.lblNombre, Me.txtNombre)
                    Throw New RequiredFieldException
                Else
                    Validacion.DesmarcarCampos(Me.lblNombre, Me.txtNombre)
                End If
                Return Me.txtNombre.Text
            End Get
            Set(value As String)
                Me.txtNombre.Text = value
            End Set
        End Property

        Public Property Descripcion As String
            Get
                If (String.IsNullOrWhiteSpace(Me.txtDescripcion.Text)) Then
                    Validacion.MarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
                    Throw New RequiredFieldException
                Else
                    Validacion.DesmarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
                End If
                Return Me.txtDescripcion.Text
            End Get
            Set(value As String)
                Me.txtDescripcion.Text = value
            End Set
        End Property

        Public Property FecBaja As Date?
            Get
                ' An empty picker, or the placeholder the setter writes, means no end date.
                If (String.IsNullOrWhiteSpace(Me.dpFecBaja.Text)) OrElse Me.dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha") Then
                    Return Nothing
                Else
                    ' CDate parses the picker text in the current culture, which matches the
                    ' ToShortDateString format the setter writes.
                    Return CDate(Me.dpFecBaja.Text)
                End If
            End Get
            Set(value As Date?)
                If Not value.HasValue Then
                    Me.dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
                Else
                    Me.dpFecBaja.Text = CDate(value).ToShortDateString
                End If

            End Set
        End Property

#End Region

#Region "METODOS PRIVADOS"

        Private Sub CargarRegistro()
            Try
                Dim ctrl As New ControladorPatrocinador
                Dim entPatrocinador As New PATROCINADOR
                ' The loaded entity replaces the empty one created on the line above.
                entPatrocinador = ctrl.LoadByPK(_iD_PATROCINADOR)

                'Montamos los datos
                With entPatrocinador

                    ' The setters do no validation, so blank stored values load without an error
                    ' and are only caught on save.
                    Nombre = .DS_TITULO
                    Descripcion = .DS_PATROCINADOR
                    Me.FecBaja = .DT_FECBAJA

                    ' The stored bytes are decoded with System.Drawing and re-encoded as BMP in a
                    ' second stream, so any format System.Drawing can read is shown through a WPF
                    ' BitmapImage.
                    If (Not .OB_LOGOTIPO Is Nothing) Then
                        Dim datos() As Byte = .OB_LOGOTIPO
                        Dim ms = New MemoryStream()
                        ms.Write(datos, 0, datos.Length)
                        ms.Position = 0
                        Dim imagen = System.Drawing.Image.FromStream(ms)
                        Dim bmp = New BitmapImage()
                        bmp.BeginInit()

                        Dim msBmp As New System.IO.MemoryStream()
                        imagen.Save(msBmp, System.Drawing.Imaging.ImageFormat.Bmp)
                        imagen.Dispose()
                        ' Save leaves the stream position at the end. Rewinding lets EndInit read
                        ' the bitmap from the start rather than finding no data.
                        msBmp.Seek(0, System.IO.SeekOrigin.Begin)

                        bmp.StreamSource = msBmp
                        bmp.EndInit()
                        Me.imgLogotipo.Source = bmp
                    End If

                End With
            Catch ex As Exception
                ' Rethrown to the Loaded handler, which logs it and leaves the form partly or
                ' wholly empty.
                Throw ex
            End Try
        End Sub

#End Region

#Region "EVENTOS"

        Private Sub btnGuardar_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnGuardar.Click
            Try
                Dim ctrl As New ControladorPatrocinador
                Dim entPatrocinador As New PATROCINADOR

                With entPatrocinador
                    .ID_PATROCINADOR = _iD_PATROCINADOR
                    .DS_TITULO = Me.Nombre
                    .DS_PATROCINADOR = Me.Descripcion
                    .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                    .DT_FECBAJA = Me.FecBaja

                    ' txtLogotipo is filled only by the file picker. When it is empty, Nothing
                    ' keeps the stored logo; with the logo taken off by Quitar, an empty one removes it.
                    If String.IsNullOrWhiteSpace(Me.txtLogotipo.Text) Then
                        .OB_LOGOTIPO = If(Me.imgLogotipo.Source Is Nothing, New Byte() {}, Nothing)
                    Else
                        Dim myfilestream = New FileStream(Me.txtLogotipo.Text, FileMode.Open, FileAccess.Read)
                        ' A VB array bound is the last index, so a 2048-byte file gives New
                        ' Byte(2047), which is 2048 elements.
                        Dim buffer = New [Byte](CInt((myfilestream.Length)) - 1) {}
                        ' The file is read with a single Read call for its whole length.
                        myfilestream.Read(buffer, 0, Convert.ToInt32(myfilestream.Length))
                        myfilestream.Close()
                        .OB_LOGOTIPO = buffer
                    End If
                End With

                ' Reaching this point means both required fields passed their getter checks.
                ctrl.Guardar(entPatrocinador)

                Mensaje.MensajeInfo("msg_guardado_ok", "", "")

            Catch ex As RequiredFieldException
                ' Only missing required fields reach the user as an error dialog.
                Mensaje.MensajeError(ex.ToString(), "", "")

            Catch ex As Exception
                ' Any other failure, such as an unreadable logo file or a failed Guardar, is only
                ' logged and no message is shown.
                Log.LogError(ex)

            End Try
        End Sub

        Private Sub ModificarPatrocinadorUI_Loaded(sender As Object, e As System.EventArgs) Handles Me.Loaded
            Try
                CargarRegistro()


            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnLogotipo_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnLogotipo.Click
            Try
                Dim dlg As New OpenFileDialog()
                Dim bmp As New BitmapImage

                dlg.Title = Utilidad.TITULO_DIALOG_IMG
                dlg.Filter = Utilidad.EXTENSIONES_IMG

                If dlg.ShowDialog().GetValueOrDefault() Then
                    Dim fi As New FileInfo(dlg.FileName)
                    ' The limit is 4000 * 1024 = 4,096,000 bytes. A larger file is rejected and
                    ' the current image and path stay unchanged.
                    If fi.Length > 4000 * 1024 Then
                        Mensaje.MensajeWarn("msg_imagen_tamanyo")
                        Exit Sub
                    End If

                    bmp.BeginInit()
                    ' Only the preview is built here. The file is opened again from txtLogotipo
                    ' when the record is saved.
                    bmp.UriSource = New Uri(dlg.FileName)
                    bmp.EndInit()
                    ' Fill is set only for a picked image. A logo loaded by CargarRegistro keeps
                    ' the control's own Stretch setting.
                    Me.imgLogotipo.Stretch = System.Windows.Media.Stretch.Fill
                    Me.imgLogotipo.Source = bmp
                    Me.txtLogotipo.Text = dlg.FileName
                End If

            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnVolver.Click

            Dim frame = CType(Application.Current.MainWindow, Main).contenido

            ' Goes back through the frame's journal when possible. Otherwise it clears the frame
            ' and shows the main window's logo again.
            If (frame.NavigationService.CanGoBack) Then
                frame.NavigationService.GoBack()
            Else
                frame.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = System.Windows.Visibility.Visible
            End If

        End Sub

        Private Sub btnQuitarLogotipo_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles btnQuitarLogotipo.Click
            Try

                ' Clearing both the path and the image makes the next save send an empty byte
                ' array, which removes the stored logo.
                Me.txtLogotipo.Text = String.Empty
                Me.imgLogotipo.Source = Nothing

            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

#End Region

    End Class

End Namespace
