' Soft-deletes or reactivates COMENTARIO records and queries them, all through one dbConnection
' context held by the instance. Guardar loads the entity with LoadByPK from that same context, so
' its edits are tracked and written by SaveChanges. LoadByFilter returns filtered, sorted lists,
' and each method passes any exception on to the caller.
Imports Maraton.Admin.UTIL

Namespace Controlador
    ''' <summary>
    ''' Clase de acceso a Datos de la COMENTARIO
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ControladorComentario
        'Creamos una intancia con nuestra conexión a la BD'
        Dim objModel As New dbConnection


        Public Sub Guardar(idComentario As Integer, boolBaja As Boolean)

            Try
                Dim objEntity As New COMENTARIO
                ' If no comment has this id, LoadByPK returns Nothing and the With block throws.
                objEntity = LoadByPK(idComentario)
                With objEntity

                    ' True marks the comment inactive with the current time; False reactivates it
                    ' and clears the removal date.
                    If boolBaja Then
                        .BO_ACTIVO = "0"
                        .DT_FECBAJA = Now()
                    Else
                        .BO_ACTIVO = "1"
                        .DT_FECBAJA = Nothing
                    End If


                    .DS_USUMOD = Utilidad.GetSession().DS_LOGIN
                End With


                ' Persists the edits only because objEntity was read from objModel itself.
                objModel.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try


        End Sub

        Public Function LoadByPK(iD_COMENTARIO As Integer) As COMENTARIO
            Try
                Dim objComentario As COMENTARIO = (From p In objModel.COMENTARIO Where p.ID_COMENTARIO = iD_COMENTARIO).FirstOrDefault()
                Return objComentario
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        Public Function LoadByFilter(dS_COMENTARIO As String, iD_USUARIO As Integer) As List(Of COMENTARIO)
            Try
                ' An empty text or a user id of 0 turns that condition off, so ("", 0) returns
                ' every comment, ordered by removal date and then newest creation first.
                Dim objListComentario As List(Of COMENTARIO) = (From p In objModel.COMENTARIO Where (p.DS_COMENTARIO.Contains(dS_COMENTARIO) Or dS_COMENTARIO = String.Empty) And (p.USUARIO.ID_USUARIO = iD_USUARIO Or iD_USUARIO = 0) Select p).OrderBy(Function(p) p.DT_FECBAJA).ThenByDescending(Function(p) p.DT_FECALTA).ToList
                Return objListComentario
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class

End Namespace
