' Exposes the embedded report cyrClientes2.rpt as a typed ReportClass subclass, alongside a
' component that lets the caching service create and cache that report. The report class names its
' resource and reaches five sections and six parameters only through fixed zero-based indexes.
' Changing the order of sections or parameters inside the .rpt silently changes what each accessor
' returns. The cached component answers the caching interface with constants: cacheable, no shared
' logon, default timeout, and no custom key. It builds a new report per call, carrying over its
' Site.
Namespace WelnoNo
Public Class cyrClientes2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Resolves to cyrClientes2.rpt no matter what is assigned, because the setter is empty.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrClientes2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant True. Setting it has no effect on any instance.
            Return true
        End Get
        Set (ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified counterpart of ResourceName. Both strings must name the same
            ' file, and the prefix must track the WelnoNo namespace.
            Return "WelnoNo.cyrClientes2.rpt"
        End Get
        Set (ByVal Value As String)
            ' Do Nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) removes the accessor from property browsers, and the Hidden visibility
    ''' stops the designer from persisting it.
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
            ' Zero-based lookup: Section2 maps to Sections(1), and Section5 further down maps to
            ' Sections(4). The report must therefore hold at least five sections.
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
            ' Parameters are fetched by position rather than by name. If Parameter_NombreEmpresa
            ' is moved in the .rpt, index 0 returns a different parameter.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Gpo() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_Gpo and Parameter_NomGpo occupy slots 1 and 2. Code that sets one of them
            ' relies on this ordering staying intact.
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
            ' Slot 5 is the last one used here, so six parameters are required. Parameter_Titulo
            ' is the sixth.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

End Class


<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcyrClientes2
    Inherits Global.System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' True regardless of assignment.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False, so this component's reports keep their own database logon information instead
            ' of sharing it.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The library's default timeout is returned as is. The setter accepts a value but
            ' stores nothing.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As cyrClientes2 = New cyrClientes2
        ' Each call yields an independent report instance that inherits this component's Site, or
        ' Nothing when the component is unsited.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' No per-request key is computed: the request is ignored and Nothing is returned every
        ' time.
        Dim key As String = Nothing

        Return key
    End Function

End Class
End Namespace
