<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRacuna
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
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnKopija As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents nudUkupanIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvGlave As System.Windows.Forms.DataGridView
    Friend WithEvents dgvStavke As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents rbNezakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents rbZakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents SatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnRekapitulacijaRacuna As System.Windows.Forms.Button
    Friend WithEvents gbFilterOperater As System.Windows.Forms.GroupBox
    Friend WithEvents chkFilterOperater As System.Windows.Forms.CheckBox
    Friend WithEvents cboFilterOperater As System.Windows.Forms.ComboBox
    Friend WithEvents NazivPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorezID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Osnovica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPoreza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPOsn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPIznosPoreza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtKupac As System.Windows.Forms.TextBox
    Friend WithEvents gbFilterVrstePlacanja As System.Windows.Forms.GroupBox
    Friend WithEvents chkFilterVrstePlacanja As System.Windows.Forms.CheckBox
    Friend WithEvents cboFilterVrstePlacanja As System.Windows.Forms.ComboBox
    Friend WithEvents chkFilterR1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnPromjenaKupca As System.Windows.Forms.Button
    Friend WithEvents chkVirman As System.Windows.Forms.CheckBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumRacuna1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojHEX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PopustRacun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZKI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JIR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParagonBrRacun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnKopijaPOSPrinter As System.Windows.Forms.Button
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFilterKupac As System.Windows.Forms.ComboBox
End Class
