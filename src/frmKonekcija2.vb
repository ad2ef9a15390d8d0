' Declares the fields for every control and component of a Windows Forms form that is marked as
' designer generated and split across partial class declarations. Each field is Friend WithEvents,
' so any code in the same assembly can reach the controls, and handlers in the class can bind to
' their events with Handles clauses. The fields are only references, and each stays Nothing until
' a control is assigned to it. The nesting of tab pages, group boxes, panels and grids comes from
' adding controls to a parent's Controls collection, not from the order of these declarations.
' Option Strict Off lets code in this class convert Decimal, Object and String values implicitly,
' so a bad conversion fails at run time rather than at compile time.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports ADODB
Imports System.Windows.Forms
Imports System.Resources


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind with Handles clauses. Assigning a new control to one of these
    ''' fields detaches the handlers from the old one and attaches them to the new one. Renaming a
    ''' field breaks every Handles clause and designer reference that uses the old name.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages collection, and
    ''' declaring the field here does not place it. A control belongs to one parent at a time, so
    ''' adding the page to a second TabControl removes it from the first.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnDalje1 As System.Windows.Forms.Button
    Friend WithEvents lblPasswordConfirm As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswordConfirm As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Click fires for a mouse click, for the Space key while the button has focus, and for Enter
    ''' when the form's AcceptButton points at it, so a handler cannot assume the mouse was used.
    ''' </summary>
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With AllowUserToAddRows at its default of True, the grid shows a trailing row whose IsNewRow
    ''' is True and whose cells are empty. A loop over Rows therefore meets one extra row that holds
    ''' no saved data.
    ''' </summary>
    Friend WithEvents dgvKonekcije As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Masking with PasswordChar or UseSystemPasswordChar changes only what is drawn. Text still
    ''' returns the characters exactly as typed.
    ''' </summary>
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtNazivKonekcije As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text returns exactly what the user typed, leading and trailing spaces included, so code that
    ''' reads it gets those spaces unless it trims them.
    ''' </summary>
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped to Minimum..Maximum. Setting a value outside that
    ''' range throws ArgumentOutOfRangeException instead of clamping. Under Option Strict Off,
    ''' converting it to Integer is implicit and throws OverflowException past Int32.
    ''' </summary>
    Friend WithEvents nudIDKonekcije As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblServer As System.Windows.Forms.Label
    Friend WithEvents lblFeedback As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gbMT As System.Windows.Forms.GroupBox
    Friend WithEvents txtNazivMT As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown defaults to Minimum 0 and Maximum 100. Unless the range is raised, an ID above
    ''' 100 cannot be entered or assigned to this control.
    ''' </summary>
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbOperateri As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudKratkaSifra As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudIDOper As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnDalje2 As System.Windows.Forms.Button
    Friend WithEvents btnPrev1 As System.Windows.Forms.Button
    Friend WithEvents btnPrev2 As System.Windows.Forms.Button
    ''' <summary>
    ''' SelectedIndex is -1 while the control has no pages. Switching pages raises Selecting and
    ''' Deselecting before SelectedIndexChanged, and setting Cancel in Selecting keeps the current
    ''' page.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons with AutoCheck uncheck only their siblings in the same parent container. The
    ''' container each button is added to, not its declaration next to rbDefTrg, decides which
    ''' options exclude each other.
    ''' </summary>
    Friend WithEvents rbDefUgo As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefTrg As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Checked reports True for both the Checked and the Indeterminate state, and only CheckState
    ''' tells them apart. A click can reach Indeterminate only when ThreeState is True.
    ''' </summary>
    Friend WithEvents chkGO As System.Windows.Forms.CheckBox
    Friend WithEvents chkOM As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkArtikliDobavDokumenti As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrimkaKalkulacija As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoBrojDok As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiskalniDan As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrderman As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDPlacanjaVanjski As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDMTVanjski As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDPartneraVanjski As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDOdjelaVanjski As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDArtiklaVanjski As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoGenGastroPlu As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrijenosVage As System.Windows.Forms.CheckBox
    Friend WithEvents chkKalkVidljivaUDok As System.Windows.Forms.CheckBox
    Friend WithEvents chkNedozvoljenOdlazakUMinusUGO As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' If these three buttons share one container, at most one of them is checked. All three can
    ''' still be False when none is checked by default, so code reading this group needs a case for
    ''' that.
    ''' </summary>
    Friend WithEvents rbSamostalni As System.Windows.Forms.RadioButton
    Friend WithEvents rbCentrala As System.Windows.Forms.RadioButton
    Friend WithEvents rbBackOffice As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing until an item is chosen. With the default
    ''' DropDown style the user can also type text that matches no item: Text returns that text, but
    ''' SelectedIndex does not reflect it.
    ''' </summary>
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cboVaga_Broj As System.Windows.Forms.ComboBox
    Friend WithEvents lblBrojVaga As System.Windows.Forms.Label
    Friend WithEvents cboVaga_Port As System.Windows.Forms.ComboBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cboVaga_Vrsta As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFlagVagano As System.Windows.Forms.TextBox
    Friend WithEvents btnSpremiFlag As System.Windows.Forms.Button
    Friend WithEvents btnBrisiFlag As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A DataGridViewColumn can belong to only one grid at a time, and adding one that is already
    ''' in another grid's Columns throws. This grid, dgvKonekcije and dgvVage each need their own
    ''' column objects.
    ''' </summary>
    Friend WithEvents dgFlagVagano As System.Windows.Forms.DataGridView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboZnamSifre As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents gbVerzijaDatalogic As System.Windows.Forms.GroupBox
    Friend WithEvents rbFormulaStara As System.Windows.Forms.RadioButton
    Friend WithEvents rbFormulaNova As System.Windows.Forms.RadioButton
    Friend WithEvents gbPutanjaProgramazaRT As System.Windows.Forms.GroupBox
    Friend WithEvents btnProgramRT As System.Windows.Forms.Button
    Friend WithEvents txtProgramRT As System.Windows.Forms.TextBox
    Friend WithEvents gbLokacijaRTDatUlaz As System.Windows.Forms.GroupBox
    Friend WithEvents txtRTUlaz As System.Windows.Forms.TextBox
    Friend WithEvents btnRTUlaz As System.Windows.Forms.Button
    Friend WithEvents gbLokacijaRTDatIzlaz As System.Windows.Forms.GroupBox
    Friend WithEvents txtRTIzlaz As System.Windows.Forms.TextBox
    Friend WithEvents btnRTIzlaz As System.Windows.Forms.Button
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents chkLogoDok As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' MaxLength defaults to 32767, so the box itself does not hold input to any particular length,
    ''' and any length rule has to be applied to Text by the code that reads it.
    ''' </summary>
    Friend WithEvents txtOIB As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents txtZiroRn As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtTel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedChanged fires on the button being checked and again on the button being cleared. A
    ''' handler shared by rbPDV_R2, rbPDV_R1 and rbUSusPDVNE therefore runs twice for one switch.
    ''' </summary>
    Friend WithEvents rbPDV_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPDV_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbUSusPDVNE As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNC_Aritmeticka As System.Windows.Forms.RadioButton
    Friend WithEvents rbNC_prosjek As System.Windows.Forms.RadioButton
    Friend WithEvents chkDeviznaKalkulacija As System.Windows.Forms.CheckBox
    Friend WithEvents chkHotelTuristSoft As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' OpenFileDialog is a component, not a control, and returns a path only when ShowDialog
    ''' reports OK. A cancelled dialog leaves FileName at its last value.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkAutoKreiranjeZapisnika As System.Windows.Forms.CheckBox
    Friend WithEvents chkVPCUOtpremnici As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoGenTrgMedjuskl As System.Windows.Forms.CheckBox
    Friend WithEvents chkPretvorbaPristigliPodaci As System.Windows.Forms.CheckBox
    Friend WithEvents chkZakljucavanjePoslovanja As System.Windows.Forms.CheckBox
    Friend WithEvents chkZalihaInvLista As System.Windows.Forms.CheckBox
    Friend WithEvents chkZapisnikMPCNC As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With Windows authentication SqlClient connects as the logged-on Windows account and ignores
    ''' User ID and Password, so txtUser and txtPassword matter only when SQL Server authentication
    ''' is chosen.
    ''' </summary>
    Friend WithEvents rbWinAuth As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When it shares a parent with rbWinAuth, checking either button clears the other. Before the
    ''' user picks, both can be False.
    ''' </summary>
    Friend WithEvents rbSQLServerAuth As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These are column objects rather than controls. Their field names match the column names, so
    ''' renaming one also changes the name that code uses to index grid cells.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A column has both a Name and a DataPropertyName. Indexing Cells by string uses Name, while
    ''' binding to a data source matches DataPropertyName, and the two need not be the same.
    ''' </summary>
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Server As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Baza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents User As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Zaporka As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Checkbox cells in a new or unbound row can hold Nothing or DBNull rather than True or False,
    ''' so reading KonekcijaAuth must handle a missing value.
    ''' </summary>
    Friend WithEvents KonekcijaAuth As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblVrstaVage As System.Windows.Forms.Label
    Friend WithEvents lblNazivVage As System.Windows.Forms.Label
    Friend WithEvents txtNazivVage As System.Windows.Forms.TextBox
    Friend WithEvents cboModelVage As System.Windows.Forms.ComboBox
    Friend WithEvents lblModelVage As System.Windows.Forms.Label
    Friend WithEvents lblIPAdresa As System.Windows.Forms.Label
    ''' <summary>
    ''' The TextBox accepts any text and does not limit input to an address format, so code that
    ''' parses this value must cope with any string.
    ''' </summary>
    Friend WithEvents txtIPAdresa As System.Windows.Forms.TextBox
    Friend WithEvents cboVrstaKomunikacije As System.Windows.Forms.ComboBox
    Friend WithEvents lblVrstaKomunikacije As System.Windows.Forms.Label
    Friend WithEvents chkAktivno As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' CurrentRow is Nothing when the grid has no current cell, for example when it holds no rows.
    ''' Code reacting to a selection here must handle that case.
    ''' </summary>
    Friend WithEvents dgvVage As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremiVagu As System.Windows.Forms.Button
    Friend WithEvents btnBrisiVagu As System.Windows.Forms.Button
    Friend WithEvents btnNovaVaga As System.Windows.Forms.Button
    ''' <summary>
    ''' While the panel's Enabled or Visible is False, every child control inside it reports False
    ''' as well. Each child's own setting comes back when the panel is turned on again.
    ''' </summary>
    Friend WithEvents pnlVage As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same default range of 0 to 100 applies here unless Maximum is raised.
    ''' </summary>
    Friend WithEvents nudIDVage As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboBrojTipki As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' The scale grid's columns are kept apart from the scale input controls (for example
    ''' txtNazivVage and the NazivVage column), so a value shown in the grid and the one being
    ''' edited are separate objects.
    ''' </summary>
    Friend WithEvents IDVage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkIspisiNazivFirmeNaA4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogoDokPlusTekst As System.Windows.Forms.CheckBox
    Friend WithEvents chkIspisMemorandum As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnosBrutoCijeneUGOPrimka As System.Windows.Forms.CheckBox
    Friend WithEvents chkFinStanjeNaSklKartici As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' It is declared apart from rbFormulaStara and rbFormulaNova, but it joins their exclusive
    ''' group only if it shares their parent container.
    ''' </summary>
    Friend WithEvents rbFormulaF734Merge As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbStanjeSviArtikli As System.Windows.Forms.RadioButton
    Friend WithEvents rbStanjePromet As System.Windows.Forms.RadioButton
    Friend WithEvents rbCypherlab8200 As System.Windows.Forms.RadioButton
    Friend WithEvents chkPovezivanjePoduzeca As System.Windows.Forms.CheckBox
    Friend WithEvents chkAzurirajPodatkeDrugeDrzave As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting SelectedItem to a value that is not in Items selects nothing and leaves
    ''' SelectedIndex at -1. Restoring a stored choice therefore needs a case for an entry that is
    ''' no longer listed.
    ''' </summary>
    Friend WithEvents cboPrinteri As System.Windows.Forms.ComboBox
    Friend WithEvents lblPOSPrinter As System.Windows.Forms.Label
    Friend WithEvents rbWin As System.Windows.Forms.RadioButton
    Friend WithEvents rbRaw As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' This is a separate list from cboPrinteri, so filling one does not fill the other, and each
    ''' keeps its own selection.
    ''' </summary>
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
    ''' The port is a Decimal like every NumericUpDown value. It must be converted before any API
    ''' that takes an Integer port, and TCP ports only run from 0 to 65535.
    ''' </summary>
    Friend WithEvents nudSMTPServerPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNadleznaPU As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtKucniBroj As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtMjesto As System.Windows.Forms.TextBox
    Friend WithEvents chkUdioJMJTRGPrimka As System.Windows.Forms.CheckBox
    Friend WithEvents cboJezik As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field uses a different prefix from the other text boxes, so a search for txt-prefixed
    ''' fields misses it.
    ''' </summary>
    Friend WithEvents tx_vanjskiEXE As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' When AutoSize is True the label resizes to fit its Text, so a long value can run over
    ''' neighbouring controls.
    ''' </summary>
    Friend WithEvents lblKonekcija As System.Windows.Forms.Label
    Friend WithEvents chkSmartCommSRV As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmartLoySRV As System.Windows.Forms.CheckBox
    Friend WithEvents chkNedozvoljenOdlazakUMinusTRG As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSRVCommUsr As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtSRVCommEndp As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    ''' <summary>
    ''' As with txtPassword, any masking here changes only the display, and Text returns the
    ''' characters as typed.
    ''' </summary>
    Friend WithEvents txtSRVCommPwd As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A label takes no focus itself. With UseMnemonic, an ampersand in its Text makes Alt plus
    ''' that letter move focus to the next control in tab order, so TabIndex order decides which
    ''' control receives it.
    ''' </summary>
    Friend WithEvents Label56 As System.Windows.Forms.Label

End Class
