Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedDorsal
Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get

        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get

        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As New Dorsal

        rptDoc.Site = Site

        Return rptDoc

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        '
        ' The key returned by this method determines whether an instance 
        ' of a cached report can be reused.  The report can be reused if 
        ' the key for the requested report matches the key of a cached report 
        ' instance.
        '
        ' CachedDorsal.GetCustomizedCacheKey returns Nothing, so every
        ' request shares the same cached report.
        '

        Return key

    End Function

End Class
