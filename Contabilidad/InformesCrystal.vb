Imports System.ComponentModel

' Report classes of the Crystal reports these forms show (inCoa, inIc, the sales books, the
' ledger with carry-over, the asset subcategories, the sales/collections subdiary), like the
' generated Inf*.Designer.cs wrappers: each names its .rpt, whose layout is not in the repository.

Namespace Contabilidad

''' <summary>
''' Typed wrapper over the Crystal ReportClass. Its three overrides only supply fixed report names,
''' and every setter is empty, so an assigned value is discarded and the getter keeps returning its
''' constant.
''' </summary>
Public Class inCoa
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' No setup beyond the base ReportClass constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Bare report file name. It always reads back "inCoa.rpt" whatever is assigned.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "inCoa.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Always True. Assignments are dropped like in the other properties.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified name, "Contabilidad." followed by exactly the ResourceName text. Keep
    ''' the two strings in step when renaming.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.inCoa.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Same pattern as inCoa; only the two name strings differ.
''' </summary>
Public Class inIc
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "inIc.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Example: ResourceName "inIc.rpt" with the "Contabilidad." prefix gives
    ''' "Contabilidad.inIc.rpt".
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.inIc.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for the InfLibroVentasMIVA_2 report, with the same fixed, read-back-only properties.
''' </summary>
Public Class InfLibroVentasMIVA_2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "InfLibroVentasMIVA_2.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The suffix must match ResourceName above character for character, including the "_2" and the
    ''' letter case.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.InfLibroVentasMIVA_2.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for the InfLibroVentasMatri_2 report. Its names differ from the MIVA one only in the
''' middle word.
''' </summary>
Public Class InfLibroVentasMatri_2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "InfLibroVentasMatri_2.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' When copying a class to add a report, change this string as well as ResourceName. A stale
    ''' copy here is easy to miss.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.InfLibroVentasMatri_2.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for the InfLibroMayorConArrastre report; nothing else distinguishes it from its
''' siblings.
''' </summary>
Public Class InfLibroMayorConArrastre
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "InfLibroMayorConArrastre.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Full name is the namespace prefix plus "InfLibroMayorConArrastre.rpt".
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.InfLibroMayorConArrastre.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for infSubCategoriaActivo; note the lower-case "inf" prefix, which both name strings
''' repeat.
''' </summary>
Public Class infSubCategoriaActivo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "infSubCategoriaActivo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Casing here follows the class name, "infSubCategoriaActivo", not the "Inf" of the sales-book
    ''' classes.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.infSubCategoriaActivo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for infSubDiarioLibroVentasCobranzasResumenMatricial, the longest name in the file.
''' </summary>
Public Class infSubDiarioLibroVentasCobranzasResumenMatricial
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "infSubDiarioLibroVentasCobranzasResumenMatricial.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The long name appears twice, here and in ResourceName. Any edit to one needs the same edit
    ''' to the other.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Contabilidad.infSubDiarioLibroVentasCobranzasResumenMatricial.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

End Class

End Namespace
