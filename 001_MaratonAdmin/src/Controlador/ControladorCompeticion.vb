Namespace Controlador
    ''' <summary>
    ''' Clase de acceso a Datos de la COMPETICION
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ControladorCompeticion
        'Creamos una intancia con nuestra conexión a la BD'
        Dim objModel As New dbConnection


        Public Sub Guardar(objCompeticion As COMPETICION)

            Try
                'se comprueba si el integer es 0 para saber si el usuario quiere añadir una nueva COMPETICION a la base de datos'
                If objCompeticion.ID_COMPETICION.ToString.Equals("0") Then
                    ' This only queues the new race; the insert happens at SaveChanges.
                    objModel.AddToCOMPETICION(objCompeticion)

                Else
                    Dim objEntity As New COMPETICION
                    ' The stored row is loaded from this context so it is tracked. Only the five
                    ' fields below are copied, so DT_FECALTA and any other columns keep their
                    ' stored values.
                    objEntity = (From p In objModel.COMPETICION Where p.ID_COMPETICION = objCompeticion.ID_COMPETICION).FirstOrDefault()
                    With objEntity
                        .DS_TITULO = objCompeticion.DS_TITULO
                        .DS_COMPETICION = objCompeticion.DS_COMPETICION
                        .DS_USUMOD = objCompeticion.DS_USUMOD
                        .DT_FECHA = objCompeticion.DT_FECHA
                        .OB_RECORRIDO = objCompeticion.OB_RECORRIDO
                    End With

                End If

                ' One SaveChanges serves both the insert and the update path.
                objModel.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try


        End Sub

        Public Function LoadByPK(iD_COMPETICION As Integer) As COMPETICION
            Try
                Dim objCompeticion As COMPETICION = (From p In objModel.COMPETICION Where p.ID_COMPETICION = iD_COMPETICION).FirstOrDefault()
                Return objCompeticion
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        Public Function LoadByFilter(dS_TITULO As String) As List(Of COMPETICION)
            Try
                ' An empty title returns every race, newest creation date first.
                Dim objListCompeticion As List(Of COMPETICION) = (From p In objModel.COMPETICION Where p.DS_TITULO.Contains(dS_TITULO) Or dS_TITULO = String.Empty Select p).OrderByDescending(Function(p) p.DT_FECALTA).ToList
                Return objListCompeticion
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class

End Namespace
