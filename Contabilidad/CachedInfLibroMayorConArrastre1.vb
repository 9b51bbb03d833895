' Wraps the InfLibroMayorConArrastre report as a component that the Crystal Reports cache can use
' to build and reuse report instances. The cache reads the fixed settings exposed through
' ICachedReport, calls CreateReport whenever it needs a new ReportDocument, and may ask
' GetCustomizedCacheKey for a key.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports Contabilidad.InfLibroMayorConArrastre

Namespace Contabilidad
    <ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
    Public Class CachedInfLibroMayorConArrastre1
        Inherits Component
        Implements ICachedReport
        
        Public Sub New()
            MyBase.New()
        End Sub
        
        ''' <summary>
        ''' The setter discards any value, so this always returns true; the other two properties
        ''' ignore assignments the same way.
        ''' </summary>
        <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
            Get
                Return true
            End Get
            Set
            End Set
        End Property
        
        ''' <summary>
        ''' Always false, so cached instances do not share database logon info.
        ''' </summary>
        <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
            Get
                Return false
            End Get
            Set
            End Set
        End Property
        
        <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
            Get
                Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set
            End Set
        End Property
        
        Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
            Dim rpt As InfLibroMayorConArrastre = New InfLibroMayorConArrastre
            ' Passing this component's Site gives the new report the same container.
            rpt.Site = Me.Site
            Return rpt
        End Function
        
        Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
            ' Returning Nothing supplies no custom key for any request.
            Dim key As String = nothing
            Return key
        End Function
    End Class
End Namespace
