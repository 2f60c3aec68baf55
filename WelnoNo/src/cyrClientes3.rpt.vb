' Presents the embedded report cyrClientes3.rpt as a typed ReportClass subclass and adds a
' component through which the caching service creates it on demand. The report class returns fixed
' resource names and maps five sections and six parameters to their index positions in the
' engine's collections. The accessors are correct only as long as the .rpt keeps those items in
' the same order. The cached component answers every caching question with a constant. It creates
' a new report per request, giving it the component's Site.
Namespace WelnoNo
Public Class cyrClientes3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Locates cyrClientes3.rpt. Assigned values are ignored by the empty setter.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrClientes3.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Returns True for every instance, and the setter is a no-op.
            Return true
        End Get
        Set (ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Combines the WelnoNo namespace with the file name. If the namespace or the file is
            ' renamed, this value and ResourceName must change together.
            Return "WelnoNo.cyrClientes3.rpt"
        End Get
        Set (ByVal Value As String)
            ' Do Nothing
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep the section and parameter accessors out of design-time property views
    ''' and out of generated designer code.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section numbers in the accessor names run from 1, but the collection starts at 0.
            ' Section2 therefore reads index 1, and Section5 reads index 4.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_NombreEmpresa relies on being the first parameter defined in the .rpt, and
            ' the remaining parameter accessors rely on their positions in the same way.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Gpo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NomGpo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Sel() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_Sel is the fourth parameter, at index 3, so inserting a parameter ahead of
            ' it in the report would make this accessor return the wrong field.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NomSel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Titulo() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 5 requires the report to define at least six parameters.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

End Class


<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcyrClientes3
    Inherits Global.System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Fixed True, and writes are ignored.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False, so database logon information is not shared across the reports this component
            ' creates.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Falls back on the library's default timeout constant. The setter keeps nothing.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As cyrClientes3 = New cyrClientes3
        ' The Site is copied before return so the report belongs to the same container as this
        ' component. An unsited component gives the report Nothing.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Stays Nothing for all requests, since the request parameter is never consulted.
        Dim key As String = Nothing

        Return key
    End Function

End Class
End Namespace
