Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL

Namespace UI.Centros
''' <summary>
''' Class que controla la UI para la creación de Centros
''' </summary>
Partial Public Class CrearCentroUI

#Region " Miembros privados "
    Private _ID_CENTRO As Integer
#End Region

#Region " Propiedades "

    ''' <summary>
    ''' Reading any of these required-field properties has side effects. It marks or unmarks the
    ''' label and text box, and it throws RequiredFieldException when the text is empty or
    ''' whitespace.
    ''' </summary>
    Public ReadOnly Property Nombre As String
        Get
            If String.IsNullOrWhiteSpace(Me.txtNombre.Text) Then
                Validacion.MarcarCampos(Me.lblNombre, Me.txtNombre)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblNombre, Me.txtNombre)
                Return Me.txtNombre.Text
            End If
        End Get
    End Property

    Public ReadOnly Property Descripcion As String
        Get
            If String.IsNullOrWhiteSpace(Me.txtDescripcion.Text) Then
                Validacion.MarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
                Return Me.txtDescripcion.Text
            End If
        End Get
    End Property

    Public ReadOnly Property Direccion As String
        Get
            If String.IsNullOrWhiteSpace(Me.txtDireccion.Text) Then
                Validacion.MarcarCampos(Me.lblDireccion, Me.txtDireccion)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblDireccion, Me.txtDireccion)
                Return Me.txtDireccion.Text
            End If
        End Get
    End Property

    Public ReadOnly Property Telefono As String
        Get
            If String.IsNullOrWhiteSpace(Me.txtTelefono.Text) Then
                Validacion.MarcarCampos(Me.lblTelefono, Me.txtTelefono)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblTelefono, Me.txtTelefono)
                Return Me.txtTelefono.Text
            End If
        End Get
    End Property

    Public ReadOnly Property Correo As String
        Get
            If String.IsNullOrWhiteSpace(Me.txtCorreo.Text) Then
                Validacion.MarcarCampos(Me.lblCorreo, Me.txtCorreo)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblCorreo, Me.txtCorreo)
                Return Me.txtCorreo.Text
            End If
        End Get
    End Property

    Public Property FecBaja As Date?
        Get
            If String.IsNullOrWhiteSpace(Me.dpFecBaja.Text) Then
                Return Nothing
            Else
                ' CDate parses using the current culture's date format.
                Return CDate(Me.dpFecBaja.Text)
            End If
        End Get
        Set(value As Date?)
            If Not value.HasValue Then
                Me.dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                Me.dpFecBaja.Text = value.Value.ToShortDateString
            End If
        End Set
    End Property

#End Region

