' Adds and removes links between a sponsor and a competition through one data context created with
' the controller. Guardar builds a new link stamped with the session login and saves it at once,
' while Borrar finds the link by both ids and deletes it. Each call commits on its own.
Imports Maraton.Admin.UTIL
Namespace Controlador
    Public Class ControladorPatrocinadorCompeticion

        Private objModel As New dbConnection

#Region "Metodos"

        ''' <summary>
        ''' Función para guardar una relación patrocinador Competición
        ''' </summary>
        ''' <param name="idComp">Identificador Competición</param>
        ''' <param name="idPatro">Identificador Patrocinador</param>
        ''' <remarks></remarks>
        Public Sub Guardar(idComp As Integer, idPatro As Integer)

            Try

                Dim objPaCo As New PATROCINADOR_COMPETICION
                With objPaCo
                    .ID_COMPETICION = idComp
                    .ID_PATROCINADOR = idPatro
                    ' The creating user comes from the current session rather than from the
                    ' caller, so a session must exist before saving.
                    .DS_USUALTA = GetSession.DS_LOGIN

                End With

                objModel.AddToPATROCINADOR_COMPETICION(objPaCo)
                ' Commits right away, so each new link is written in its own save.
                objModel.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Función para borrar una relación patrocinador Competición
        ''' </summary>
        ''' <param name="idComp">Identificador Competición</param>
        ''' <param name="idPatro">Identificador Patrocinador</param>
        ''' <remarks></remarks>
        Public Sub Borrar(idComp As Integer, idPatro As Integer)

            Try

                ' Both ids must match; FirstOrDefault returns Nothing when no link matches that
                ' pair.
                Dim objPaCo As PATROCINADOR_COMPETICION = (From p As PATROCINADOR_COMPETICION In objModel.PATROCINADOR_COMPETICION
                                                           Where p.ID_COMPETICION = idComp _
                                                           And p.ID_PATROCINADOR = idPatro Select p).FirstOrDefault

                objModel.DeleteObject(objPaCo)
                objModel.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

#End Region

    End Class
End Namespace
