Imports System
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


Namespace Contabilidad


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedinfSubCategoriaActivo
  Inherits Component
  Implements ICachedReport
  

  Public Sub New()
    MyBase.New()
  End Sub

  Public Overridable Property IsCacheable() As Boolean _
  Implements ICachedReport.IsCacheable
    Get
      ' Assignments are ignored, so this report always counts as cacheable.
      Return True
    End Get
    Set
    End Set
  End Property

  Public Overridable Property ShareDBLogonInfo() As Boolean _
  Implements ICachedReport.ShareDBLogonInfo
    Get
      ' Always False, and assignments are ignored, so cached copies never share database logon
      ' details.
      Return False
    End Get
    Set
    End Set
  End Property


  Public Overridable Property CacheTimeOut() As TimeSpan _
  Implements ICachedReport.CacheTimeOut
    Get
      ' The setter discards values, so the engine's default cache lifetime always applies.
      Return CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
    End Set
  End Property

  Public Overridable Function CreateReport() As ReportDocument _
  Implements ICachedReport.CreateReport
    Dim rpt As infSubCategoriaActivo = New infSubCategoriaActivo
    ' Gives the new report this component's site, so it sits in the same container.
    rpt.Site = Me.Site
    Return rpt
  End Function

  Public Overridable Function GetCustomizedCacheKey( _
    ByVal request As RequestContext) As String _
  Implements ICachedReport.GetCustomizedCacheKey
    Dim key As String = Nothing
    ' The following is the initial default formula 
    ' and may be updated based on your application needs
    ' By default this method returns nothing for key 
    ' which makes the ReportSource use its default
    ' cache key generating formula 

    Return key
  End Function
End Class
End Namespace
