' Fills a new offer from form fields and saves it with the chosen centre through
' ControladorOferta. Required fields are checked inside the property getters. An empty value marks
' the label and control and throws RequiredFieldException, which the save handler shows as an
' error. A valid value unmarks them. _iD_OFERTA is 0 after load and holds the saved id afterwards,
' so a later Guardar click sends the id and modifying user instead of the creating user.
Imports Maraton.Admin.Exceptions
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Controlador

Namespace UI.Ofertas
Public Class CrearOfertaUI
    Inherits Page

#Region "Campos"
    ''' <summary>
    ''' Zero means the offer has not been saved yet from this page.
    ''' </summary>
    Dim _iD_OFERTA As Integer
#End Region

#Region "Propiedades"

    Public ReadOnly Property Nombre() As String
        Get
            If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                Validacion.MarcarCampos(lblNombre,txtNombre)
                Throw New RequiredFieldException()
            End If
            Validacion.DesmarcarCampos(lblNombre,txtNombre)
            Return txtNombre.Text
        End Get
    End Property

    Public ReadOnly Property Descripcion() As String
        Get
            If String.IsNullOrWhiteSpace(txtDescripcion.Text)  Then
                Validacion.MarcarCampos(lblDescripcion,txtDescripcion)
                Throw New RequiredFieldException()
            End If
            Validacion.DesmarcarCampos(lblDescripcion,txtDescripcion)
            Return txtDescripcion.Text
        End Get
    End Property

    Public Property FecBaja() As Nullable(Of Date)
        Get
            ' An empty picker gives Nothing; any other text is converted with CDate under the
            ' current culture.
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

    Public ReadOnly Property Centro() As Integer
        Get
            ' A selected value of 0 counts as no centre chosen.
            If cbCentro.SelectedValue.Equals(0) Then
                Validacion.MarcarCampos(lblCentro, cbCentro)
                Throw New RequiredFieldException()
            End If
            Validacion.DesmarcarCampos(lblCentro, cbCentro)
            Return CType(cbCentro.SelectedValue, Integer)
        End Get
    End Property

#End Region

#Region "Eventos"

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
        Try
            'Creamos el controlador de Oferta
            Dim ctrl As New ControladorOferta
            'Creamos el objeto Oferta
            Dim objOferta As New OFERTA
            'Obtenemos el objeto oferta y rellenamos los campos
            With objOferta
                ' Getters run in order, Nombre then Descripcion, so the first missing field stops
                ' the save and later fields keep their previous marking.
                .DS_TITULO = Nombre
                .DS_OFERTA = Descripcion
                ' First save: only the creating login is set. Later saves: the stored id and the
                ' modifying login are set.
                If _iD_OFERTA = 0 Then
                    .DS_USUALTA = Utilidad.GetSession.DS_LOGIN
                Else
                    .ID_OFERTA = _iD_OFERTA
                    .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                End If
                .DT_FECBAJA = FecBaja
            End With
            'Guardamos la Oferta
            ctrl.Guardar(objOferta, Centro)
            Mensaje.MensajeInfo("msg_guardado_ok")
            ' The next click updates only if the save filled in ID_OFERTA; if it stays 0 the
            ' create branch runs again.
            _iD_OFERTA = objOferta.ID_OFERTA
        Catch ex As RequiredFieldException
            ' Validation failures are shown to the user; any other error is only logged.
            Mensaje.MensajeError(ex.ToString())
        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub CrearOfertaUI_Loaded(sender As Object, e As EventArgs) Handles Me.Loaded
        Try
            ' Reset whenever Loaded fires, so a reloaded page starts a new offer.
            _iD_OFERTA = 0
            Dim objContCentro As New ControladorCentro
            objContCentro.CargarCBCentros(cbCentro, True)

        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
        Dim _frcontenido As Frame = CType(Application.Current.MainWindow, Main).contenido
        If _frcontenido.NavigationService.CanGoBack Then
            _frcontenido.NavigationService.GoBack()
        Else
            ' With no history the frame is emptied and the main window's logo is shown instead.
            _frcontenido.Content = Nothing
            CType(Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
        End If

    End Sub
#End Region

End Class
End Namespace
