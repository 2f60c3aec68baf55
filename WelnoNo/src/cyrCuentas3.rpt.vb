' Exposes the embedded report cyrCuentas3.rpt as a ReportClass subclass and pairs it with a
' caching component that builds instances of it. Unlike the other report classes here, it declares
' an explicit constructor and defines no section or parameter accessors, so callers reach those
' only through the base ReportDefinition and DataDefinition. The cached component returns
' constants to the caching interface and passes its Site to each report it creates.
Namespace WelnoNo
Public Class cyrCuentas3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The explicit constructor only chains to the base ReportClass constructor and adds no setup
    ''' of its own.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always cyrCuentas3.rpt, because the setter ignores assigned values.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrCuentas3.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must track both ResourceName and the WelnoNo namespace.
            Return "WelnoNo.cyrCuentas3.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do Nothing
        End Set
    End Property

End Class

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcyrCuentas3
    Inherits Global.System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' False, so logon information is not shared between reports from this factory.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As cyrCuentas3 = new cyrCuentas3
        ' Each report is new and takes this component's Site, or Nothing if the component is
        ' unsited.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returns Nothing for every request, leaving the request argument unused.
        Dim key As String = Nothing

        Return key
    End Function
End Class
End Namespace
