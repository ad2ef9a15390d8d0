''' <summary>
''' Wraps the embedded report rpt_promet_artikli_indexi.rpt in a typed class that names its seven
''' sections and twenty-two parameter fields. Each accessor looks up the inherited
''' ReportDefinition.Sections or DataDefinition.ParameterFields collection at a hard-coded position
''' on every call, with no caching. The positions must therefore match the order inside the .rpt
''' file. Section names do not follow their positions, because the two group sections sit among the
''' numbered ones. Parameters that share a name with those of rpt_pregled_ulaza sit at other
''' positions here, so indexes cannot be carried from one report class to the other.
''' </summary>
Public Class rpt_promet_artikli_indexi
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
	
	''' <summary>
	''' The setter ignores assignments, so the base class always sees this file name.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "rpt_promet_artikli_indexi.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Fixed at true, because the empty setter discards any value assigned.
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
	''' This is the name qualified with the SmartOffice prefix. It has to agree with the name under
	''' which the .rpt is embedded, or the report cannot be loaded.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			' Renaming the .rpt requires changing this string and ResourceName together.
			Return "SmartOffice.rpt_promet_artikli_indexi.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property
	
	''' <summary>
	''' Browsable(false) and Hidden keep this accessor and those after it out of the property grid
	''' and out of designer-generated code.
	''' </summary>
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section1 and Section2 read positions 0 and 1, ahead of the group header.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property
	
	''' <summary>
	''' The group header at position 2 and the group footer at position 4 bracket Section3 at
	''' position 3.
	''' </summary>
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section4 reads position 5, not 4, because the group footer holds 4. Section5
			' likewise reads 6.
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mPeriod() As CrystalDecisions.Shared.IParameterField
		Get
			' mPeriod is position 0 here, against 9 in rpt_pregled_ulaza.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_DatumOd() As CrystalDecisions.Shared.IParameterField
		Get
			' DatumOd and DatumDo follow at 1 and 2, directly after mPeriod.
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_DatumDo() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
		Get
			' NazivKorisnika and AdresaKorisnika are at 3 and 4 here, but at 1 and 2 in
			' rpt_pregled_ulaza.
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMT() As CrystalDecisions.Shared.IParameterField
		Get
			' mMT comes before MT here (5, then 6). In rpt_pregled_ulaza the order is reversed,
			' with MT at 7 and mMT at 8.
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
		Get
			' Tel, Fax, Ziro and MB at 7 to 10 are followed by their m-prefixed counterparts in
			' the same order at 11 to 14. Each pair is therefore four positions apart, for example
			' Fax at 8 and mFax at 12.
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(9)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(10)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(11)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(12)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(13)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(14)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_OIB() As CrystalDecisions.Shared.IParameterField
		Get
			' OIB and mOIB break that spacing and sit next to each other at 15 and 16.
			Return Me.DataDefinition.ParameterFields(15)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mOIB() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(16)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_NaslovDokumenta() As CrystalDecisions.Shared.IParameterField
		Get
			' NaslovDokumenta at 17 and VrstaIspisa at 18 follow the company fields.
			Return Me.DataDefinition.ParameterFields(17)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_VrstaIspisa() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(18)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_Kasa() As CrystalDecisions.Shared.IParameterField
		Get
			' Kasa is position 19, and mNaplatnoMjesto is 20.
			Return Me.DataDefinition.ParameterFields(19)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_mNaplatnoMjesto() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(20)
		End Get
	End Property
	
	<Global.System.ComponentModel.Browsable(false),  _
	 Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
		Get
			' rptInfo at 21 is the highest position read, so the report needs at least 22
			' parameters. In rpt_pregled_ulaza the same name is at 12.
			Return Me.DataDefinition.ParameterFields(21)
		End Get
	End Property
End Class
