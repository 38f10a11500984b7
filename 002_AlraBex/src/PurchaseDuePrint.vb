' Wraps embedded Crystal Reports .rpt layouts as typed ReportClass subclasses, each naming its
' manifest resource and exposing its sections by position. Most of them are paired with an
' ICachedReport component that builds a fresh instance on request. Code either constructs a report
' class directly or hands a cache component to a viewer or report cache, which calls CreateReport
' and reads IsCacheable, ShareDBLogonInfo, CacheTimeOut and GetCustomizedCacheKey to decide on
' reuse. Every writable property discards what is assigned, so all settings are fixed by their
' getters, and the section accessors depend on the section order stored in each layout.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel
''' <summary>
''' Typed wrapper around the embedded PurchaseDuePrint.rpt layout; being a ReportDocument through
''' ReportClass, an instance can be given straight to a viewer, and its five sections are reachable
''' by name instead of by raw index.
''' </summary>
Public Class PurchaseDuePrint
    Inherits ReportClass
    ''' <summary>
    ''' Short file name of the embedded layout; it is the tail of FullResourceName below, so both
    ''' strings must change together if the .rpt file is renamed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchaseDuePrint.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' Fixed at True for the ReportClass base to read; because the setter discards its value,
    ''' assigning False anywhere has no effect.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' Manifest resource name, formed as Visual Basic names embedded files: root namespace, a dot,
    ''' then the file name; if the project's root namespace changes, this string no longer matches
    ''' the embedded resource.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlraBex.PurchaseDuePrint.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid and from designer code serialization, so the section accessors
    ''' are used only at run time and are never written into generated form code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Sections are indexed from zero in layout order, so Section1 through Section5 map to
            ' indices 0 through 4; adding or removing a section in the .rpt shifts every later
            ' index.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            ' Index 4 is the highest used, so this accessor relies on the layout keeping at least
            ' five sections.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' Component that hands out PurchaseDuePrint instances through ICachedReport so a viewer or report
''' cache can create and reuse them; its toolbox icon is the report.bmp resource looked up in the
''' assembly that defines ExportOptions.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPurchaseDuePrint
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' Builds a new PurchaseDuePrint on every call rather than returning a shared instance; any
    ''' reuse is up to whatever cache calls this method.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As PurchaseDuePrint = New PurchaseDuePrint()
        ' Copying this component's Site lets a report created on a design surface reach the same
        ' container and its services.
        report.Site = Site
        Return report
    End Function
    ''' <summary>
    ''' The request argument is not read and Nothing is returned, so no custom per-user or
    ''' per-request key is ever supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' If you want the Cache Key to vary by some customized fashion 
        ' based on current user, then do it here and set the cache key string.
        Return key
    End Function
    ''' <summary>
    ''' The getter returns True, marking the report as cacheable; the setter ignores writes, so
    ''' caching cannot be switched off per instance.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' False means cached copies do not share database logon information; as with the other flags,
    ''' the setter is a no-op.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' The timeout comes from the library's DEFAULT_TIMEOUT constant, not a value chosen here;
    ''' assigned values are dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Same pattern for PurchasePadd.rpt: resource names fixed by the getters and five sections exposed
''' in layout order.
''' </summary>
Public Class PurchasePadd
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchasePadd.rpt"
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
    ''' <summary>
    ''' Must equal the root namespace plus ResourceName, e.g. AlraBex and PurchasePadd.rpt joined by
    ''' a dot.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlraBex.PurchasePadd.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Index 0 is the first band of the layout; the five accessors together assume the .rpt
            ' still has at least five sections.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' Cache component for PurchasePadd; it behaves like CachedPurchaseDuePrint apart from the report
