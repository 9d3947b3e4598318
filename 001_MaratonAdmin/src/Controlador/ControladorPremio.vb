Imports Maraton.Admin.UTIL
Namespace Controlador
    ''' <summary>
    ''' Prize data access. One context per controller instance tracks the loaded prizes until
    ''' SaveChanges.
    ''' </summary>
    Public Class ControladorPremio

        Private objModel As New dbConnection

#Region "Metodos"

        ''' <summary>
        ''' Función para guardar/actualizar el premio que nos pasan
        ''' </summary>
        ''' <param name="objPremio">Objeto premio a guardar o actualizar</param>
        ''' <remarks></remarks>
        Public Sub Guardar(ByVal objPremio As PREMIO)

            Try

                ' An ID of 0 means a new prize. Any other value updates the stored row with that
                ' ID.
                If objPremio.ID_PREMIO.ToString().Equals("0") Then
                    'tenemos que guardar el nuevo premio
                    objModel.AddToPREMIO(objPremio)
                Else
                    'Si no es un alta... cargamos el registro asociado a la Pk y actualizamos los datos
                    Dim oPremio As New PREMIO
                    ' The row is loaded through this same context, so the assignments below are
                    ' saved by SaveChanges. An unknown ID yields Nothing, and the With block then
                    ' throws.
                    oPremio = LoadByPK(objPremio.ID_PREMIO)

                    ' Only these fields are copied. DT_FECALTA and other columns keep their stored
                    ' values.
                    With oPremio
                        .DS_TITULO = objPremio.DS_TITULO
                        .DS_PREMIO = objPremio.DS_PREMIO
                        .DS_USUMOD = objPremio.DS_USUMOD
                        .DT_FECHA = objPremio.DT_FECHA
                        ' No image keeps the stored one; an empty one (Quitar on the page) takes it off.
                        If objPremio.OB_PREMIO IsNot Nothing Then .OB_PREMIO = If(objPremio.OB_PREMIO.Length = 0, Nothing, objPremio.OB_PREMIO)
                    End With

                End If
                'guardamos los cambios
                objModel.SaveChanges()

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

#Region "carga"

        ''' <summary>
        ''' Funcion para cargar un premio a traves de su Pk
        ''' </summary>
        ''' <param name="ID_PREMIO">Identificador premio</param>
        ''' <returns>Objeto premio que se busca</returns>
        ''' <remarks></remarks>
        Public Function LoadByPK(ID_PREMIO As Integer) As PREMIO

            Try

                ' Returns Nothing when no prize has this ID.
                Return _
                    (From p As PREMIO In objModel.PREMIO
                     Where _
                         p.ID_PREMIO = ID_PREMIO
                     Select p).FirstOrDefault

            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Funcion para cargar una lista de premios por filtro
        ''' </summary>
        ''' <param name="DS_TITULO">Titulo del premio</param>
        ''' <returns>Listado de premios</returns>
        ''' <remarks></remarks>
        Public Function LoadByFilter(DS_TITULO As String) As List(Of PREMIO)

            Try

                ' An empty title lists all prizes, newest DT_FECALTA first.
                Dim lstReturn =
                    (From p As PREMIO In objModel.PREMIO
                     Where _
                         (p.DS_TITULO.Contains(DS_TITULO) Or DS_TITULO = String.Empty)
                     Select p Order By p.DT_FECALTA Descending).ToList()

                Return lstReturn

            Catch ex As Exception
                Throw ex
            End Try

        End Function

#End Region

#End Region

    End Class
End Namespace
