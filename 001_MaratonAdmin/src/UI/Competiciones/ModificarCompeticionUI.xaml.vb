Imports System.IO
Imports System.Text
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL
Imports Microsoft.Win32

Namespace UI.Competiciones

    Partial Public Class ModificarCompeticionUI

        Private _iD_COMPETICION As Integer


        ''' <summary>
        ''' Constructor
        ''' </summary>
        Sub New(iD_COMPETICION As Integer)
            ' Set before the page loads, because CargarRegistro reads it on Loaded.
            Me._iD_COMPETICION = iD_COMPETICION
            ' Llamada necesaria para diseñar el formulario.
            InitializeComponent()
        End Sub

#Region "Propiedades"
        ''' <summary>
        ''' Obtiene o establece el valor del campo Nombre.
        ''' En el "Get" se comprueban las reglas de negocio y se lanza una excepción en caso de no cumplirse.
        ''' </summary>
        Public Property Nombre() As String

            Get
                If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                    Validacion.MarcarCampos(lblNombre, txtNombre)
                    Throw New RequiredFieldException()
                Else
                    Validacion.DesmarcarCampos(lblNombre, txtNombre)
                End If

                Return txtNombre.Text
            End Get

            Set(ByVal value As String)
                txtNombre.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Obtiene o establece el valor del campo Descripcion.
        ''' En el "Get" se comprueban las reglas de negocio y se lanza una excepción en caso de no cumplirse.
        ''' </summary>
        Public Property Descripcion() As String

            Get
                If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                    Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                    Throw New RequiredFieldException()
                Else
                    Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)
                End If

                Return txtDescripcion.Text
            End Get

            Set(ByVal value As String)
                txtDescripcion.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Obtiene o establece el valor del campo Fecha.
        ''' En el "Get" se comprueban las reglas de negocio y se lanza una excepción en caso de no cumplirse.
        ''' </summary>
        Public Property Fecha() As Date?

            Get
                If String.IsNullOrWhiteSpace(dpFecha.Text) Then
                    Validacion.MarcarCampos(lblFecha, dpFecha)
                    Throw New RequiredFieldException()
                Else
                    Validacion.DesmarcarCampos(lblFecha, dpFecha)
                End If

                ' Parsed with the current culture, the same one ToShortDateString uses in the
                ' setter.
                Return CDate(dpFecha.Text)
            End Get

            Set(ByVal value As Date?)
                If Not value.HasValue Then
                    dpFecha.Text = Mensaje.MensajeResource("label_seleccione_fecha")
                Else
                    dpFecha.Text = value.Value.ToShortDateString()
                End If
            End Set

        End Property

#End Region

#Region "Metodos privados"

        ''' <summary>
        ''' Rellena los campos del formulario con los datos de la competición "_iD_COMPETICION"
        ''' </summary>
        Private Sub CargarRegistro()
            Dim oControlador As ControladorCompeticion
            Dim oCOMPETICION As COMPETICION

            Try
                oControlador = New ControladorCompeticion()
                oCOMPETICION = New COMPETICION()

                oCOMPETICION = oControlador.LoadByPK(_iD_COMPETICION)

                With oCOMPETICION

                    Me.Nombre = .DS_TITULO
                    Me.Descripcion = .DS_COMPETICION
                    Me.Fecha = .DT_FECHA


                    If .OB_RECORRIDO IsNot Nothing Then
                        ' The stored XML is kept here and the text box only shows a message. On
                        ' save, this lets a loaded route be told apart from a newly picked file
                        ' path.
                        hdXML.Content = .OB_RECORRIDO
                        txtRecorrido.Text = Mensaje.MensajeResource("msg_recorrido_cargado")
                    End If

                End With
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
            Dim oControlador As ControladorCompeticion
            Dim oCOMPETICION As COMPETICION
            Dim oBinaryReader As BinaryReader
            Dim oRecorridoAsBytes() As Byte
            Dim strRecorrido As String
            Try
                oControlador = New ControladorCompeticion()
                oCOMPETICION = New COMPETICION()

                With oCOMPETICION

                    ' This is a new object carrying the loaded key, not the entity read in
                    ' CargarRegistro. Only the fields set below are filled.
                    .ID_COMPETICION = _iD_COMPETICION
                    ' These getters validate and throw RequiredFieldException, so an empty field
                    ' stops the save before Guardar. Only the first empty field is marked on each
                    ' click.
                    .DS_TITULO = Me.Nombre
                    .DS_COMPETICION = Me.Descripcion
                    .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                    ' The Fecha getter throws on empty text, so Value is present here.
                    .DT_FECHA = Me.Fecha.Value

                    'La imagen del rutómetro en modificar competiciones solo informa el botón ruta, este tiene que mantener la imagen.
                    If Not String.IsNullOrWhiteSpace(txtRecorrido.Text) AndAlso Not txtRecorrido.Text.Equals(Mensaje.MensajeResource("msg_recorrido_cargado")) Then
                        ' Reached only when the text box holds a path chosen in the dialog. Empty
                        ' text or the loaded-route message falls to the else branch, which keeps
                        ' or drops the stored route.
                        oBinaryReader = New BinaryReader(File.Open(txtRecorrido.Text, FileMode.Open, FileAccess.Read))
                        ' Files over 4 MB are refused when chosen, so the length fits in an
                        ' Integer.
                        oRecorridoAsBytes = oBinaryReader.ReadBytes(CInt(oBinaryReader.BaseStream.Length))
                        oBinaryReader.Close()
                        strRecorrido = System.Text.Encoding.UTF8.GetString(oRecorridoAsBytes)

                        ' A leading XML declaration is cut up to its first ">", so "<?xml
                        ' version="1.0"?><gpx>…" is stored as "<gpx>…".
                        If (strRecorrido.StartsWith("<?xml")) Then
                            strRecorrido = strRecorrido.Remove(0, strRecorrido.IndexOf(">") + 1)
                        End If

                        .OB_RECORRIDO = strRecorrido
                    Else
                        ' Si el content es nulo , es que se ha eliminado la imagen
                        If hdXML.Content Is Nothing Then
                            ' The marker is cleared by Quitar, or the competition had no route.
                            .OB_RECORRIDO = Nothing
                        Else
                            ' Re-sends the route loaded in CargarRegistro unchanged.
                            .OB_RECORRIDO = hdXML.Content.ToString()
                        End If

                    End If

                End With

                oControlador.Guardar(oCOMPETICION)

                Mensaje.MensajeInfo("msg_guardado_ok", "", "")
            Catch ex As RequiredFieldException
                ' Missing-field errors get their own message. Log.LogError logs any other error and
                ' shows msg_error.
                Mensaje.MensajeError(ex.ToString(), "", "")
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub btnRecorrido_Click(sender As Object, e As RoutedEventArgs) Handles btnRecorrido.Click
            Dim openFileDialog As OpenFileDialog
            Dim fileInfo As FileInfo

            Try
                openFileDialog = New OpenFileDialog()

                openFileDialog.Title = Utilidad.TITULO_DIALOG_GPS
                openFileDialog.Filter = Utilidad.EXTENSIONES_GPS

                If openFileDialog.ShowDialog().GetValueOrDefault() Then
                    fileInfo = New FileInfo(openFileDialog.FileName)
                    ' 4194304 bytes = 4 × 1024 × 1024, the 4 MB limit. An oversized file leaves
                    ' the marker and the text box as they were, so the route kept is unchanged.
                    If (fileInfo.Length() > 4194304) Then
                        Mensaje.MensajeWarn("msg_imagen_tamanyo", "", "")
                    Else
                        ' Marks that a route is present. The file itself is read only on save,
                        ' from the path in the text box.
                        hdXML.Content = "OK"
                        txtRecorrido.Text = openFileDialog.FileName
                    End If
                End If

            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub

        Private Sub ModificarCompeticionUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded

            Try
                CargarRegistro()
            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
            Dim contenedor As Frame


            contenedor = CType(System.Windows.Application.Current.MainWindow, Main).contenido

            If contenedor.NavigationService.CanGoBack Then
                contenedor.NavigationService.GoBack()
            Else
                ' With no page to go back to, the frame is emptied and the main window's logo is
                ' shown again.
                contenedor.Content = Nothing
                CType(System.Windows.Application.Current.MainWindow, Main).logo.Visibility = System.Windows.Visibility.Visible
            End If
        End Sub

        Private Sub btnPatrocinador_Click(sender As Object, e As RoutedEventArgs) Handles btnPatrocinador.Click
            Dim contenedor As Frame

            Try
                contenedor = CType(System.Windows.Application.Current.MainWindow, Main).contenido
                ' Navigates with the same competition id, so the sponsor page edits this
                ' competition.
                contenedor.Navigate(New EditarCompPatroUI(_iD_COMPETICION))
            Catch ex As Exception
                Log.LogError(ex)
            End Try

        End Sub

        Private Sub btnQuitarRecorrido_Click(sender As Object, e As RoutedEventArgs) Handles btnQuitarRecorrido.Click
            Try
                hdXML.Content = Nothing
                ' With both cleared, the next save stores no route.
                txtRecorrido.Text = String.Empty
            Catch ex As Exception
                Log.LogError(ex)
            End Try
        End Sub
#End Region
    End Class


End Namespace
