' Lets the user edit one existing installation record, chosen by the ID passed to the constructor.
' When the page loads, it fills the centre combo and then copies the stored record into the form
' through the property setters, decoding any stored picture for preview. The property getters
' double as validators: a blank required field marks its label and control and throws
' RequiredFieldException, which btnGuardar_Click reports to the user. Choosing, previewing and
' removing a picture only change txtInstalacion and imgInstalacion, and the save step reads those
' two controls to decide whether to send new bytes, an empty image or nothing.
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL
Imports System.Drawing
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media.Imaging

Namespace UI.Instalaciones

    Partial Public Class ModificarInstalacionUI
        Inherits Page

        ''' <summary>
        ''' Set once by the constructor; it is both the key used to load the record and the ID
        ''' written into the record being saved.
        ''' </summary>
        Private _iD_INSTALACION As Integer

        Public Sub New(iD_INSTALACION As Integer)
            MyBase.New()

            Me._iD_INSTALACION = iD_INSTALACION
            InitializeComponent()
        End Sub

#Region "Propiedades"

        Public Property Nombre() As String
            Get
                ' A getter that throws stops the caller at the first blank field, so later fields
                ' are not marked until the earlier ones are filled in.
                If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                    Validacion.MarcarCampos(lblNombre, txtNombre)
                    Throw New Maraton.Admin.Exceptions.RequiredFieldException
                Else
                    Validacion.DesmarcarCampos(lblNombre, txtNombre)
                    Return txtNombre.Text
                End If
            End Get
            Set(value As String)
                txtNombre.Text = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                    Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                    Throw New Maraton.Admin.Exceptions.RequiredFieldException
                Else
                    Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)
                    Return txtDescripcion.Text
                End If
            End Get
            Set(value As String)
                txtDescripcion.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Blank text, or the placeholder the setter writes, means there is no deactivation date.
        ''' Any other text is converted to a date using the current culture.
        ''' </summary>
        Public Property FecBaja() As Nullable(Of DateTime)
            Get
                If String.IsNullOrWhiteSpace(dpFecBaja.Text) OrElse dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha") Then
                    Return Nothing
                Else
                    Return dpFecBaja.Text
                End If
            End Get
            Set(value As Nullable(Of DateTime))
                If value Is Nothing Then
                    dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
                Else
                    ' Only the date is written, so any time part is lost: 15:30 on a given day
                    ' reads back through the getter as midnight of that day.
                    dpFecBaja.Text = CType(value, Date).ToShortDateString
                End If
            End Set
        End Property

        Public Property Centro() As Integer
            Get
                ' A selected value of 0 counts as no centre chosen.
                If cbCentro.SelectedValue.Equals(0) Then
                    Validacion.MarcarCampos(lblCentro, cbCentro)
                    Throw New Maraton.Admin.Exceptions.RequiredFieldException
                Else
                    Validacion.DesmarcarCampos(lblCentro, cbCentro)
                    Return cbCentro.SelectedValue
                End If
            End Get
            Set(value As Integer)
                cbCentro.SelectedValue = value
            End Set
        End Property

