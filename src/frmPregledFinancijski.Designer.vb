<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPregledFinancijski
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

    Friend WithEvents gb As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgvFinPregled As System.Windows.Forms.DataGridView
    Friend WithEvents FinPregledBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregledFinMPRZakljuceno As System.Windows.Forms.DataGridView
    Friend WithEvents PregledFinMPRZakljucenoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgvPregledFinMPRZakljucenoVirman As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFinPregledVirman As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPN_Virman As System.Windows.Forms.Label
    Friend WithEvents lblPN As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkGrupirajBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents chkGrupirajMT As System.Windows.Forms.CheckBox
    Friend WithEvents IDPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkRazdvojiVirmane As System.Windows.Forms.CheckBox
    Friend WithEvents chkHotel As System.Windows.Forms.CheckBox

    Dim mTable As DataTable
    Dim mTable1 As DataTable
    Dim mTable2 As DataTable
    Dim mTable3 As DataTable
    Dim mTableAmb As DataTable
End Class
