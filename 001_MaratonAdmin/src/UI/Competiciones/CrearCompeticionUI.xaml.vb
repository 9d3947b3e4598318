' Code-behind for a WPF page that creates or edits a competition. The Nombre, Descripcion and
' Fecha getters validate their inputs as they are read: a blank input is highlighted and a
' RequiredFieldException is thrown. btnGuardar_Click reads these getters, adds an optional route
' file read as text, and passes the COMPETICION to the controller's Guardar. After a save, the
' page keeps the record's id so later saves take the edit branch; hdXML tracks whether a route
' file was picked.
Imports System
Imports System.IO
Imports System.Windows
Imports System.Windows.Controls
Imports Maraton.Admin.UTIL

Namespace UI.Competiciones
Public Class CrearCompeticionUI

    ''' <summary>
    ''' Zero takes the new-record branch in btnGuardar_Click; Loaded resets it to zero.
    ''' </summary>
    Dim _iD_COMPETICION As Integer

    ''' <summary>
    ''' Blank or whitespace text highlights the label and box and throws, which btnGuardar_Click
    ''' catches; valid text clears any earlier highlight.
    ''' </summary>
    Public ReadOnly Property Nombre() As String
        Get
            If String.IsNullOrWhiteSpace(txtNombre.Text) Then
                Validacion.MarcarCampos(lblNombre, txtNombre)
                Throw New Exceptions.RequiredFieldException
            End If

            Validacion.DesmarcarCampos(lblNombre, txtNombre)

            Return txtNombre.Text

        End Get
    End Property

    Public ReadOnly Property Descripcion() As String
        Get
            If String.IsNullOrWhiteSpace(txtDescripcion.Text) Then
                Validacion.MarcarCampos(lblDescripcion, txtDescripcion)
                Throw New Exceptions.RequiredFieldException
            End If

            Validacion.DesmarcarCampos(lblDescripcion, txtDescripcion)

            Return txtDescripcion.Text
        End Get
    End Property

    Public Property Fecha As Nullable(Of Date)
        Get
            If String.IsNullOrWhiteSpace(dpFecha.Text) Then
                Validacion.MarcarCampos(lblFecha, dpFecha)
                Throw New Exceptions.RequiredFieldException
            End If

            Validacion.DesmarcarCampos(lblFecha, dpFecha)

            ' Assigning to the property name sets the Get's return value, converting the picker
            ' text to a date; text that cannot convert throws and lands in the general catch,
            ' which only logs.
            Fecha = dpFecha.Text
        End Get
        Set(value As Nullable(Of Date))
            If Not value.HasValue Then
                dpFecha.Text = Mensaje.MensajeResource("label_seleccione_fecha")
            Else
                dpFecha.Text = value.Value.ToShortDateString
            End If
        End Set
    End Property

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
        Try

            Dim ctrlCompeticion As New Controlador.ControladorCompeticion

            ' Validation runs in getter order (name, description, then date at the later line), so
            ' only the first missing field is highlighted and nothing is saved.
            Dim comp As New COMPETICION With {
                .DS_TITULO = Nombre,
                .DS_COMPETICION = Descripcion
                }

            ' A new record records the creating login; an existing one carries its id and the
            ' modifying login.
            If _iD_COMPETICION = 0 Then
                With comp
                    .DS_USUALTA = Utilidad.GetSession.DS_LOGIN
                End With
            Else
                With comp
                    .ID_COMPETICION = _iD_COMPETICION
                    .DS_USUMOD = Utilidad.GetSession.DS_LOGIN
                End With
            End If

            comp.DT_FECHA = Fecha.Value

            ' A chosen path means the whole file is read and stored as UTF-8 text.
            If Not String.IsNullOrWhiteSpace(txtRecorrido.Text) Then

                Dim br As New BinaryReader(File.Open(txtRecorrido.Text, FileMode.Open, FileAccess.Read))
                Dim byteArray As Byte() = br.ReadBytes(br.BaseStream.Length)
                br.Close()

                Dim strRecorrido As String = Text.Encoding.UTF8.GetString(byteArray)

                ' Drops everything up to the first '>', so "<?xml version="1.0"?><gpx>…" is stored
                ' as "<gpx>…".
                If strRecorrido.StartsWith("<?xml") Then
                    strRecorrido = strRecorrido.Remove(0, strRecorrido.IndexOf(">") + 1)
                End If

                comp.OB_RECORRIDO = strRecorrido

            Else
                ' With no path, the hdXML label's content string is stored, or Nothing when it is
                ' empty.
                If hdXML.Content Is Nothing Then
                    comp.OB_RECORRIDO = Nothing
                Else
                    comp.OB_RECORRIDO = hdXML.Content.ToString
                End If
            End If

            ctrlCompeticion.Guardar(comp)

            Mensaje.MensajeInfo("msg_guardado_ok", "", "")

            ' The id is read back from comp, so a nonzero value makes the next click update this
            ' record.
            _iD_COMPETICION = comp.ID_COMPETICION

        Catch ex As Exceptions.RequiredFieldException

            ' Only validation failures reach the user; other exceptions are just logged.
            Mensaje.MensajeError(ex.ToString, "", "")

        Catch ex As Exception
            Log.LogError(ex)
        End Try

    End Sub

    Private Sub btnRecorrido_Click(sender As Object, e As RoutedEventArgs) Handles btnRecorrido.Click
        Try

            Dim od As New Microsoft.Win32.OpenFileDialog
            With od
                .Title = Utilidad.TITULO_DIALOG_GPS
                .Filter = Utilidad.EXTENSIONES_GPS
            End With

            If od.ShowDialog Then

                ' 4194304 bytes is 4 MiB; an oversized file clears the flag and warns but leaves
                ' any earlier path in the textbox.
                If New FileInfo(od.FileName).Length > 4194304L Then
                    hdXML.Content = Nothing
                    Mensaje.MensajeWarn("msg_imagen_tamanyo", "", "")
                Else
                    hdXML.Content = "OK"
                    txtRecorrido.Text = od.FileName
                End If

            End If

        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub

    Private Sub btnVolver_Click(sender As Object, e As RoutedEventArgs) Handles btnVolver.Click
        ' Goes back in the main window's frame, or with no history empties it and shows the logo.
        Dim frame As Frame = CType(Application.Current.MainWindow, Main).contenido

        If frame.NavigationService.CanGoBack Then
            frame.NavigationService.GoBack()
        Else
            frame.Content = Nothing
            CType(Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
        End If
    End Sub

    Private Sub CrearCompeticionUI_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        _iD_COMPETICION = 0
    End Sub

    Private Sub btnQuitarRecorrido_Click(sender As Object, e As RoutedEventArgs) Handles btnQuitarRecorrido.Click
        Try

            ' Clearing both the flag and the path makes the next save store Nothing as the route.
            hdXML.Content = Nothing
            txtRecorrido.Text = String.Empty

        Catch ex As Exception
            Log.LogError(ex)
        End Try
    End Sub
End Class
End Namespace
