Imports Maraton.Admin.UTIL
Imports System.Net.Mail
Namespace Controlador
    ''' <summary>
    ''' Sponsor data access. One context lives as long as the controller, so entities it returns
    ''' stay tracked by it and are saved by its SaveChanges.
    ''' </summary>
    Public Class ControladorPatrocinador

        ''' <summary>
        ''' Objeto modelo para conexión con BBDD
        ''' </summary>
        ''' <remarks></remarks>
        Private db As dbConnection

        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            db = New dbConnection

        End Sub

#Region "Metodos"

        ''' <summary>
        ''' Funcion para guardar/actualizar el patrocinador que nos pasan
        ''' </summary>
        ''' <param name="objPatrocinador">Objeto Patrocinador a guardar o actualizar</param>
        ''' <remarks></remarks>
        Public Sub Guardar(ByVal objPatrocinador As PATROCINADOR)

            Try

                ' An ID of 0 marks a sponsor not yet stored. Any other value is taken as an
                ' existing row to update.
                If objPatrocinador.ID_PATROCINADOR.ToString().Equals("0") Then
                    'alta de patrocinador
                    db.AddToPATROCINADOR(objPatrocinador)
                Else
                    'Actualizamos los datos
                    Dim objPatrocinadorOLD As New PATROCINADOR
                    ' The row is loaded through the same context, so the changes below are tracked
                    ' and written by SaveChanges. The ID must exist, or LoadByPK returns Nothing
                    ' and the With block throws.
                    objPatrocinadorOLD = LoadByPK(objPatrocinador.ID_PATROCINADOR)

                    ' Only these fields are copied. DT_FECALTA and any other column keep their
                    ' stored values.
                    With objPatrocinadorOLD
                        .DS_TITULO = objPatrocinador.DS_TITULO
                        .DS_PATROCINADOR = objPatrocinador.DS_PATROCINADOR
                        .DS_USUMOD = objPatrocinador.DS_USUMOD
                        .DT_FECBAJA = objPatrocinador.DT_FECBAJA
                        ' No logo keeps the stored one; an empty one (Quitar on the page) takes it off.
                        If objPatrocinador.OB_LOGOTIPO IsNot Nothing Then .OB_LOGOTIPO = If(objPatrocinador.OB_LOGOTIPO.Length = 0, Nothing, objPatrocinador.OB_LOGOTIPO)
                    End With
                End If

                ' A single call writes either the insert or the update.
                db.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Función para cargar patrocinador por su Pk
        ''' </summary>
        ''' <param name="ID_PATROCINADOR">Identificador patrocinador</param>
        ''' <returns>Objeto patrocinador que se busca</returns>
        ''' <remarks></remarks>
        Public Function LoadByPK(ID_PATROCINADOR As Integer) As PATROCINADOR

            Try

                ' Returns Nothing when no sponsor has this ID.
                Return _
                    (From p As PATROCINADOR In db.PATROCINADOR
                     Where _
                         p.ID_PATROCINADOR = ID_PATROCINADOR
                     Select p).FirstOrDefault

            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Función para cargar una lista de patrocinadores por filtro
        ''' </summary>
        ''' <param name="DS_TITULO">Nombre del patrocinador</param>
        ''' <returns>Listado de patrocinadores</returns>
        ''' <remarks></remarks>
        Public Function LoadByFilter(DS_TITULO As String) As List(Of PATROCINADOR)

            Try

                ' An empty title matches every sponsor. Any other text matches titles that contain
                ' it.
                Dim lstReturn =
                    (From p As PATROCINADOR In db.PATROCINADOR
                     Where _
                         (p.DS_TITULO.Contains(DS_TITULO) Or DS_TITULO = String.Empty)
                     Select p Order By p.DT_FECBAJA, p.DT_FECALTA Descending).ToList()

                Return lstReturn

            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Función para cargar una lista de patrocinadores que ya tinene asociado una competición
        ''' </summary>
        ''' <param name="DS_TITULO">Nombre del patrocinador</param>
        ''' <returns>Listado de patrocinadores</returns>
        ''' <remarks></remarks>
        Public Function LoadByFilterCompAsoc(DS_TITULO As String, idComp As Integer) As List(Of VW_PATROCINADOR_COMPETICION)

            Try

                ' Reads the view of existing links, keeping only rows for this competition.
                Dim lstReturn =
                    (From p As VW_PATROCINADOR_COMPETICION In db.VW_PATROCINADOR_COMPETICION
                     Where _
                         (p.DS_TITULO.Contains(DS_TITULO) Or DS_TITULO = String.Empty) _
                         AndAlso _
                         p.ID_COMPETICION = idComp
                     Select p Order By p.DS_PATROCINADOR).ToList()

                Return lstReturn

            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Función para cargar una lista de patrocinadores que no tienen asociada una competición
        ''' </summary>
        ''' <param name="DS_TITULO">Nombre del patrocinador</param>
        ''' <returns>Listado de patrocinadores</returns>
        ''' <remarks></remarks>
        Public Function LoadByFilterCompNoAsoc(DS_TITULO As String, idComp As Integer) As List(Of PATROCINADOR)

            Try
                ' Filtering by competition and title happens in the database function. The title
                ' is passed as received.
                Dim lstResultado = db.IMP_PA_GET_PATRO_NO_ASOC(idComp, DS_TITULO)
                ' A function import result can be read only once. ToList copies it so the caller
                ' can reuse it.
                Return lstResultado.ToList

            Catch ex As Exception
                Throw ex
            End Try

        End Function
#End Region

    End Class
End Namespace
