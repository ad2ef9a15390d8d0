' Declares the controls of a setup form built on the DevExpress XtraForm as Friend WithEvents
' fields, which other parts of this partial class can reference and bind to with Handles clauses.
' The fields cover tab controls and pages, text boxes, numeric spinners, a grid, check boxes,
' radio buttons, combo boxes and labels, plus two DevExpress buttons. None has an initializer, so
' each stays Nothing until other code assigns it. The Imports above apply only to this source
' file.
Imports ADODB
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Data.Sql
Imports System.ServiceModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a Handles clause bind to the field, and assigning a new control instance
    ''' moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnDalje1 As System.Windows.Forms.Button
    Friend WithEvents lblPasswordConfirm As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Like the other password boxes here, this is a plain TextBox, so its text shows unless
    ''' PasswordChar or UseSystemPasswordChar is set on it.
    ''' </summary>
    Friend WithEvents txtPasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A DataGridView raises its cell and selection events through this WithEvents field, so
    ''' handlers bind by name and break if the field is renamed.
    ''' </summary>
    Friend WithEvents dgvKonekcije As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtNazivKonekcije As System.Windows.Forms.TextBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so code that
    ''' loads stored IDs into this or the other ID spinners must respect the configured range.
    ''' </summary>
    Friend WithEvents nudIDKonekcije As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gbMT As System.Windows.Forms.GroupBox
    Friend WithEvents txtNazivMT As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbOperateri As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, so integer code needs an explicit conversion, and DecimalPlaces controls
    ''' how fractional values are displayed.
    ''' </summary>
    Friend WithEvents nudKratkaSifra As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudIDOper As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnDalje2 As System.Windows.Forms.Button
    Friend WithEvents btnPrev1 As System.Windows.Forms.Button
    Friend WithEvents btnPrev2 As System.Windows.Forms.Button
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons exclude each other only within the same parent container, so which group this
    ''' belongs to decides which options it switches off.
    ''' </summary>
    Friend WithEvents rbDefUgo As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' With ThreeState enabled, CheckState can also be Indeterminate, which Checked reports as
    ''' True.
    ''' </summary>
    Friend WithEvents chkFinStanjeNaSklKartici As System.Windows.Forms.CheckBox
    Friend WithEvents rbFormulaF734Merge As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbStanjeSviArtikli As System.Windows.Forms.RadioButton
    Friend WithEvents rbStanjePromet As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This shares the grouping rule above, so moving it to another container changes which buttons
    ''' it deselects.
    ''' </summary>
    Friend WithEvents rbCypherlab8200 As System.Windows.Forms.RadioButton
    Friend WithEvents chkPovezivanjePoduzeca As System.Windows.Forms.CheckBox
    Friend WithEvents chkAzurirajPodatkeDrugeDrzave As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing when no printer is chosen, so readers must
    ''' handle an empty selection.
    ''' </summary>
    Friend WithEvents cboPrinteri As System.Windows.Forms.ComboBox
    Friend WithEvents lblPOSPrinter As System.Windows.Forms.Label
    ''' <summary>
    ''' rbWin and rbRaw exclude each other only if they share a parent container.
    ''' </summary>
    Friend WithEvents rbWin As System.Windows.Forms.RadioButton
    Friend WithEvents rbRaw As System.Windows.Forms.RadioButton
    Friend WithEvents cboPrinteri2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblPOSPrinter2 As System.Windows.Forms.Label
    Friend WithEvents chkDevRacDevize As System.Windows.Forms.CheckBox
    Friend WithEvents txtEori As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' The default Maximum of a NumericUpDown is 100, so a port such as 587 can only be entered
    ''' once Maximum is raised; the Decimal Value needs conversion to an integer port.
    ''' </summary>
    Friend WithEvents nudSMTPServerPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNadleznaPU As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtKucniBroj As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtMjesto As System.Windows.Forms.TextBox
    Friend WithEvents chkUdioJMJTRGPrimka As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' An empty SelectedItem here also reads as Nothing, just as it does for the printer lists.
    ''' </summary>
    Friend WithEvents cboJezik As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents tx_vanjskiEXE As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblKonekcija As System.Windows.Forms.Label
    Friend WithEvents chkSmartCommSRV As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmartLoySRV As System.Windows.Forms.CheckBox
    Friend WithEvents chkNedozvoljenOdlazakUMinusTRG As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Also a plain TextBox, like the credential field below, so masking depends on its own
    ''' settings.
    ''' </summary>
    Friend WithEvents txtSRVCommUsr As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtSRVCommEndp As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtSRVCommPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    ''' <summary>
    ''' This and btnSpremi are DevExpress SimpleButtons unlike the other WinForms buttons, but they
    ''' still raise Click, so Handles clauses work the same way.
    ''' </summary>
    Friend WithEvents btn_cancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSpremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' An assignment to Value outside Minimum..Maximum throws rather than clamping, while user
    ''' input is clamped by the control itself.
    ''' </summary>
    Friend WithEvents nud_razlikaNC As System.Windows.Forms.NumericUpDown

End Class
