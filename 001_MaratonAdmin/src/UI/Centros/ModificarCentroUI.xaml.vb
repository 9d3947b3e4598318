' Edits one existing centre record in a WPF page: on load it fetches the record by the id given to
' the constructor and fills the text boxes, date picker, hidden coordinate labels and map image.
' The field properties are the only route between controls and record. Their setters just write
' text, while their getters validate and throw RequiredFieldException on a blank box. Saving
' rebuilds a CENTRO from these getters plus the hidden coordinates and passes it to
' ControladorCentro.Guardar. The location button geocodes the typed address and refreshes
' coordinates and map together.
Imports System.Windows
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Controlador

Namespace UI.Centros
Partial Public Class ModificarCentroUI
    ''' <summary>
    ''' Key of the centre being edited; used both to load the record and to stamp the saved one.
    ''' </summary>
    Dim _iD_CENTRO As Integer

    ''' <summary>
    ''' The id is stored before InitializeComponent, so it is already set when the Loaded handler
    ''' calls CargarRegistro.
    ''' </summary>
    Sub New(ByVal iD_CENTRO As Integer)
        ' Llamada necesaria para inicializar los componentes de diseño.
        _iD_CENTRO = iD_CENTRO
        InitializeComponent()

        ' Añade cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' All five text properties share this pattern: reading a blank box marks it and throws,
    ''' reading a filled one clears the mark; writing never validates, so CargarRegistro can load
    ''' empty values.
    ''' </summary>
    Public Property Nombre() As String
        Get
            If (String.IsNullOrWhiteSpace(txtNombre.Text)) Then
                Validacion.MarcarCampos(lblNombre, txtNombre)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblNombre, txtNombre)
            Return txtNombre.Text
        End Get
        Set(ByVal value As String)
            txtNombre.Text = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            If (String.IsNullOrWhiteSpace(txtDescripcion.Text)) Then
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

    Public Property Direccion() As String
        Get
            If (String.IsNullOrWhiteSpace(txtDireccion.Text)) Then
                Validacion.MarcarCampos(lblDireccion, txtDireccion)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblDireccion, txtDireccion)
            Return txtDireccion.Text
        End Get
        Set(ByVal value As String)
            txtDireccion.Text = value
        End Set
    End Property

    Public Property Telefono() As String
        Get
            If (String.IsNullOrWhiteSpace(txtTelefono.Text)) Then
                Validacion.MarcarCampos(lblTelefono, txtTelefono)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblTelefono, txtTelefono)
            Return txtTelefono.Text
        End Get
        Set(ByVal value As String)
            txtTelefono.Text = value
        End Set
    End Property

    Public Property Correo() As String
        Get
            If (String.IsNullOrWhiteSpace(txtCorreo.Text)) Then
                Validacion.MarcarCampos(lblCorreo, txtCorreo)
                Throw New RequiredFieldException
            End If
            Validacion.DesmarcarCampos(lblCorreo, txtCorreo)
            Return txtCorreo.Text
        End Get
        Set(ByVal value As String)
            txtCorreo.Text = value
        End Set
    End Property

    Public Property FecBaja() As DateTime?
        Get
            ' A blank picker, or the placeholder the setter writes, gives Nothing, so no closing
            ' date is saved.
            If String.IsNullOrWhiteSpace(dpFecBaja.Text) OrElse dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha") Then
                Return Nothing
            Else
                ' CDate parses with the current culture, matching ToShortDateString in the setter;
                ' unparseable text throws and ends in the general catch of btnGuardar_Click.
                Return CDate(dpFecBaja.Text)
            End If
        End Get
        Set(ByVal value As DateTime?)
            If Not value.HasValue Then
                ' Writing the placeholder is what lets the getter map it back to Nothing, so a
                ' record with no closing date round-trips unchanged.
                dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                dpFecBaja.Text = value.Value.ToShortDateString
            End If
        End Set
    End Property

    Private Sub CargarRegistro()
        Try
            Dim da As New ControladorCentro
            Dim c As New CENTRO
            c = da.LoadByPK(_iD_CENTRO)

            With c
                Me.Nombre = .DS_TITULO
                Me.Descripcion = .DS_CENTRO
                Me.Direccion = .DS_DIRECCION
                Me.Telefono = .DS_TELEFONO
                Me.Correo = .DS_EMAIL
                Me.FecBaja = .DT_FECBAJA
                ' Coordinates and map are shown only when both values are present; otherwise the
                ' hidden labels stay empty and a save stores no coordinates.
                If Not (.GO_LATITUD Is Nothing Or .GO_LONGITUD Is Nothing) Then
                    hdLatitud.Content = .GO_LATITUD
                    hdLongitud.Content = .GO_LONGITUD
                    Me.imgUbicacion.Source = Google.ShowMapUsingLatLng(.GO_LATITUD, .GO_LONGITUD)
                End If
            End With
        Catch ex As Exception
            ' Rethrown so the Loaded handler logs it.
            Throw ex
        End Try
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnGuardar.Click
        Try
            ' Correo and Telefono are read first, then the rest in the With block, so with several
            ' blank boxes only the first read is marked before the exception stops the save.
            If Validacion.Correo(Me.Correo) And Validacion.Telefono(Me.Telefono) Then
                Dim da As New ControladorCentro
                Dim c As New CENTRO
                With c
                    .ID_CENTRO = _iD_CENTRO
                    .DS_TITULO = Me.Nombre
                    .DS_CENTRO = Me.Descripcion
                    .DS_DIRECCION = Me.Direccion
                    .DS_TELEFONO = Me.Telefono
                    .DS_EMAIL = Me.Correo
                    .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                    .DT_FECBAJA = Me.FecBaja

                    ' Only latitude is tested; every place in this page sets or clears both hidden
                    ' labels together.
                    If (hdLatitud.Content Is Nothing) Then
                        .GO_LATITUD = Nothing
                        .GO_LONGITUD = Nothing
                    Else
                        .GO_LATITUD = hdLatitud.Content.ToString
                        .GO_LONGITUD = hdLongitud.Content.ToString
                    End If
                End With
                ' A False return from Guardar shows no message.
                If da.Guardar(c) Then
                    Mensaje.MensajeInfo("msg_guardado_ok")
                End If
            End If
        Catch ex As RequiredFieldException
            ' A missing field gets its own message. Log.LogError logs any other failure and shows msg_error.
            Mensaje.MensajeError(ex.ToString)
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub ModificarCentroUI_Loaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Loaded
        Try
            ' A load failure is logged and the page stays open with whatever fields were filled
            ' before the error.
            CargarRegistro()
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub txtTelefono_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles txtTelefono.KeyDown
        Validacion.SoloNumeros(e)
    End Sub

    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim MainArea As System.Windows.Controls.Frame = CType(Application.Current.MainWindow, Main).contenido
        ' With no history in the main frame, the frame is emptied and the main window's logo shown
        ' instead.
        If (MainArea.NavigationService.CanGoBack) Then
            MainArea.NavigationService.GoBack()
        Else
            MainArea.Content = Nothing
            CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
        End If
    End Sub

    Private Sub btnUbicacion_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnUbicacion.Click
        Try

            Dim direccion As String = txtDireccion.Text
            Dim lat As String = String.Empty
            Dim lng As String = String.Empty

            ' Existing coordinates go to Google.GetLatLng with the typed address; with none, empty
            ' strings are passed.
            If Not (hdLatitud.Content Is Nothing) Then
                lat = hdLatitud.Content.ToString
                lng = hdLongitud.Content.ToString
            End If

            Dim resultado As String = Google.GetLatLng(direccion, lat, lng)

            ' The box holds the address Google found, or the typed one when the lookup fails.
            txtDireccion.Text = direccion
            ' A non-empty result is treated as a message: the old map and coordinates are dropped,
            ' so a later save stores none.
            If Not resultado.Equals(String.Empty) Then

                imgUbicacion.Source = Nothing
                hdLatitud.Content = Nothing
                hdLongitud.Content = Nothing

                Mensaje.MensajeInfo(resultado)
            Else
                ' An empty result counts as success; lat and lng, as they stand after the call,
                ' become the coordinates btnGuardar_Click saves.
                hdLatitud.Content = lat
                hdLongitud.Content = lng

                ' Spaces become '+' for the map query, so "Calle Mayor 5" is sent as
                ' "Calle+Mayor+5".
                imgUbicacion.Source = Google.ShowMapUsingLocation(txtDireccion.Text.Replace(" ", "+"))
            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

End Class
End Namespace
