' Saves and queries INSTALACION rows through one dbConnection context held by each controller
' instance. Rows read by LoadByPK or by the update query are tracked by that context, so Guardar's
' SaveChanges writes them. Guardar inserts a new row when the ID is 0. Otherwise it copies the
' editable fields onto the stored row. Both paths set the centre from ControladorCentro.
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Namespace Controlador
Public Class ControladorInstalacion
    Private objModel As New dbConnection

    Public Sub Guardar(ByVal objInstalacion As INSTALACION, ByVal iD_CENTRO As Integer)
        Try
            Dim CentroControl As New ControladorCentro
            If objInstalacion.ID_INSTALACION.ToString.Equals("0") Then
                ' The centre ID is taken from the first entity key value of the centre that
                ' ControladorCentro loads, which links the row to that centre's stored key.
                objInstalacion.ID_CENTRO = CInt(CentroControl.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                objModel.AddToINSTALACION(objInstalacion)
            Else
                Dim objInstalacionModified As New INSTALACION
                ' Fetching through objModel makes the row tracked, so the field copies below
                ' become updates at SaveChanges, while the ID and creation date stay as stored.
                objInstalacionModified = (From p In objModel.INSTALACION Where p.ID_INSTALACION = objInstalacion.ID_INSTALACION Select p).FirstOrDefault
                With objInstalacionModified
                    .DS_TITULO = objInstalacion.DS_TITULO
                    .DS_INSTALACION = objInstalacion.DS_INSTALACION
                    .DS_USUMOD = objInstalacion.DS_USUMOD
                    .DT_FECBAJA = objInstalacion.DT_FECBAJA
                    ' No image keeps the stored one; an empty one (Quitar on the page) takes it off.
                    If objInstalacion.OB_IMAGEN IsNot Nothing Then .OB_IMAGEN = If(objInstalacion.OB_IMAGEN.Length = 0, Nothing, objInstalacion.OB_IMAGEN)

                    .ID_CENTRO = CInt(CentroControl.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                End With
            End If
            objModel.SaveChanges()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function LoadByPK(ByVal iD_INSTALACION As Integer) As INSTALACION
        Try
            Return (From p In objModel.INSTALACION Where p.ID_INSTALACION = iD_INSTALACION Select p).FirstOrDefault
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function LoadByFilter(ByVal dS_TITULO As String, ByVal iD_CENTRO As Integer) As List(Of INSTALACION)
        Try
            ' An empty title or a centre of 0 turns that condition off, so LoadByFilter("", 0)
            ' returns every row. Descending applies only to DT_FECALTA, so rows sort by DT_FECBAJA
            ' ascending first.
            Return (From p In objModel.INSTALACION Where (p.DS_TITULO.Contains(dS_TITULO) Or dS_TITULO = String.Empty) And (p.CENTRO.ID_CENTRO = iD_CENTRO Or iD_CENTRO = 0) Select p Order By p.DT_FECBAJA, p.DT_FECALTA Descending).ToList

        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
End Namespace
