Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class Report

    Public Shared Sub CargarInforme(ByVal arrayParametros As Dictionary(Of String, Object))
        Try
            ' Crystal Reports objects.
            ' An object that will represent the report itself.
            Using report As New Dorsal
                ' An object representing one of the parameter fields in the parameter fields collection.
                Dim paramField As ParameterField

                With report
                    .Load()

                    If Not arrayParametros Is Nothing Then
                        ' Assign each value to the report parameter of the same name.
                        For Each keyParam As String In arrayParametros.Keys
                            paramField = .ParameterFields(keyParam)
                            paramField.CurrentValues.AddValue(arrayParametros(keyParam))
                        Next
                    End If
                End With

                report.ExportToHttpResponse(ExportFormatType.PortableDocFormat, System.Web.HttpContext.Current.Response, True, "Dorsal")
            End Using

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
