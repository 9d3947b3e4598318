' Stand-in for SAP Crystal Reports (CrystalDecisions.CrystalReports.Engine, .Shared, .ReportSource).
' Only the members the web site calls. A report is described by a plain text resource named after the
' report's FullResourceName (lines "Sections=N" and "Parameter=Name"); ExportToHttpResponse writes a
' one-page PDF that lists the values given to its parameters.
Imports System.IO
Imports System.Text

Namespace [Shared]
    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    ''' <summary>
    ''' Empty in this stub and never read by it, whereas the Crystal Reports ExportOptions carries
    ''' the export destination and format settings.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

    Public Interface IParameterField
        ReadOnly Property ParameterFieldName As String
    End Interface

    Public Class ParameterValues
        Inherits List(Of Object)

        Public Sub AddValue(ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class ParameterField
        Implements IParameterField

        Private ReadOnly _name As String
        Public ReadOnly Property CurrentValues As New ParameterValues

        Public Sub New(ByVal name As String)
            _name = name
        End Sub

        Public ReadOnly Property ParameterFieldName As String Implements IParameterField.ParameterFieldName
            Get
                Return _name
            End Get
        End Property
    End Class

    Public Class ParameterFields
        Inherits List(Of ParameterField)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterField
            Get
                Return Find(Function(p) String.Equals(p.ParameterFieldName, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace

Namespace CrystalReports.Engine
    Public Class Section
    End Class

    Public Class Sections
        Inherits List(Of Section)
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class ParameterFieldDefinition
        Inherits [Shared].ParameterField

        Public Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub
    End Class

    Public Class ParameterFieldDefinitions
        Inherits List(Of ParameterFieldDefinition)
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private _reportDefinition As ReportDefinition
        Private ReadOnly _dataDefinition As New DataDefinition
        Private ReadOnly _parameterFields As New [Shared].ParameterFields

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Load()
                Return _reportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Load()
                Return _dataDefinition
            End Get
        End Property

        Public ReadOnly Property ParameterFields As [Shared].ParameterFields
            Get
                Load()
                Return _parameterFields
            End Get
        End Property

        ''' <summary>
        ''' Gives no stream in this stub, so Load on a plain ReportDocument throws; the Crystal
        ''' Reports ReportDocument is loaded from a report file through Load(fileName), which this
        ''' stub lacks.
        ''' </summary>
        Protected Overridable Function OpenDefinition() As Stream
            Return Nothing
        End Function

        ''' <summary>Reads the report's sections and parameters once.</summary>
        Public Sub Load()
            If _reportDefinition IsNot Nothing Then Return
            _reportDefinition = New ReportDefinition
            Dim stream = OpenDefinition()
            If stream Is Nothing Then Throw New FileNotFoundException("Report definition not found")
            Using reader As New StreamReader(stream)
                Do While reader.Peek() >= 0
                    Dim parts = reader.ReadLine().Split("="c)
                    If parts.Length <> 2 Then Continue Do
                    Select Case parts(0).Trim()
                        Case "Sections"
                            For i = 1 To CInt(parts(1))
                                _reportDefinition.Sections.Add(New Section)
                            Next
                        Case "Parameter"
                            Dim field As New ParameterFieldDefinition(parts(1).Trim())
                            _dataDefinition.ParameterFields.Add(field)
                            _parameterFields.Add(field)
                    End Select
                Loop
            End Using
        End Sub

        ''' <summary>
        ''' formatType is ignored and the output is always WritePdf's list of parameter values,
        ''' whereas Crystal Reports renders the report's own layout and data in the requested
        ''' format.
        ''' </summary>
        Public Overridable Sub ExportToHttpResponse(ByVal formatType As [Shared].ExportFormatType, ByVal response As System.Web.HttpResponse, ByVal asAttachment As Boolean, ByVal attachmentName As String)
            Dim lines As New List(Of String)
            For Each field In ParameterFields
                lines.Add(field.ParameterFieldName & ": " & String.Join(", ", field.CurrentValues.ConvertAll(Function(v) Convert.ToString(v))))
            Next
            Dim pdf = WritePdf(lines)
            response.Clear()
            response.ContentType = "application/pdf"
            response.AddHeader("Content-Disposition", If(asAttachment, "attachment", "inline") & "; filename=" & attachmentName & ".pdf")
            response.BinaryWrite(pdf)
        End Sub

        ''' <summary>A one-page PDF with one line of Helvetica text per entry.</summary>
        Private Shared Function WritePdf(ByVal lines As List(Of String)) As Byte()
            Dim content As New StringBuilder("BT /F1 14 Tf 60 780 Td 20 TL")
            For Each line In lines
                content.Append(" (" & line.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
            Next
            content.Append(" ET")
            Dim objects = New String() {
                "<< /Type /Catalog /Pages 2 0 R >>",
                "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
                "<< /Length " & Encoding.GetEncoding(1252).GetByteCount(content.ToString()) & " >>" & vbLf & "stream" & vbLf & content.ToString() & vbLf & "endstream"}
            Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            Dim encoding1252 = Encoding.GetEncoding(1252)
            For i = 0 To objects.Length - 1
                offsets.Add(encoding1252.GetByteCount(pdf.ToString()))
                pdf.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = encoding1252.GetByteCount(pdf.ToString())
            pdf.Append("xref" & vbLf & "0 " & (objects.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each offset In offsets
                pdf.Append(offset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer" & vbLf & "<< /Size " & (objects.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return encoding1252.GetBytes(pdf.ToString())
        End Function
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        ''' <summary>The definition is embedded in the report class's own assembly under FullResourceName.</summary>
        Protected Overrides Function OpenDefinition() As Stream
            Return [GetType]().Assembly.GetManifestResourceStream(FullResourceName)
        End Function
    End Class
End Namespace

Namespace ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As [Shared].RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(5)
    End Class
End Namespace
