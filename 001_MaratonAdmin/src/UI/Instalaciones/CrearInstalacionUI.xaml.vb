' A WPF page that gathers a facility's name, description, optional end date, centre and optional
' image and saves them through ControladorInstalacion. The required-field properties validate on
' read: each marks its label and control and throws RequiredFieldException when empty, so reading
' them inside btnGuardar_Click also aborts the save. The image picked in btnInstalacion_Click is
' previewed, and its path is kept in txtInstalacion so the file can be read again as bytes at save
' time. _ID_INSTALACION is set to 0 on load and copied from the entity after each save.
Imports System.IO
Imports System.Windows
Imports System.Windows.Media.Animation
Imports System.Windows.Controls.Primitives
Imports System.Windows.Media
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Exceptions

Namespace UI.Instalaciones
Partial Public Class CrearInstalacionUI
    Inherits System.Windows.Controls.Page
    ''' <summary>
    ''' Zero selects the insert branch in btnGuardar_Click (DS_USUALTA is set). Nonzero sets
    ''' ID_INSTALACION and DS_USUMOD instead, so a second save on this page takes the update branch.
    ''' </summary>
    Dim _ID_INSTALACION As Integer
#Region "Propiedades"

    Public ReadOnly Property Nombre As String
        Get
            If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                Validacion.MarcarCampos(lblNombre, txtNombre)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblNombre, txtNombre)
            Return txtNombre.Text
        End Get
    End Property

    Public ReadOnly Property Descripcion As String
        Get
            If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)
            Return txtDescripcion.Text
        End Get

    End Property

    ''' <summary>
    ''' An empty picker yields Nothing; other text is parsed with CDate. Setting Nothing writes the
    ''' resource prompt text instead of a date.
    ''' </summary>
    Public Property FecBaja As Nullable(Of Date)
        Get
            If String.IsNullOrWhiteSpace(dpFecBaja.Text) Then
                Return Nothing
            Else
                Return CDate(dpFecBaja.Text)
            End If
        End Get
        Set(value As Nullable(Of Date))
            If Not value.HasValue Then
                dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                dpFecBaja.Text = CDate(value).ToShortDateString
            End If
        End Set
    End Property

    Public ReadOnly Property Centro As Integer
        Get
            ' A selected value of 0 counts as no centre chosen.
            If cbCentro.SelectedValue.Equals(0) Then
                Validacion.MarcarCampos(lblCentro, cbCentro)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblCentro, cbCentro)
            Return CType(cbCentro.SelectedValue, Integer)
        End Get
    End Property

#End Region


    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
        Try
            Dim ctrl As New Controlador.ControladorInstalacion
            Dim instalacion As New INSTALACION
            With instalacion
                ' Nombre and Descripcion are read first, so a missing one throws before anything
                ' else is built. Centro is only read as the Guardar argument, after the image file
                ' has been read.
                .DS_TITULO = Nombre
                .DS_INSTALACION = Descripcion
                If _ID_INSTALACION = 0 Then
                    .DS_USUALTA = Utilidad.GetSession().DS_LOGIN
                Else
                    .ID_INSTALACION = _ID_INSTALACION
                    .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                End If

                .DT_FECBAJA = FecBaja
                ' Bytes are attached only while a preview is shown. After btnQuitarInstalacion
                ' clears it, OB_IMAGEN is left unset.
                If Not imgInstalacion.Source Is Nothing Then
                    Dim path As String = txtInstalacion.Text
                    Dim fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                    ' The upper bound is Length - 1, so the array holds exactly Length bytes; a
                    ' 1000-byte file gives indices 0 to 999.
                    Dim image(CInt(fs.Length) - 1) As Byte
                    fs.Read(image, 0, CInt(fs.Length))
                    fs.Close()
                    .OB_IMAGEN = image
                End If

            End With

            ctrl.Guardar(instalacion, Centro)
            Mensaje.MensajeInfo("msg_guardado_ok")
            ' Keeping the entity's ID here makes the next click take the update branch.
            _ID_INSTALACION = instalacion.ID_INSTALACION
        Catch ex As RequiredFieldException
            ' Only missing required fields reach the user; every other failure is only logged.
            Mensaje.MensajeError(ex.ToString())
        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub btnInstalacion_Click(sender As Object, e As RoutedEventArgs) Handles btnInstalacion.Click
        Try
            Dim diaOpenFile As New Microsoft.Win32.OpenFileDialog
            Dim bmp As New System.Windows.Media.Imaging.BitmapImage
            With diaOpenFile
                .Title = Utilidad.TITULO_DIALOG_IMG
                .Filter = Utilidad.EXTENSIONES_IMG
                If diaOpenFile.ShowDialog Then
                    Dim archivo As FileInfo = New FileInfo(.FileName)
                    ' 4194304 is 4 × 1024 × 1024 bytes. Larger files get a warning and leave the
                    ' current preview and path unchanged.
                    If (archivo.Length > 4194304) Then
                        Mensaje.MensajeWarn("msg_imagen_tamanyo")
                    Else
                        bmp.BeginInit()
                        bmp.UriSource = New Uri(.FileName)
                        bmp.EndInit()
                        imgInstalacion.Stretch = Media.Stretch.Fill
                        imgInstalacion.Source = bmp
                        ' The path is reread by btnGuardar_Click, so it must match the previewed
                        ' image.
                        txtInstalacion.Text = .FileName
                    End If
                End If
            End With
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub CrearInstalacionUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try
            ' Reset on every Loaded, so returning to the page starts a new record.
            _ID_INSTALACION = 0
            Dim ctrl As New Controlador.ControladorCentro
            ctrl.CargarCBCentros(Me.cbCentro, True)
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
        With CType(System.Windows.Application.Current.MainWindow, Main)
            ' If there is no history, the content is cleared and the main window's logo is shown
            ' instead.
            If .contenido.NavigationService.CanGoBack Then
                .contenido.NavigationService.GoBack()
            Else
                .contenido.Content = Nothing
                .logo.Visibility = Visibility.Visible
            End If
        End With
    End Sub


    Private Sub btnQuitarInstalacion_Click(sender As Object, e As RoutedEventArgs) Handles btnQuitarInstalacion.Click
        Try
            txtInstalacion.Text = String.Empty
            imgInstalacion.Source = Nothing
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub
End Class
End Namespace
