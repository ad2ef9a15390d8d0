' Loads the report layout embedded as rptPregledObracunaBlagajne.rpt and exposes its sections and
' parameter fields as named, typed properties on a ReportClass subclass. The three resource
' overrides tell the base class which embedded layout to use, and their setters discard any value
' so that choice cannot change. The Section and Parameter properties read from the loaded
' ReportDefinition and DataDefinition by fixed zero-based position. Each property is therefore
' only correct while the order of sections and parameters stored in the .rpt matches these
' indexes. Callers can then reach a field by name instead of by a bare index.
Imports System.ComponentModel

''' <summary>
''' Represents the strongly typed report class.
''' </summary>
Public Class rptPregledObracunaBlagajne
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Gives the short file name of the embedded layout. The setter is empty, so any value a
    ''' designer or caller assigns is dropped and the getter keeps returning the fixed name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the name of the .rpt file embedded in the assembly. If the report file is
            ' renamed without changing this string, the name points at a resource that is no
            ' longer there.
            Return "rptPregledObracunaBlagajne.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Reports True to the ReportClass base. Like the other overrides here, it ignores any value
    ''' written to it.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant result, so no state is kept behind this property.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The qualified form of ResourceName: the same file name prefixed with SmartOffice and a dot.
    ''' The two strings must be kept in step when either one changes.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Worked example: prefix SmartOffice plus separator "." plus
            ' rptPregledObracunaBlagajne.rpt gives exactly this string. If the assembly's root
            ' namespace changes, this prefix has to change with it.
            Return "SmartOffice.rptPregledObracunaBlagajne.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These two attributes, repeated on every section and parameter property, hide the property
    ''' from property grids and stop the designer from serializing it. The values are therefore
    ''' always read live from the loaded report and never stored.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are addressed by zero-based position, so Section1 is the first section in
            ' the layout. Inserting, deleting or moving a section in the .rpt shifts what Section1
            ' through Section5 return, with no error raised by this class.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Same pattern as Section1: a property named SectionN reads index N-1. Section2
            ' therefore reads index 1.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section5 at index 4 is the last section with a named property. Any later section in
            ' the layout has to be reached through ReportDefinition.Sections directly.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_DatumOd() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters follow the same positional scheme, reading
            ' DataDefinition.ParameterFields. The property name is only a label for the index and
            ' is never compared with the field's real name. DatumOd at index 0 and DatumDo at
            ' index 1 are the first two entries in the report's parameter order.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_DatumDo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            ' NazivKorisnika through Kasa occupy indexes 2 to 13 in one unbroken run. Removing one
            ' of them from the report moves every later parameter down by one, and all the
            ' properties that follow would then read the wrong field.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_MT at index 4 and Parameter_mMT at index 19 are two separate fields, and
            ' the same holds for every name that exists with and without the m prefix. Choosing
            ' the wrong one of a pair reads or sets a different report parameter.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
        Get
            ' mTel, mFax, mZiro and mMB at indexes 9 to 12 sit in the same order as Tel, Fax, Ziro
            ' and MB at indexes 5 to 8. The offset between each pair is therefore 4, as in Tel at
            ' 5 and mTel at 9.
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_Kasa() As CrystalDecisions.Shared.IParameterField
        Get
            ' Kasa at index 13 ends the run that began at NazivKorisnika. The next index goes to
            ' rptInfo.
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
        Get
            ' rptInfo at index 14 and VrstaIspisa at index 15 come between the contact fields and
            ' the OIB pair.
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_VrstaIspisa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_OIB() As CrystalDecisions.Shared.IParameterField
        Get
            ' OIB at index 16 is followed directly by mOIB at index 17. Unlike the contact fields,
            ' these two are adjacent.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOIB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPeriod() As CrystalDecisions.Shared.IParameterField
        Get
            ' Indexes 18 to 22 hold mPeriod, mMT, mNaplatnoMjesto, mZ and mDatum, in that order.
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mMT() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mNaplatnoMjesto() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mZ() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mDatum() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica10() As CrystalDecisions.Shared.IParameterField
        Get
            ' From index 23 on, parameters come in pairs: an mOsnovica field followed by the mPDV
            ' field with the same suffix. The suffixes map to indexes as 10 at 23/24, 22 at 25/26,
            ' 23 at 27/28, 25 at 29/30, 5 at 31/32 and 13 at 33/34, so their order is not
            ' ascending and no index can be computed from a suffix.
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV10() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(24)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica22() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(25)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV22() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(26)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica23() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(27)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV23() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(28)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica25() As CrystalDecisions.Shared.IParameterField
        Get
            ' Example lookup: Osnovica25 is the fourth pair, so its index is 23 + 2 × 3 = 29, and
            ' its PDV partner is at 30.
            Return Me.DataDefinition.ParameterFields(29)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV25() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(30)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica5() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(31)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV5() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(32)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovica13() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(33)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPDV13() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(34)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovicaPP() As CrystalDecisions.Shared.IParameterField
        Get
            ' The pairing continues with mOsnovicaPP at 35 and mPP at 36. mOsnovicaPDV0 at 37 is
            ' then followed by mOslobodenoPDVa at 38, which does not share its suffix.
            Return Me.DataDefinition.ParameterFields(35)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mPP() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(36)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOsnovicaPDV0() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(37)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mOslobodenoPDVa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(38)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mVirman() As CrystalDecisions.Shared.IParameterField
        Get
            ' mVirman at 39 and mBruto at 40 are single fields, not part of a pair.
            Return Me.DataDefinition.ParameterFields(39)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_mBruto() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(40)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_NaslovDokumenta() As CrystalDecisions.Shared.IParameterField
        Get
            ' NaslovDokumenta at index 41 is the last named parameter, so the report must define
            ' at least 42 parameter fields in this order. A parameter appended to the .rpt needs a
            ' new property at index 42, while one inserted earlier shifts the index of every
            ' property after it.
            Return Me.DataDefinition.ParameterFields(41)
        End Get
    End Property
End Class