''' type it creates.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPurchasePadd
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' A fresh PurchasePadd is built per call; this constructor is the only place in the class that
    ''' names the report type.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As PurchasePadd = New PurchasePadd()
        report.Site = Site
        Return report
    End Function
    ''' <summary>
    ''' No custom cache key is produced; request is unused and Nothing comes back.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' If you want the Cache Key to vary by some customized fashion 
        ' based on current user, then do it here and set the cache key string.
        Return key
    End Function
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Shares the library default timeout with every other cache component here.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wraps PurchasePaddDate.rpt, whose layout holds two nested groups, so it exposes nine sections
''' instead of five.
''' </summary>
Public Class PurchasePaddDate
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchasePaddDate.rpt"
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
            ' Root namespace plus ResourceName, the same rule the other wrappers follow.
            Return "AlraBex.PurchasePaddDate.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As Section
        Get
            ' The group headers come right after Section1 and Section2, so the first group header
            ' is index 2 and the second is index 3.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            ' Section3 sits at index 4, not 2, because both group headers come before it: 0 and 1
            ' for Section1 and Section2, 2 and 3 for the headers, then 4.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As Section
        Get
            ' Footers close in reverse order of their headers: group 2's footer at index 5
            ' precedes group 1's at index 6, so group 2 is nested inside group 1.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            ' After both footers, Section4 and Section5 take the last indices, 7 and 8; a layout
            ' change that adds or drops a group moves both.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property
End Class

''' <summary>
''' Cache component for PurchasePaddDate; apart from the type it creates, its settings match the
''' other cache components in this file.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPurchasePaddDate
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' Each call returns a new PurchasePaddDate with this component's Site attached.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As PurchasePaddDate = New PurchasePaddDate()
        report.Site = Site
        Return report
    End Function
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' If you want the Cache Key to vary by some customized fashion 
        ' based on current user, then do it here and set the cache key string.
        Return key
    End Function
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' Logon details are not shared between cached copies; the value cannot be changed through the
    ''' setter.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for PurchasePaddOther.rpt using the five-section layout, indices 0 through 4.
''' </summary>
Public Class PurchasePaddOther
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchasePaddOther.rpt"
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
            ' Embedded under the AlraBex root namespace; the file name part must match
            ' ResourceName exactly.
            Return "AlraBex.PurchasePaddOther.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            ' Fifth section at index 4; the accessors fail to match the layout if the .rpt loses a
            ' section.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' Cache component for PurchasePaddOther, built like the ones above.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPurchasePaddOther
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' A new report per call; nothing in this class keeps a reference to the instances it returns.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As PurchasePaddOther = New PurchasePaddOther()
        report.Site = Site
        Return report
    End Function
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' If you want the Cache Key to vary by some customized fashion 
        ' based on current user, then do it here and set the cache key string.
        Return key
    End Function
    ''' <summary>
    ''' Fixed True, so any cache consulting this component treats PurchasePaddOther as reusable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for PurchasePaddy1.rpt with the same five-section indexing as PurchaseDuePrint.
''' </summary>
Public Class PurchasePaddy1
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchasePaddy1.rpt"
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
            ' Manifest name built from the root namespace and file name, so renaming
            ' PurchasePaddy1.rpt means editing both resource properties.
            Return "AlraBex.PurchasePaddy1.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class

''' <summary>
''' Cache component for PurchasePaddy1; only the report type differs from its siblings.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPurchasePaddy1
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' Returns a freshly constructed PurchasePaddy1 on each call, carrying this component's Site.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As PurchasePaddy1 = New PurchasePaddy1()
        report.Site = Site
        Return report
    End Function
    ''' <summary>
    ''' Without a custom key the request context plays no part in caching.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' If you want the Cache Key to vary by some customized fashion 
        ' based on current user, then do it here and set the cache key string.
        Return key
    End Function
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    ''' <summary>
    ''' The library default timeout applies; there is no per-report override.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' Wrapper for PurchasePaddyNew.rpt, indexing its five sections 0 through 4 in layout order.
''' </summary>
Public Class PurchasePaddyNew
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "PurchasePaddyNew.rpt"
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
            ' The same namespace-plus-file-name rule ties this string to ResourceName above.
            Return "AlraBex.PurchasePaddyNew.rpt"
        End Get
        Set(ByVal Value As String)
            ' Do nothing
        End Set
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            ' Last accessor; index 4 is the fifth section, following the same layout-order mapping
            ' as every five-section wrapper here.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
