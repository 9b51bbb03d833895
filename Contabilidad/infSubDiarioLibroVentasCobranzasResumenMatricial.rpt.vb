' Builds instances of the infSubDiarioLibroVentasCobranzasResumenMatricial report for Crystal
' Reports' ICachedReport caching. CreateReport makes the document, GetCustomizedCacheKey supplies
' the cache key, and the three properties report the cache settings. Every setter discards its
' value, so the getters always return the same fixed settings.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared

Namespace Contabilidad
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedinfSubDiarioLibroVentasCobranzasResumenMatricial
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ' Methods
    Public Sub New()
        MyBase.New
    End Sub

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim document As New infSubDiarioLibroVentasCobranzasResumenMatricial
        Dim Site As System.ComponentModel.ISite = Me.Site
        ' The new report takes this component's Site, so it shares the same hosting container.
        document.Site = Site
        Return document
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request is never inspected and the result is always Nothing, so every request gets
        ' the same customized key.
        Dim key As String = Nothing
        Return key
    End Function


    ' Properties
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The library's default timeout is returned whatever was last assigned.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False, so cached instances do not share database logon information.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

End Class
End Namespace
