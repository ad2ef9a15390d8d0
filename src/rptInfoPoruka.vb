' Exposes an embedded Crystal Reports layout as a typed report document, plus a component that
' hands that document to the Crystal report cache. rptInfoPoruka locates the layout through the
' resource names it returns and maps five sections and twenty-five parameters to fixed positions
' in the loaded definition, so callers can set parameter values through named properties instead
' of indices. CachedrptInfoPoruka builds a new rptInfoPoruka on each CreateReport call and reports
' fixed cache settings. Every setter in both classes discards its value, so each setting can only
' be changed by editing its getter.
Imports System.ComponentModel

''' <summary>
''' Report document backed by the embedded layout. It stores no state of its own: every property
''' below reads straight through to the ReportDefinition or DataDefinition that the ReportClass base
''' provides.
''' </summary>
Public Class rptInfoPoruka
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  ''' <summary>
  ''' Only forwards to the ReportClass constructor. The layout is not passed in here; it is found
  ''' through ResourceName and FullResourceName below.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Short file name of the embedded layout. The getter is fixed and the setter ignores
  ''' assignments, so renaming the .rpt file or its embedded resource means editing this string
  ''' rather than setting the property.
  ''' </summary>
  Public Overrides Property ResourceName() As String
    Get
      Return "rptInfoPoruka.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' Always reports True, and assignments are discarded in the same way as the resource-name
  ''' setters.
  ''' </summary>
  Public Overrides Property NewGenerator() As Boolean
    Get
      Return True
    End Get
    Set(ByVal value As Boolean)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' Namespace-qualified manifest resource name, made of the root namespace SmartOffice followed by
  ''' the file name from ResourceName. Both strings must keep naming the same embedded file. If the
  ''' project root namespace or the file name changes and this string does not, the name no longer
  ''' matches the embedded resource.
  ''' </summary>
  Public Overrides Property FullResourceName() As String
    Get
      Return "SmartOffice.rptInfoPoruka.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' The Browsable and DesignerSerializationVisibility attributes keep this accessor, and each one
  ''' after it, out of the property grid and out of designer-written initialisation code. Each value
  ''' is read from the loaded layout rather than stored in the class.
  ''' </summary>
  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Sections are addressed by position: Section1 is index 0 and Section5 is index 4. The
      ' layout must keep at least five sections in this order for these accessors to return the
      ' intended ones.
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Highest section index used here. A layout with only four sections would leave index 4
      ' invalid for this accessor.
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  ''' <summary>
  ''' Parameter accessors follow the same positional rule. The property name is only a label for an
  ''' index into DataDefinition.ParameterFields, and nothing checks that the field at that index
  ''' carries a matching name. Inserting, deleting or reordering a parameter in the layout shifts
  ''' every later accessor onto the wrong field without raising any error.
  ''' </summary>
  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Kreirao() As CrystalDecisions.Shared.IParameterField
    Get
      ' This is the first parameter position. Indices run without gaps from 0 here to 24 at
      ' Parameter_mProcitao, with one accessor per index.
      Return Me.DataDefinition.ParameterFields(0)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_StatusDokumenta() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(1)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
    Get
      ' This name is at index 2 here, but rptInventuraLorraren exposes a property with the same
      ' name at index 0. Code that fills both reports must not reuse index numbers between the two
      ' classes.
      Return Me.DataDefinition.ParameterFields(2)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(3)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(4)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(5)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(6)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(7)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(8)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(9)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(10)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(11)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(12)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(13)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_ProcitaoOper() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(14)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_PrimaMT() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(15)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_ID() As CrystalDecisions.Shared.IParameterField
    Get
      ' Parameter_ID sits at index 16 only because of the order of parameters in the layout.
      ' Nothing in its name ties it to that slot.
      Return Me.DataDefinition.ParameterFields(16)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mSalje() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(17)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mPrima() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(18)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mPoruka() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(19)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mBrojPoruke() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(20)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mDatumKreiranja() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(21)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mKreirao() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(22)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mDatumCitanja() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(23)
    End Get
  End Property

  <Browsable(False)> _
  <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_mProcitao() As CrystalDecisions.Shared.IParameterField
    Get
      ' Last parameter index, 24. The layout must declare at least 25 parameters in exactly this
      ' order, or this accessor points past the end of ParameterFields.
      Return Me.DataDefinition.ParameterFields(24)
    End Get
  End Property

End Class

''' <summary>
''' The toolbox image is the bitmap resource report.bmp, looked up next to the ExportOptions type.
''' The class adapts rptInfoPoruka to the ICachedReport contract that Crystal's report cache calls
''' into.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptInfoPoruka
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

  ''' <summary>
  ''' Creates no state; each setting below is answered by a getter with a fixed value.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Fixed at True, so reports produced by this component are offered to the cache.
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
  ''' Fixed at False, so database logon details are not shared between cached instances of this
  ''' report.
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
  ''' Uses the library's default cache timeout constant. A different lifetime needs a change to this
  ''' getter, because assigning the property has no effect.
  ''' </summary>
  Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal value As System.TimeSpan)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' Builds a new rptInfoPoruka on every call, so each caller receives its own document rather than
  ''' a shared instance. Reuse across requests comes from the cache, not from this method.
  ''' </summary>
  Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rpt As rptInfoPoruka = New rptInfoPoruka()
    ' Gives the report the same Site as this component, so the report sees the same container and
    ' services. When the component is not sited, Site is Nothing, and the report's Site becomes
    ' Nothing too.
    rpt.Site = Me.Site
    Return rpt
  End Function

  ''' <summary>
  ''' Returns Nothing for every request, so the request context plays no part in choosing a cache
  ''' key here.
  ''' </summary>
  Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    Dim key As String = Nothing
    Return key
  End Function

End Class
