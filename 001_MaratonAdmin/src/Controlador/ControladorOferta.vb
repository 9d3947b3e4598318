' Mirrors the installation controller for OFERTA rows. One dbConnection per instance tracks what
' LoadByPK returns, and Guardar inserts when ID_OFERTA is 0 or else copies the editable fields
' onto the stored row before SaveChanges. LoadByFilter lists offers by title fragment and centre.
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Namespace Controlador
Public Class ControladorOferta
    Private objModel As New dbConnection

    Public Sub Guardar(ByVal objOferta As OFERTA, ByVal iD_CENTRO As Integer)
        Try
            Dim CentroControl As New ControladorCentro
            If objOferta.ID_OFERTA.ToString.Equals("0") Then
                objOferta.ID_CENTRO = CInt(CentroControl.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                objModel.AddToOFERTA(objOferta)
            Else
                Dim objOfertaModified As New OFERTA
                ' Reusing LoadByPK keeps the row in the same context, so SaveChanges writes the
                ' copied fields, and unlike installations there is no image to carry over.
                objOfertaModified = LoadByPK(objOferta.ID_OFERTA)
                With objOfertaModified
                    .DS_TITULO = objOferta.DS_TITULO
                    .DS_OFERTA = objOferta.DS_OFERTA
                    .DS_USUMOD = objOferta.DS_USUMOD
                    .DT_FECBAJA = objOferta.DT_FECBAJA
                    .ID_CENTRO = CInt(CentroControl.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                End With
            End If
            objModel.SaveChanges()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function LoadByPK(ByVal iD_OFERTA As Integer) As OFERTA
        Try
            Return (From p In objModel.OFERTA Where p.ID_OFERTA = iD_OFERTA Select p).FirstOrDefault
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function LoadByFilter(ByVal dS_TITULO As String, ByVal iD_CENTRO As Integer) As List(Of OFERTA)
        Try
            ' An empty title or centre 0 disables that filter, and rows sort by DT_FECBAJA
            ' ascending, then newest DT_FECALTA first.
            Return (From p In objModel.OFERTA Where (p.DS_TITULO.Contains(dS_TITULO) Or dS_TITULO = String.Empty) And (p.CENTRO.ID_CENTRO = iD_CENTRO Or iD_CENTRO = 0) Select p Order By p.DT_FECBAJA, p.DT_FECALTA Descending).ToList

        Catch ex As Exception
            Throw ex
        End Try

    End Function
End Class
End Namespace