#End Region

        Private Sub CargarRegistro()
            Try
                Dim mi_controlador As New ControladorInstalacion
                Dim miInstalacion As New INSTALACION

                ' The empty INSTALACION created just above is replaced by the loaded record.
                miInstalacion = mi_controlador.LoadByPK(_iD_INSTALACION)

                With miInstalacion
                    Nombre = .DS_TITULO
                    Descripcion = .DS_INSTALACION
                    FecBaja = .DT_FECBAJA
                    'Carga el Centro de la instalacion... 
                    For Each itemCentro As CENTRO In cbCentro.Items
                        ' Centro is set only if the record's centre is among the combo items, so
                        ' the combo has to be filled before this runs; otherwise the combo keeps
                        ' its loaded selection.
                        If itemCentro.ID_CENTRO = .CENTROReference.Value.ID_CENTRO Then
                            Centro = .CENTROReference.Value.ID_CENTRO
                            Exit For
                        End If
                    Next

                    ' Metodo que carga imagen en el control imgInstalacion
                    If Not .OB_IMAGEN Is Nothing Then
                        ' The stored bytes are decoded with System.Drawing, re-encoded as BMP into
                        ' a second stream, and that stream feeds the WPF BitmapImage. This also
                        ' leaves imgInstalacion.Source non-null, which is how btnGuardar_Click
                        ' tells that the stored picture should be kept.
                        Dim arrearchivo As Byte() = .OB_IMAGEN
                        Dim ms As New MemoryStream()
                        ms.Write(arrearchivo, 0, arrearchivo.Length)
                        ms.Position = 0
                        Dim foto As System.Drawing.Image = System.Drawing.Bitmap.FromStream(ms)
                        Dim srcImg As New BitmapImage
                        srcImg.BeginInit()
                        Dim imgStream As New MemoryStream
                        foto.Save(imgStream, Imaging.ImageFormat.Bmp)
                        foto.Dispose()
                        imgStream.Seek(0, SeekOrigin.Begin)
                        srcImg.StreamSource = imgStream
                        srcImg.EndInit()
                        imgInstalacion.Source = srcImg

                    End If

                End With

            Catch ex As Exception
                ' The exception passes to ModificarInstalacionUI_Loaded, which logs it.
                Throw ex
            End Try
        End Sub

        Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
            Try
                Dim myControladorInstalacion As New ControladorInstalacion
                Dim miInstalacion As New INSTALACION

                With miInstalacion
                    ' A new object is built from the form instead of updating the loaded one, so
                    ' only the fields set here come from this page.
                    .ID_INSTALACION = _iD_INSTALACION
                    .DS_TITULO = Nombre
                    .DS_INSTALACION = Descripcion
                    ' The login of the current session is recorded as the one who modified the
                    ' record.
                    .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                    .DT_FECBAJA = FecBaja
                    'Guarda la imagen en binario en la BBDD..
                    If Not String.IsNullOrWhiteSpace(txtInstalacion.Text) Then
                        Dim oStream As FileStream
                        ' The file is read again at save time from the path stored in
                        ' txtInstalacion, so it must still be there when the user saves.
                        oStream = New FileStream(txtInstalacion.Text,
                                                 FileMode.Open,
                                                 FileAccess.Read)
                        'Cargar la imagen.
                        Dim bytBLOB(oStream.Length - 1) As Byte
                        oStream.Read(bytBLOB, 0, Convert.ToInt32(oStream.Length))
                        oStream.Close()
                        .OB_IMAGEN = bytBLOB
                    Else
                        ' No file chosen: Nothing keeps the stored picture; with the picture taken
                        ' off by Quitar, an empty image removes it.
                        .OB_IMAGEN = If(imgInstalacion.Source Is Nothing, New Byte() {}, Nothing)
                    End If
                End With

                ' Centro is evaluated only at this point, after the other getters have run and any
                ' chosen file has been read, so a missing centre is reported last.
                myControladorInstalacion.Guardar(miInstalacion, Centro)

                Mensaje.MensajeInfo("msg_guardado_ok", "", "")

            Catch ex As Maraton.Admin.Exceptions.RequiredFieldException
                ' The dialog shows the exception's full ToString text.
                Mensaje.MensajeError(ex.ToString, "", "")
            Catch ex As Exception
                ' Errors other than a missing required field are logged, and Log.LogError shows
                ' msg_error.
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub ModificarInstalacionUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
            Try
                Dim ctrlCentro As New ControladorCentro
                ' Must run before CargarRegistro, which searches cbCentro.Items for the record's
                ' centre.
                ctrlCentro.CargarCBCentros(cbCentro, True)
                CargarRegistro()
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnInstalacion_Click(sender As Object, e As RoutedEventArgs) Handles btnInstalacion.Click
            Try
                Dim openFileDialog As New Microsoft.Win32.OpenFileDialog

                openFileDialog.Title = Utilidad.TITULO_DIALOG_IMG
                openFileDialog.Filter = Utilidad.EXTENSIONES_IMG

                Dim userClickedOK As Boolean? = openFileDialog.ShowDialog

                If userClickedOK = True Then
                    'Verifica el tamaño de la imagen a insertar.
                    If New System.IO.FileInfo(openFileDialog.FileName).Length > 4194304L Then
                        Mensaje.MensajeWarn("msg_imagen_tamanyo", "", "")
                        Exit Sub
                    End If

                    Dim bmp As New BitmapImage
                    bmp.BeginInit()
                    ' The preview is loaded straight from the file URI. The bytes to be saved are
                    ' read only later, in btnGuardar_Click.
                    bmp.UriSource = New Uri(openFileDialog.FileName)
                    bmp.EndInit()
                    ' Fill is set only for a newly chosen picture; a picture loaded from the
                    ' record keeps the control's existing Stretch setting.
                    imgInstalacion.Stretch = System.Windows.Media.Stretch.Fill
                    imgInstalacion.Source = bmp
                    ' This path is the only thing btnGuardar_Click uses to decide whether to read
                    ' a new file.
                    txtInstalacion.Text = openFileDialog.FileName
                End If

            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            ' The page is hosted in the main window's contenido frame. When there is no back
            ' history, the frame is emptied and the logo is shown again.
            Dim marco As Frame = CType(Application.Current.MainWindow, Main).contenido
            If (marco.NavigationService.CanGoBack) Then
                marco.NavigationService.GoBack()
            Else
                marco.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
            End If
        End Sub

        Private Sub btnQuitarInstalacion_Click(sender As Object, e As RoutedEventArgs) Handles btnQuitarInstalacion.Click
            Try
                ' With both the path and the preview cleared, the next save sends an empty image
                ' instead of keeping the stored one.
                txtInstalacion.Text = String.Empty
                imgInstalacion.Source = Nothing
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

    End Class
End Namespace
