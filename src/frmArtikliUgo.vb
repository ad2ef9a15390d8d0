' Holds the control fields of a DevExpress XtraForm as one part of a partial class marked as
' Windows Forms designer output. Each control is a Friend WithEvents field, so handlers declared
' with Handles clauses in this class follow whatever instance the field holds. The two fields at
' the end keep form state that is not a control.
Imports System.Data.SqlClient
Imports System.Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any WithEvents field detaches its Handles-bound handlers from the
    ''' old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnGlavniEan As System.Windows.Forms.Button
    Friend WithEvents dgEAN As System.Windows.Forms.DataGridView
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents btnDodajEAN As System.Windows.Forms.Button
    Friend WithEvents btnBrisiEAN As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboFinTroskovi As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents chkMedij As System.Windows.Forms.CheckBox
    Friend WithEvents chkPovrat As System.Windows.Forms.CheckBox
    Friend WithEvents chkBon As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrepaid As System.Windows.Forms.CheckBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field and nud_multiplikator_kolicine further down are two separate controls, so a value
    ''' entered in one is not seen by code that reads the other.
    ''' </summary>
    Friend WithEvents nudMultiplikatorKolicine As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMalaPorcijaMPCUdio As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkMalaPorcija As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiniBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkObavezanKupac As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtvoreniOpis As System.Windows.Forms.CheckBox
    Friend WithEvents chkArtiklKaoPoruka As System.Windows.Forms.CheckBox
    Friend WithEvents chkPolaPola As System.Windows.Forms.CheckBox
    Friend WithEvents chkDozvoljenPopust As System.Windows.Forms.CheckBox
    Friend WithEvents chkDozvoljenHAKPopust As System.Windows.Forms.CheckBox
    Friend WithEvents chkDnevnaPonuda As System.Windows.Forms.CheckBox
    Friend WithEvents chkDozvoljenUnosMase As System.Windows.Forms.CheckBox
    Friend WithEvents chkHotel As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents gantner_max_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents gantner_min_kol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is distinct from nudMultiplikatorKolicine above, despite the similar name.
    ''' </summary>
    Friend WithEvents nud_multiplikator_kolicine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents nud_gantner_id_artikla_prekoracenja As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_gantner_postpaid As System.Windows.Forms.CheckBox
    Friend WithEvents chk_obavezna_registracija_medija As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents nud_gantner_id As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' The controls inside this group box are still plain fields of the form, so code reaches them
    ''' by name and not through the group box.
    ''' </summary>
    Friend WithEvents gb_grupa_konta As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_grupa_prihoda As System.Windows.Forms.ComboBox
    Friend WithEvents chk_dozvoljena_pansionska_prehrana As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level makes this field Private, and it stays False until some code assigns it.
    ''' </summary>
    Dim mAutoGenPlu As Boolean
    ''' <summary>
    ''' This field is Private like the one above and reads 0 until it is assigned.
    ''' </summary>
    Dim myVrstaArtikla As Integer

End Class
