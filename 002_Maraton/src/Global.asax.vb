' At startup, registers MVC areas and routes, then loads log4net settings from log4net.config and
' re-reads them whenever that file changes.
Imports System.Data.Objects
Imports System.Data.EntityClient
Imports System.Web.Mvc
Imports System.Web.Routing

Partial Public Class MvcApplication
    Inherits System.Web.HttpApplication

    Sub Application_Start()
        AreaRegistration.RegisterAllAreas()

        RegisterRoutes(RouteTable.Routes)

        log4net.Config.XmlConfigurator.ConfigureAndWatch(New IO.FileInfo(Server.MapPath("~/log4net.config")))
    End Sub
End Class
