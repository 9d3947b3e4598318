' Edits one stored offer. The constructor keeps the offer id. The Loaded handler fills the centre
' combo and then copies the stored record into the form through the properties. The save button
' rebuilds an OFERTA from those same properties and hands it, with the chosen centre, to the
' controller. Reading Nombre, Descripcion or Centro marks an empty field and throws
' RequiredFieldException, which the save handler shows to the user; other errors are only logged.
' The back button returns to the previous page of the main window's frame, or clears the frame and
' shows the logo when there is no history.
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.Controlador
Imports Maraton.Admin.UTIL
Imports Maraton.Admin.Exceptions

Namespace UI.Ofertas
''' <summary>
''' Interaction logic for ModificarOfertaUI.xaml
''' </summary>
Partial Public Class ModificarOfertaUI

    ''' <summary>
    ''' Id of the offer being edited, stored before InitializeComponent so both loading and saving
    ''' use it.
    ''' </summary>
    Private _iD_OFERTA As Integer

    Public Sub New(ByVal iD_OFERTA As Integer)

        ' This call is required by the designer.
        Me._iD_OFERTA = iD_OFERTA

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

#Region "Control Campos"
    Public Property Nombre() As String
        Get
            ' Reading the property is the validation step: blank or whitespace-only text marks the
            ' label and box and aborts the caller, while valid text clears any earlier mark.
            If String.IsNullOrWhiteSpace(Me.txtNombre.Text) Then
                Validacion.MarcarCampos(Me.lblNombre, Me.txtNombre)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblNombre, Me.txtNombre)
            End If
            Return Me.txtNombre.Text
        End Get
        Set(ByVal value As String)
            Me.txtNombre.Text = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            ' Same rule as Nombre, so an empty description also stops a save.
            If String.IsNullOrWhiteSpace(Me.txtDescripcion.Text) Then
                Validacion.MarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblDescripcion, Me.txtDescripcion)
            End If
            Return Me.txtDescripcion.Text
        End Get
        Set(ByVal value As String)
            Me.txtDescripcion.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Blank picker text, or the placeholder the setter writes, means no end date. Any other text
    ''' is parsed with CDate in the current culture, which matches the setter's ToShortDateString
    ''' format.
    ''' </summary>
    Public Property FecBaja() As Nullable(Of Date)
        Get
            If (String.IsNullOrWhiteSpace(Me.dpFecBaja.Text)) OrElse Me.dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha") Then
                Return Nothing
            Else
                Return CDate(Me.dpFecBaja.Text)
            End If
        End Get
        Set(ByVal value As Nullable(Of Date))
            If Not value.HasValue Then
                Me.dpFecBaja.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                Me.dpFecBaja.Text = CDate(value).ToShortDateString
            End If
        End Set
    End Property

    Public Property Centro() As Integer
        Get
            ' A selected value equal to 0 counts as no centre chosen and is rejected like an empty
            ' text field.
            If Me.cbCentro.SelectedValue.Equals(0) Then
                Validacion.MarcarCampos(Me.lblCentro, Me.cbCentro)
                Throw New RequiredFieldException
            Else
                Validacion.DesmarcarCampos(Me.lblCentro, Me.cbCentro)
            End If
            Return CInt(Me.cbCentro.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            Me.cbCentro.SelectedValue = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Fills the form from the stored offer, and must run after the centre combo has been loaded.
    ''' </summary>
    Private Sub CargarRegistro()
        Try
            Dim controlador As New ControladorOferta
            Dim registro As New OFERTA

            registro = controlador.LoadByPK(_iD_OFERTA)
            With registro
                Me.Nombre = .DS_TITULO
                Me.Descripcion = .DS_OFERTA
                ' Going through the setter, an offer with no end date shows the placeholder text
                ' rather than an empty picker.
                Me.FecBaja = .DT_FECBAJA
                ' The stored centre is selected only when its id is among the combo items;
                ' otherwise the combo keeps its current selection.
                For Each item As CENTRO In Me.cbCentro.Items
                    If item.ID_CENTRO = .CENTROReference.Value.ID_CENTRO Then
                        Me.Centro = .CENTROReference.Value.ID_CENTRO
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Properties are read in order, so the first empty field throws, marks itself and skips the
    ''' save and the success message.
    ''' </summary>
    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnGuardar.Click
        Try
            Dim controlador As New ControladorOferta
            Dim nuevo As New OFERTA

            With nuevo
                .ID_OFERTA = _iD_OFERTA
                .DS_TITULO = Me.Nombre
                .DS_OFERTA = Me.Descripcion
                ' The modifier is the login of the current session, not a value from the form.
                .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                .DT_FECBAJA = Me.FecBaja
            End With

            ' Centro is validated only here, after the text fields, so a missing name is reported
            ' before a missing centre.
            controlador.Guardar(nuevo, Me.Centro)

            Mensaje.MensajeInfo("msg_guardado_ok", "", "")
        Catch ex As RequiredFieldException
            ' Only required-field failures reach the user; any other exception is just logged,
            ' with no message shown.
            Maraton.Admin.UTIL.Mensaje.MensajeError(ex.ToString, "", "")
        Catch ex As Exception
            Maraton.Admin.UTIL.Log.LogError(ex)

        End Try
    End Sub

    Private Sub ModificarOfertaUI_Loaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Loaded
        Try
            Dim ctrlCentro As New ControladorCentro()

            ' The combo must be filled before CargarRegistro, which looks up the stored centre
            ' among its items.
            ctrlCentro.CargarCBCentros(Me.cbCentro, True)

            CargarRegistro()
        Catch ex As Exception
            Maraton.Admin.UTIL.Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
        Dim contenido As Frame = CType(System.Windows.Application.Current.MainWindow, Main).contenido
        Dim logo As Image = CType(System.Windows.Application.Current.MainWindow, Main).logo
        ' Without history to go back to, the frame is emptied and the main window's logo is shown
        ' again.
        If contenido.NavigationService.CanGoBack Then
            contenido.NavigationService.GoBack()
        Else
            contenido.Content = Nothing
            logo.Visibility = Visibility.Visible
        End If
    End Sub
End Class
End Namespace
