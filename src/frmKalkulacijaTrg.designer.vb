<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvKalkulacija As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents nudIDKalk As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUpdateGlave As System.Windows.Forms.Button
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown

    Friend WithEvents chkRbtZbroj As System.Windows.Forms.CheckBox
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents KalkulacijeGridBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents KalkulacijeGridTableAdapter As SmartOffice.RenveRiaDataSetTableAdapters.KalkulacijeGridTableAdapter
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudIDPrimke As System.Windows.Forms.NumericUpDown
    Friend WithEvents KalkulacijeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnDeklaracije As System.Windows.Forms.Button
    Friend WithEvents chkKonsignacija As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDatumZaklj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnTroskovi As System.Windows.Forms.Button
    Friend WithEvents nudZavisniTroskovi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nudIznosRacuna As System.Windows.Forms.NumericUpDown
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZadnjaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtZbroj As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RbtOsnovni_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtOsnovni_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni1_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni1_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni2_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni2_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni3_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni3_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni4_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni4_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni5_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RbtDodatni5_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkupniRabat_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkupniRabat_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Marza_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Marza_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_KN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZavisniTrosak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnUlazniPDV As System.Windows.Forms.Button
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnTecajDrzave As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblZDatum As System.Windows.Forms.Label
    Friend WithEvents lblZKalk As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudZ_Trosak As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTrosak As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblUkupno As System.Windows.Forms.Label
    Friend WithEvents nudUkupniIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKolicina As System.Windows.Forms.Label
    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_UkRbtP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_UkRbt As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtUkP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtUk As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudZ_MPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Ambalaza As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_PDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Marza As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_PDVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_MarzaP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat5P As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat4P As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat3P As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat2P As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat1P As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_RabatOsnP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_NC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Rabat1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_RabatOsn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudZ_Fakturna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudAmbalaza As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPorez As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarza As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVPosto As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarzaPosto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudRbtPostoDod5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtPostoDod4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtPostoDod3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtPostoDod2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtPostoDod1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRbtPosto As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatDodatni5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatDodatni4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatDodatni3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatDodatni2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatDodatni1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatOsnovni As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFakturna As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblValuta As System.Windows.Forms.Label
    Friend WithEvents btnBrisi2 As System.Windows.Forms.Button
    Friend WithEvents nudMPC2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSpremi2 As System.Windows.Forms.Button
    Friend WithEvents cboDrzava As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents dgvMPCDrzave As System.Windows.Forms.DataGridView
    Friend WithEvents IDDrzave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents pnlUdio As System.Windows.Forms.Panel
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents nudUnesenaKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label

End Class