#Region " Acciones de click "
    ''' <summary>
    ''' Validación y guardado del Centro en el sistema.
    ''' </summary>
    ''' <param name="sender">Parámetro por defecto</param>
    ''' <param name="e">Parámetro por defecto</param>
    ''' <remarks>Pasos:
    ''' <list type="number">
    ''' <item>Validar la obligatoriedad de los datos.</item>
    ''' <item>Guardar la información del Centro.</item>
    ''' </list>    
    ''' </remarks>
    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click

        Try
            ' Correo is read before Telefono, so an empty e-mail throws before the phone field is
            ' checked or marked. Nombre, Descripcion and Direccion are only validated inside the
            ' With block, which still runs before Guardar, so a missing field never reaches the
            ' save.
            If (UTIL.Validacion.Correo(Me.Correo) And UTIL.Validacion.Telefono(Me.Telefono)) Then

                Dim _controlador As New Controlador.ControladorCentro
                Dim _centro As New CENTRO
 
                With _centro
                    .DS_TITULO = Nombre
                    .DS_CENTRO = Descripcion
                    .DS_DIRECCION = Direccion
                    .DS_TELEFONO = Telefono
                    .DS_EMAIL = Correo
                    ' Zero means the centre has not been saved from this page yet, so only the
                    ' creating user is recorded.
                    If _ID_CENTRO = 0 Then
                        .DS_USUALTA = Utilidad.GetSession.DS_LOGIN
                    Else
                        .ID_CENTRO = _ID_CENTRO
                        .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                    End If

                    .DT_FECBAJA = FecBaja

                    ' Latitude and longitude are always set or cleared together by
                    ' btnUbicacion_Click, so checking one is enough. Without a location lookup,
                    ' both are saved as Nothing.
                    If hdLatitud.Content Is Nothing Then
                        .GO_LATITUD = Nothing
                        .GO_LONGITUD = Nothing
                    Else
                        .GO_LATITUD = hdLatitud.Content.ToString
                        .GO_LONGITUD = hdLongitud.Content.ToString
                    End If
                End With

                _controlador.Guardar(_centro)

                Mensaje.MensajeInfo("msg_guardado_ok", "", "")

                ' Reads back the identifier of the saved entity. Once it is non-zero, later clicks
                ' take the update branch and set DS_USUMOD instead of DS_USUALTA.
                _ID_CENTRO = _centro.ID_CENTRO
            End If

        Catch ex As Exceptions.RequiredFieldException
            ' A missing required field gets its own message. Any other failure is logged, and
            ' Log.LogError shows msg_error.
            Mensaje.MensajeError(ex.ToString, "", "")
        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Verifica que únicamente se introduzcan números en el campo.
    ''' </summary>
    ''' <param name="sender">Parámetro por defecto</param>
    ''' <param name="e">Evento que se disparará al pulsar una tecla.</param>
    ''' <remarks></remarks>
    Private Sub txtTelefono_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles txtTelefono.KeyDown

        Validacion.SoloNumeros(e)

    End Sub

    ''' <summary>
    ''' Cierra la ventana modal y navega hacia atras.
    ''' </summary>
    ''' <param name="sender">Parámetro por defecto</param>
    ''' <param name="e">Parámetro por defecto</param>
    ''' <remarks>Pasos:
    ''' <list type="number">
    ''' <item>Navegar hacia atrás</item>
    ''' <item>Cerrar el fram</item>
    ''' </list>    
    ''' </remarks>
    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click

        ' This assumes the main window is Main and hosts pages in its contenido frame. The cast
        ' throws otherwise.
        Dim _frame As Frame = CType(Application.Current.MainWindow, Main).contenido

        If _frame.NavigationService.CanGoBack Then
            _frame.NavigationService.GoBack()
        Else
            ' With no back history, the frame is emptied and the logo shown again.
            _frame.Content = Nothing
            CType(Application.Current.MainWindow, Main).logo.Visibility = Visibility.Visible
        End If

    End Sub

    ''' <summary>
    ''' Evento send click para obter las coordenadas de dirección a través de google maps.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">Evento RoutedEventArgs</param>
    Private Sub btnUbicacion_Click(sender As Object, e As RoutedEventArgs) Handles btnUbicacion.Click

        Try
            ' The address is looked up as typed, and the result is written back into the text
            ' box: the address Google found, or the typed one when the lookup fails.
            Dim _direccion As String = Me.txtDireccion.Text
            Dim _latitud As String = String.Empty
            Dim _longitud As String = String.Empty

            ' Coordinates from an earlier lookup are passed in as the starting values.
            If Not Me.hdLatitud.Content Is Nothing Then
                _latitud = Me.hdLatitud.Content.ToString
                _longitud = Me.hdLongitud.Content.ToString
            End If

            Dim _msgInfo As String = Google.GetLatLng(_direccion, _latitud, _longitud)
            Me.txtDireccion.Text = _direccion

            ' A non-empty result is a message for the user. The map and both stored coordinates
            ' are then cleared, so a save afterwards stores no coordinates.
            If Not _msgInfo.Equals(String.Empty) Then
                Me.imgUbicacion.Source = Nothing
                Me.hdLatitud.Content = Nothing
                Me.hdLongitud.Content = Nothing
                Mensaje.MensajeInfo(_msgInfo, "", "")
            Else
                Me.hdLatitud.Content = _latitud
                Me.hdLongitud.Content = _longitud
                Me.imgUbicacion.Source = Google.ShowMapUsingLocation(Me.txtDireccion.Text.Replace(" ", "+"))
            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try


    End Sub

#End Region

#Region " Eventos de página "
    ''' <summary>
    ''' Evento para la inicialización de los 
    ''' valores de la ventana
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Los valores que se inicializan son los 
    ''' siguientes
    ''' <list type="bullet">
    ''' <item>ID_CENTRO: Identificador del objeto
    ''' inicializado a 0</item>
    ''' </list>
    ''' </remarks>
    Private Sub CrearCentroUI_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Me._ID_CENTRO = 0
    End Sub
#End Region

End Class
End Namespace
