Imports System.Web.Mvc
Imports System.Web.Routing

Partial Public Class MvcApplication

    ''' <summary>
    ''' Rutas de la aplicación: /{controller}/{action}/{id}, Home/Index por defecto.
    ''' </summary>
    Shared Sub RegisterRoutes(ByVal routes As RouteCollection)
        routes.IgnoreRoute("{resource}.axd/{*pathInfo}")
        routes.MapRoute("Default", "{controller}/{action}/{id}", New With {.controller = "Home", .action = "Index", .id = UrlParameter.Optional})
    End Sub

End Class
