<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRekapitulacijaDokumenata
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
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTrgovina As System.Windows.Forms.RadioButton
    Friend WithEvents rbUgostiteljstvo As System.Windows.Forms.RadioButton
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents rbOtpisi As System.Windows.Forms.RadioButton
    Friend WithEvents rbMedjusklI As System.Windows.Forms.RadioButton
    Friend WithEvents rbMedjusklU As System.Windows.Forms.RadioButton
    Friend WithEvents rbPovrati As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrimke As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents rbSastavnice As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRekapitulacija As System.Windows.Forms.DataGridView
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents lblKupacDobav As System.Windows.Forms.Label
    Friend WithEvents btnIspisDetaljni As System.Windows.Forms.Button
    Friend WithEvents rbOtpremnice As System.Windows.Forms.RadioButton
    Friend WithEvents rbVPRacuni As System.Windows.Forms.RadioButton
    Friend WithEvents rbPonude As System.Windows.Forms.RadioButton
    Friend WithEvents btnMedjuIzlaz As System.Windows.Forms.Button
    Friend WithEvents chkSamoNezakljuceni As System.Windows.Forms.CheckBox
    Friend WithEvents rbInventure As System.Windows.Forms.RadioButton
    Friend WithEvents rbZapisnik As System.Windows.Forms.RadioButton
    Friend WithEvents rbSviDokumenti As System.Windows.Forms.RadioButton
    Friend WithEvents rbKonsignacija As System.Windows.Forms.RadioButton
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDokumenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojDokumenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosAmb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosSAmb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbnt_donacije As System.Windows.Forms.RadioButton
    Friend WithEvents rbIzdatnice As System.Windows.Forms.RadioButton
    Friend WithEvents rbKalo As RadioButton
End Class
