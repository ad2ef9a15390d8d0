' Wraps a Crystal Reports layout that is embedded in the assembly as a typed report class, and
' pairs it with a component that hands out new instances of that report to a cached report source.
' rptPrimkaTrg2 tells the ReportClass base which embedded resource to load. It then exposes that
' layout's sections and parameter fields as properties, and each property looks its object up by
' position in the loaded definition. CachedrptPrimkaTrg2 implements ICachedReport so the caching
' machinery can ask it for documents, a timeout and a cache key. Every setting on both classes is
' fixed in a getter, and every setter discards what is assigned. Neither class keeps state of its
' own beyond what the base types hold.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Holds no fields. Each member either returns a constant that identifies the embedded layout or
''' reads from the ReportDefinition and DataDefinition that the base builds from that layout.
''' </summary>
Public Class rptPrimkaTrg2
    Inherits ReportClass
	
	''' <summary>
	''' Takes no arguments and only calls the base. The layout is located through the overridden
	''' resource properties below, not passed in, so construction alone does not depend on any
	''' caller input.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Short resource name, the layout file name without a namespace. The empty setter means
	''' neither code nor the designer can redirect the report to another layout at run time.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			' Must match the file name of the embedded .rpt; renaming the file without changing
			' this string leaves the class pointing at a layout that is not there.
			Return "rptPrimkaTrg2.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Fixed at True, with assignments ignored like the other overrides in this class.
	''' </summary>
	Public Overrides Property NewGenerator() As Boolean
		Get
			Return true
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Manifest resource names for embedded files are the root namespace followed by the file name.
	''' This literal therefore has to agree with the project's root namespace as well as the file
	''' name, or the layout cannot be found when the report loads.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "SmartOffice.rptPrimkaTrg2.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' The attributes hide these accessors from the property grid and keep them out of
	''' designer-serialized code. They are views into the loaded definition, not settings to
	''' persist.
	''' </summary>
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Sections are fetched by position, not by name. The six section properties map
			' indices 0 through 5 in layout order, so adding, removing or reordering sections in
			' the .rpt changes which section each property returns.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Index 1, the second section of the layout.
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property ReportFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' The property names do not follow index order: ReportFooterSection2 sits at index 4,
			' between Section4 at index 3 and Section5 at index 5. Go by the index when matching a
			' property to a section.
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Index 5 is the last section reached by these accessors; a seventh section in the
			' layout would have no property.
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameter accessors read DataDefinition.ParameterFields by position. The 42
			' accessors here cover indices 0 through 41 in the order the parameters are defined in
			' the layout. A property returns whatever field sits at its index, so renaming or
			' reordering parameters in the .rpt without updating these numbers binds a property to
			' a different parameter with no error. A layout with fewer fields makes reading the
			' higher-numbered properties fail with an out-of-range index.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Broj() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Datum() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Dobavljač() As CrystalDecisions.Shared.IParameterField
		Get
			' The property name carries a diacritic while the similar accessor at index 25 does
			' not. Lookup is by index, so the spelling of either property name has no effect on
			' which field is returned.
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Dokument() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Kalkulacija() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
		Get
			' Index 7; the m-prefixed accessor with the same suffix is a separate field at index
			' 21.
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_StatusDokumenta() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(9)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(10)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(11)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(12)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(13)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(14)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(15)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(16)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(17)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Barcode1() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(18)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NazivDokumenta() As CrystalDecisions.Shared.IParameterField
		Get
			' Index 19. Parameter names in the layout are never compared with these property
			' names, so only the number ties them together.
			Return Me.DataDefinition.ParameterFields(19)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_DatumZaklj() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(20)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMT() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(21)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mBrDok() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(22)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mDatum() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(23)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mDatumZak() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(24)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mDobavljac() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(25)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mRB() As CrystalDecisions.Shared.IParameterField
		Get
			' Indices 22 through 41 all use the m prefix and continue the positional sequence.
			' Inserting a parameter anywhere before them in the layout shifts every one of these
			' by one.
			Return Me.DataDefinition.ParameterFields(26)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mNaziv() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(27)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mKolicina() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(28)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mFaktCijena() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(29)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mRabat() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(30)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mRabatIznos() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(31)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mNC() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(32)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMarza() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(33)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMarzaIznos() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(34)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mPDV() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(35)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mPDVIznos() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(36)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mAmbalaza() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(37)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMPC() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(38)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mIznos() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(39)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mUkupno() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(40)
		End Get
	End Property
	
	<Browsable(false),  _
	 DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mDokument() As CrystalDecisions.Shared.IParameterField
		Get
			' Index 41 is the last parameter exposed. A parameter appended to the layout would sit
			' at index 42 and needs a new accessor to be reachable this way.
			Return Me.DataDefinition.ParameterFields(41)
		End Get
	End Property
End Class


'''<summary>
'''This is a report object used to take advantage of the <see cref="CrystalDecisions.ReportSource.CachedReportSourceBase">CachedReportSourceBase</see> on your report. Use this type of report when your application requires caching support and maintains the state of your report at run-time.
'''If you are familiar with the previous caching solution of ObjectTemplate, this is the upgraded version that works with runtime objects only and is made available at design-time for your convenience.  
'''This control is not needed for read-only report viewing purposes.
'''
'''!!!!Excercise caution when using the name of this class with Find or Replace All operations.!!!!
'''</summary>
'''<remarks>
'''The report object is treated like a global variable within the scope of the form, which hosts it. 
'''</remarks>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptPrimkaTrg2
	Inherits Component
	Implements ICachedReport
	
	''' <summary>
	''' Only runs the Component base constructor. CreateReport builds a document on each call, so
	''' this component never holds a report instance.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Always True, so a cached report source may keep documents created here. Because the setter
	''' is empty, turning caching off requires changing this getter.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return true
		End Get
		Set
			'do nothing
		End Set
	End Property
	
	''' <summary>
	''' Always False, so cached documents from this component are not marked to share database logon
	''' information. Assignments are ignored.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return false
		End Get
		Set
			'do nothing
		End Set
	End Property
	
	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			' Returns the library's default timeout constant. Setting the property has no effect,
			' so a different timeout has to be coded into this getter.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
			'do nothing
		End Set
	End Property
	
	''' <summary>
	''' Called by the cache when it needs a document. Each call returns a distinct report object, so
	''' cached entries never share one document or its parameter values.
	''' </summary>
	Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim rptDoc As rptPrimkaTrg2 = New rptPrimkaTrg2
		' Copies this component's Site so the report sits in the same container and sees the same
		' design-time services. If the component is not sited, the report gets Nothing as well.
		rptDoc.Site = Me.Site
		Return rptDoc
	End Function
	
	''' <summary>
	''' The request argument is never read, so the key does not vary by request or by parameter
	''' values.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'The default is to return a null value which means the ReportName property will used in a non-customized
		'cache key. Returning String.Empty would mean to never cache the report. Any other string value will be 
		'used as the cache key without change.
		Return key
	End Function
End Class
