' Renders the site's public pages from the shared database context, most actions reading one table
' and passing the rows to a view of the same name. The offer, facility, sponsor and centre lists
' keep only rows whose DT_FECBAJA is unset or later than now. Competiciones also writes each route
' to a .kml file before rendering. The GetImage actions return a stored byte array for an ID, and
' most actions log exceptions through LogError and return Nothing.
Imports System.Web
Imports System.Web.Mvc
Imports System.Web.UI.WebControls
Imports System.IO
Imports Maraton.UTIL

Namespace Maraton.Controller

<HandleError> _
Public Class HomeController
    Inherits System.Web.Mvc.Controller

    ''' <summary>
    ''' One context per controller instance, shared by every action below.
    ''' </summary>
    Private db As New dbConnection

    ' GET: /Home/

    Function Index() As ActionResult

        Return View()
    End Function

    Function Ofertas() As ActionResult
        
        Try

            Dim l_ofertas As New List(Of OFERTA)

            ' Descending applies only to DT_FECALTA, so offers sort by DT_FECBAJA ascending, then
            ' newest DT_FECALTA first among equal end dates.
            l_ofertas = (From p In db.OFERTA Where (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now) Order By p.DT_FECBAJA, p.DT_FECALTA Descending Select p).ToList()


            Return View(l_ofertas)

        Catch ex As Exception
            LogError(ex)
            ' MVC treats a Nothing result as an empty response, so a failure gives a blank page.
            Return Nothing
        End Try


    End Function

    Function Competiciones() As ActionResult

        Try

            Dim l_competicion As List(Of COMPETICION)

            l_competicion = (From o In db.COMPETICION Select o).ToList()
            Dim ruta As String = String.Empty

            For i As Integer = 0 To l_competicion.Count - 1 Step 1
                ' Files are named by ID, so competition 7 becomes ~/Kml/7.kml, and StreamWriter
                ' replaces any existing file on each request.
                ruta = Path.Combine(Server.MapPath("~/Kml/"), CStr(l_competicion(i).ID_COMPETICION) & ".kml")
                Dim writer As New StreamWriter(ruta)
                writer.Write(l_competicion(i).OB_RECORRIDO)
                writer.Close()
            Next

            ' The view gets the COMPETICION set itself rather than l_competicion, so it reads the
            ' table again.
            Return View(db.COMPETICION)

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try

    End Function

    Function Instalaciones() As ActionResult

        Try

            Dim l_inst As New List(Of INSTALACION)

            ' Ordering by ID_CENTRO keeps each centre's facilities together.
            l_inst = (From p In db.INSTALACION Where p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now Select p Order By p.ID_CENTRO).ToList()

            Return View(l_inst)

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try

    End Function

    Function Premios() As ActionResult

        

        ' Unlike the other listings, prizes are not date-filtered and errors are not caught here.
        Return View(db.PREMIO)
    End Function

    Function Patrocinadores() As ActionResult

        Try

            Dim l_patrocinadores As New List(Of PATROCINADOR)

            l_patrocinadores = (From p In db.PATROCINADOR Where p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now Select p Order By p.DS_TITULO).ToList()

            Return View(l_patrocinadores)

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try
    End Function

    Function Contacto() As ActionResult

        Try

            Dim l_centros As New List(Of CENTRO)

            l_centros = (From p In db.CENTRO Where p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now Select p Order By p.DS_TITULO).ToList()

            Return View(l_centros)

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try
    End Function

    Function GetImageInst(ByVal ID As Integer) As ActionResult

        Dim image As Byte()

        Try

            ' If no facility has this ID, FirstOrDefault yields Nothing, reading OB_IMAGEN throws,
            ' and the catch returns Nothing.
            image = (From p In db.INSTALACION Where p.ID_INSTALACION = ID Select p).FirstOrDefault.OB_IMAGEN

            ' The type is image/jpeg whatever the bytes hold, and the empty name lets the image
            ' display inline.
            Return File(image, "image/jpeg", "")

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try

    End Function

    Function GetImagePremio(ByVal ID As Integer) As ActionResult

        Dim image As Byte()

        Try

            ' Same lookup as GetImageInst, reading OB_PREMIO.
            image = (From p In db.PREMIO Where p.ID_PREMIO = ID Select p).FirstOrDefault.OB_PREMIO

            Return File(image, "image/jpeg", "")

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try

    End Function

    Function GetImagePatro(ByVal ID As Integer) As ActionResult

        Dim image As Byte()

        Try

            ' Same lookup, returning the sponsor's OB_LOGOTIPO.
            image = (From p In db.PATROCINADOR Where p.ID_PATROCINADOR = ID Select p).FirstOrDefault.OB_LOGOTIPO

            Return File(image, "image/jpeg", "")

        Catch ex As Exception
            LogError(ex)
            Return Nothing
        End Try

    End Function
End Class
End Namespace
