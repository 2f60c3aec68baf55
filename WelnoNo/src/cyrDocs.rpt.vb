' Wraps the embedded report cyrDocs.rpt in a typed ReportClass subclass, with a companion
' component that hands new instances to the report caching service. The report class fixes its
' resource names and reaches five sections and five parameters by position only. Each accessor
' therefore depends on the order of items inside the .rpt file rather than on their names. The
' cached component reports itself cacheable with the default timeout and no shared logon. It
' builds each report in CreateReport and passes its Site along.
Namespace WelnoNo
Public Class cyrDocs
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The engine looks up the definition by this name. The setter does nothing, so the value is
    ''' always cyrDocs.rpt.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrDocs.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' True for every instance, and assignments have no effect.
            Return true
        End Get
        Set (ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The WelnoNo namespace prefix plus the file name. Renaming either one requires
            ' updating this string and ResourceName together.
            Return "WelnoNo.cyrDocs.rpt"
        End Get
        Set (ByVal Value As String)
            ' Do Nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from property browsers and from designer serialization, so these accessors exist for
    ''' code use only.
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
            ' The collection is zero-based, so Section2 reads index 1, and Section5 reads index 4.
            ' Reordering sections in the .rpt changes what each accessor returns.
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
            ' Parameter_NombreEmpresa is taken from slot 0. Every parameter accessor here is tied
            ' to its position, not to the parameter's name.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Filtros() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_Filtros is the second parameter, at index 1, so inserting a parameter
            ' before it in the report shifts this lookup to a different field.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Msg() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PagNoApl() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_PagNoApl at index 3 and Parameter_NumPna at index 4 must keep those
            ' positions in the report's parameter list.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NumPna() As CrystalDecisions.Shared.IParameterField
        Get
            ' The highest index used is 4, so the report must define at least five parameters.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class


<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcyrDocs
    Inherits Global.System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Constant True, and writes are discarded.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False, so each report keeps its own database logon information rather than sharing
            ' it with other cached reports.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Returns the library's default timeout constant. The setter stores nothing.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As cyrDocs = New cyrDocs
        ' Every call builds a separate report and hands it this component's Site, placing it in
        ' the same container. An unsited component passes Nothing.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request is never inspected, and Nothing is returned for all requests, so no custom
        ' cache key is supplied.
        Dim key As String = Nothing

        Return key
    End Function

End Class
End Namespace
