' Wraps a Crystal Reports layout that is embedded in the assembly as a typed report class,
' together with a component that gives the report caching layer new instances of it. The report
' class fixes the resource names used to load the layout and exposes its seven sections by
' position in ReportDefinition.Sections. The cached component's CreateReport is the only place
' here that builds the report, and it passes on its own Site. Its other members return fixed
' caching settings and discard any value assigned to them.
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System

Public Class crptInseritoriPresenti
    Inherits ReportClass

    ''' <summary>
    ''' The setter discards assignments, so the short name of the embedded layout cannot be changed
    ''' at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crptInseritoriPresenti.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified name of the embedded .rpt. It must match the resource name the build
    ''' gives the file, or the layout cannot be found when the report loads.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "ProgrammerSicurezza.crptInseritoriPresenti.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each section property selects a section only by its index, so the indices must follow the
    ''' order of sections stored in the .rpt. For example, inserting a section ahead of the detail
    ''' would push the detail from 3 to 4, and DetailSection1 would then return the new section
    ''' instead. The attributes hide these properties from the property grid and from designer
    ''' serialization.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The page footer is the last entry, at index 6, after the report footer at 5.
            Return ReportDefinition.Sections(6)
        End Get
    End Property


End Class

''' <summary>
''' Component that the caching layer asks for report instances. Every setting is a constant, and
''' assignments to its properties are dropped.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrptInseritoriPresenti
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' False, so cached instances of this report do not share database logon information.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report on every call and hands it this component's Site, so the report sits in
    ''' the same container and can reach its services.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As crptInseritoriPresenti = New crptInseritoriPresenti
        rpt.Site = Site

        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing means no key is derived from the request, so the RequestContext argument has no
        ' effect on caching here.
        Dim key As String = Nothing

        Return key
    End Function

End Class
