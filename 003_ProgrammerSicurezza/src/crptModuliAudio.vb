' Defines a typed wrapper for an embedded Crystal Reports layout and a component that produces
' instances of it for the report cache. The wrapper pins the resource names and returns each of
' its seven sections by fixed index. The cached component reports constant cache settings, ignores
' setters, and creates a new report that inherits the component's Site each time CreateReport is
' called.
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System

Public Class crptModuliAudio
    Inherits ReportClass

    ''' <summary>
    ''' Assignments are ignored, so the engine always sees this embedded file name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crptModuliAudio.rpt"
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
    ''' Used to find the .rpt among the assembly's embedded resources. Renaming the file or the
    ''' namespace without updating this string leaves the report without a layout.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "ProgrammerSicurezza.crptModuliAudio.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are looked up by position, not by name, so these indices hold only while the .rpt
    ''' keeps its section order. A new section placed after the page header would shift the group
    ''' header from 2 to 3, and every property from GroupHeaderSection1 on would then point one
    ''' section too early.
    ''' </summary>
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property


    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden), _
     Browsable(False)> Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The page footer is stored last, at index 6, after the report footer at 5.
            Return ReportDefinition.Sections(6)
        End Get
    End Property


End Class

''' <summary>
''' Supplies report instances to the caching layer through ICachedReport. Its property setters are
''' empty, so the constants returned below cannot be overridden by assignment.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrptModuliAudio
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns False, so instances produced here keep their own database logon information.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The timeout comes from the library's default constant rather than a value set on this
    ''' component.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Each call creates a separate report instance, and its Site is set from this component.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As crptModuliAudio = New crptModuliAudio
        rpt.Site = Site

        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing provides no custom key, so the request context is never used to
        ' separate cache entries.
        Dim key As String = Nothing

        Return key
    End Function

End Class
