' A WPF page that manages which sponsors are linked to a single competition, whose id is given to
' the constructor and used by every query and change. It shows two grids: sponsors already linked,
' and sponsors not yet linked. Each grid has its own filter text box and is reloaded as the text
' changes. A button or a double-click on a row links or unlinks that sponsor through
' ControladorPatrocinadorCompeticion, and then both grids are reloaded so the sponsor moves from
' one list to the other. The grid loaders pass exceptions up, and the event handlers log them.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Navigation
'-----------------------
Imports Maraton.Admin.Controlador

Namespace UI.Competiciones

    Partial Public Class EditarCompPatroUI
        Inherits System.Windows.Controls.Page

#Region "Atributos"

        ''' <summary>
        ''' Id of the competition being edited, fixed at construction; every load, link and unlink
        ''' call passes it.
        ''' </summary>
        Dim _iD_COMPETICION As Integer

#End Region

#Region "Constructores"

        ''' <summary>
        ''' The id is assigned before InitializeComponent, so it is already in place if a handler
        ''' wired in the markup runs during initialization.
        ''' </summary>
        Public Sub New(ByVal iD_COMPETICION As Integer)

            ' Llamada necesaria al diseñador.
            Me._iD_COMPETICION = iD_COMPETICION
            InitializeComponent()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        End Sub

#End Region

#Region "Metodos Privados"

        ''' <summary>
        ''' Fills the linked grid from LoadByFilterCompAsoc, filtered by the txtNombreRel text; any
        ''' exception goes up to the calling handler, which logs it.
        ''' </summary>
        Private Sub BindGridRel()
            Try

                Dim ctrlPatrocinador As New ControladorPatrocinador
                Me.gdDatosRel.ItemsSource = ctrlPatrocinador.LoadByFilterCompAsoc(Me.txtNombreRel.Text, Me._iD_COMPETICION)

            Catch ex As Exception

                Throw ex

            End Try
        End Sub

        ''' <summary>
        ''' Counterpart of BindGridRel for the sponsors not linked to the competition, filtered by
        ''' txtNombreNoRel.
        ''' </summary>
        Private Sub BindGridnoRel()
            Try

                Dim ctrlPatrocinador As New ControladorPatrocinador
                Me.gdDatosNoRel.ItemsSource = ctrlPatrocinador.LoadByFilterCompNoAsoc(Me.txtNombreNoRel.Text, Me._iD_COMPETICION)

            Catch ex As Exception

                Throw ex

            End Try
        End Sub

#End Region

#Region "Eventos"

        ''' <summary>
        ''' Shows the competition title and then loads both grids; if any step throws, the error is
        ''' logged and the later steps are skipped.
        ''' </summary>
        Private Sub EditarCompPatroUI_Loaded(sender As System.Object, e As System.EventArgs) Handles Me.Loaded

            Try

                Dim ctrlCompeticion As New ControladorCompeticion
                Me.lblCompeticion.Content = ctrlCompeticion.LoadByPK(Me._iD_COMPETICION).DS_TITULO

                BindGridRel()
                BindGridnoRel()

            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Requeries on every text change, so each keystroke triggers one call to the controller.
        ''' </summary>
        Private Sub txtNombreRel_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles txtNombreRel.TextChanged
            Try

                BindGridRel()

            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try
        End Sub

        Private Sub txtNombreNoRel_TextChanged(sender As System.Object, e As System.Windows.Controls.TextChangedEventArgs) Handles txtNombreNoRel.TextChanged
            Try

                BindGridnoRel()

            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try
        End Sub


        ''' <summary>
        ''' Links the sponsor selected in the unlinked grid; exactly one row must be selected, so
        ''' zero or several rows only show a warning.
        ''' </summary>
        Private Sub btnVincular_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVincular.Click

            Try

                If Me.gdDatosNoRel.SelectedItems.Count <> 1 Then
                    Util.Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                ' Rows in the unlinked grid are PATROCINADOR entities, while rows in the linked
                ' grid are VW_PATROCINADOR_COMPETICION view rows, so each grid needs its own cast.
                Dim iD_PATROCINADOR As Integer = CType(Me.gdDatosNoRel.SelectedItem, PATROCINADOR).ID_PATROCINADOR
                Dim ctrlPatroCompet As New ControladorPatrocinadorCompeticion

                ctrlPatroCompet.Guardar(Me._iD_COMPETICION, iD_PATROCINADOR)

                ' Both grids are reloaded with their current filters so the linked sponsor leaves
                ' this list and appears in the other.
                BindGridnoRel()
                BindGridRel()

            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try

        End Sub
        ''' <summary>
        ''' Mirror of btnVincular_Click: removes the link for the single row selected in the linked
        ''' grid and reloads both lists.
        ''' </summary>
        Private Sub btnDesvincular_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnDesvincular.Click

            Try

                If Me.gdDatosRel.SelectedItems.Count <> 1 Then
                    Util.Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                Dim iD_PATROCINADOR As Integer = CType(Me.gdDatosRel.SelectedItem, VW_PATROCINADOR_COMPETICION).ID_PATROCINADOR
                Dim ctrlPatroCompet As New ControladorPatrocinadorCompeticion

                ctrlPatroCompet.Borrar(Me._iD_COMPETICION, iD_PATROCINADOR)

                BindGridnoRel()
                BindGridRel()

            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try

        End Sub

        ''' <summary>
        ''' A double-click on a linked row unlinks it, exactly as btnDesvincular does.
        ''' </summary>
        Private Sub gdDatosRel_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatosRel.MouseDoubleClick

            Try
                If Me.gdDatosRel.SelectedItems.Count <> 1 Then
                    Util.Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                Dim iD_PATROCINADOR As Integer = CType(Me.gdDatosRel.SelectedItem, VW_PATROCINADOR_COMPETICION).ID_PATROCINADOR
                Dim ctrlPatroCompet As New ControladorPatrocinadorCompeticion

                ctrlPatroCompet.Borrar(Me._iD_COMPETICION, iD_PATROCINADOR)

                BindGridnoRel()
                BindGridRel()


            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try

        End Sub

        ''' <summary>
        ''' A double-click on an unlinked row links it, exactly as btnVincular does.
        ''' </summary>
        Private Sub gdDatosNoRel_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles gdDatosNoRel.MouseDoubleClick

            Try
                If Me.gdDatosNoRel.SelectedItems.Count <> 1 Then
                    Util.Mensaje.MensajeWarn("msg_grid_seleccioneRegistro", "", "")
                    Exit Sub
                End If

                Dim iD_PATROCINADOR As Integer = CType(Me.gdDatosNoRel.SelectedItem, PATROCINADOR).ID_PATROCINADOR
                Dim ctrlPatroCompet As New ControladorPatrocinadorCompeticion

                ctrlPatroCompet.Guardar(Me._iD_COMPETICION, iD_PATROCINADOR)

                BindGridnoRel()
                BindGridRel()


            Catch ex As Exception
                Util.Log.LogError(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Uses the main window's contenido frame: it goes back if there is history, otherwise it
        ''' clears the frame and shows the logo again; this handler has no Try, so errors are not
        ''' logged here.
        ''' </summary>
        Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles btnVolver.Click
            Dim frame As Frame = CType(Application.Current.MainWindow, Main).contenido

            If frame.NavigationService.CanGoBack Then
                frame.NavigationService.GoBack()
            Else
                frame.Content = Nothing
                CType(Application.Current.MainWindow, Main).logo.Visibility = Windows.Visibility.Visible
            End If
        End Sub

#End Region


    End Class
End Namespace
