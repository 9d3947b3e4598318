' Code-behind for the main admin window, which switches pages inside a single content host. Each
' menu click hides the logo and puts a newly built page into Contenido, replacing whatever page
' was there. Salir ends the application. Loaded registers this window as the application's main
' window.
Imports System.Windows

Namespace UI
Public Class Main        

    ''' <summary>
    ''' Every menu handler follows the same two steps. It hides the logo, then builds a new page
    ''' instance on each click. Returning to a section shows a fresh page, and nothing here keeps
    ''' the previous page's state.
    ''' </summary>
    Private Sub CentroCons_Click(sender As Object, e As RoutedEventArgs) Handles CentroCons.Click
        OcultarImagen()
        Contenido.Content = New Centros.ConsultarCentrosUI()
    End Sub

    Private Sub CentroCrear_Click(sender As Object, e As RoutedEventArgs) Handles CentroCrear.Click
        OcultarImagen()
        Contenido.Content = New Centros.CrearCentroUI()
    End Sub

    Private Sub Comentarios_Click(sender As Object, e As RoutedEventArgs) Handles Comentarios.Click
        OcultarImagen()
        ' The namespace is fully qualified because, inside this class, the name Comentarios
        ' resolves first to the button member of that name (see Handles Comentarios.Click). A
        ' relative name would be looked up on the control instead of the namespace.
        Contenido.Content = New Global.Maraton.Admin.UI.Comentarios.ConsultarComentariosUI()
    End Sub

    Private Sub CompCons_Click(sender As Object, e As RoutedEventArgs) Handles CompCons.Click
        OcultarImagen()
        Contenido.Content = New Competiciones.ConsultarCompeticionesUI()
    End Sub

    Private Sub CompCrear_Click(sender As Object, e As RoutedEventArgs) Handles CompCrear.Click
        OcultarImagen()
        Contenido.Content = New Competiciones.CrearCompeticionUI()
    End Sub

    Private Sub InstCons_Click(sender As Object, e As RoutedEventArgs) Handles InstCons.Click
        OcultarImagen()
        Contenido.Content = New Instalaciones.ConsultarInstalacionesUI()
    End Sub

    Private Sub InstCrear_Click(sender As Object, e As RoutedEventArgs) Handles InstCrear.Click
        OcultarImagen()
        Contenido.Content = New Instalaciones.CrearInstalacionUI()
    End Sub

    Private Sub OfertaCons_Click(sender As Object, e As RoutedEventArgs) Handles OfertaCons.Click
        OcultarImagen()
        Contenido.Content = New Ofertas.ConsultarOfertasUI()
    End Sub

    Private Sub OfertaCrear_Click(sender As Object, e As RoutedEventArgs) Handles OfertaCrear.Click
        OcultarImagen()
        Contenido.Content = New Ofertas.CrearOfertaUI()
    End Sub

    Private Sub PatroCons_Click(sender As Object, e As RoutedEventArgs) Handles PatroCons.Click
        OcultarImagen()
        Contenido.Content = New Patrocinadores.ConsultarPatrocinadoresUI()
    End Sub

    Private Sub PatroCrear_Click(sender As Object, e As RoutedEventArgs) Handles PatroCrear.Click
        OcultarImagen()
        Contenido.Content = New Patrocinadores.CrearPatrocinadorUI()
    End Sub

    Private Sub PremioCons_Click(sender As Object, e As RoutedEventArgs) Handles PremioCons.Click
        OcultarImagen()
        Contenido.Content = New Premios.ConsultarPremiosUI()
    End Sub

    Private Sub PremioCrear_Click(sender As Object, e As RoutedEventArgs) Handles PremioCrear.Click
        OcultarImagen()
        Contenido.Content = New Premios.CrearPremioUI()
    End Sub

    Private Sub UsuCons_Click(sender As Object, e As RoutedEventArgs) Handles UsuCons.Click
        OcultarImagen()
        Contenido.Content = New Usuarios.ConsultarUsuariosUI()
    End Sub

    Private Sub UsuCrear_Click(sender As Object, e As RoutedEventArgs) Handles UsuCrear.Click
        OcultarImagen()
        Contenido.Content = New Usuarios.CrearUsuarioUI()
    End Sub

    Private Sub Salir_Click(sender As Object, e As RoutedEventArgs) Handles Salir.Click
        ' Shutdown ends the whole application, not just this window.
        Application.Current.Shutdown()
    End Sub

    ''' <summary>
    ''' Hidden keeps the logo's layout space reserved, so the surrounding layout does not shift.
    ''' Nothing in this class makes the logo visible again once a page has been opened.
    ''' </summary>
    Private Sub OcultarImagen()
        If (logo.Visibility <> Windows.Visibility.Hidden) Then
            logo.Visibility = Windows.Visibility.Hidden
        End If
    End Sub

    Private Sub Main_Loaded(sender As Object, e As EventArgs) Handles MyBase.Loaded
        ' Points Application.Current.MainWindow at this window once it loads, so code that asks
        ' the Application for its main window gets this one.
        Application.Current.MainWindow = Me
    End Sub
End Class
End Namespace
