<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRacunaTekstil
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
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbNezakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents rbZakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRekapitulacijaRacuna As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnKopija As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvGlave As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvStavke As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents NazivPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtKupac As System.Windows.Forms.TextBox
    Friend WithEvents gbFilterOperater As System.Windows.Forms.GroupBox
    Friend WithEvents chkFilterOperater As System.Windows.Forms.CheckBox
    Friend WithEvents cboFilterOperater As System.Windows.Forms.ComboBox
    Friend WithEvents nudUkupanIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IDStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojHEX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumRacuna1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PopustRacun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZKI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JIR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParagonBrRacun As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
