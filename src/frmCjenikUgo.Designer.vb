<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCjenikUgo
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
    Friend WithEvents rbCjenikPriprema As System.Windows.Forms.RadioButton
    Friend WithEvents rbCjenikAktivni As System.Windows.Forms.RadioButton
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkZamjenaCjenika As System.Windows.Forms.CheckBox
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents btnAktiviraj As System.Windows.Forms.Button
    Friend WithEvents btnDeaktiviraj As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents gbArtikli As System.Windows.Forms.GroupBox
    Friend WithEvents nudCijena1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudCijena5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudCijena4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijena3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijena2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCjenik As System.Windows.Forms.DataGridView
    Friend WithEvents CjenikBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents lblTekst As System.Windows.Forms.Label
    Friend WithEvents prog1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnPrikaži As System.Windows.Forms.Button
    Friend WithEvents btnInitPripreme As System.Windows.Forms.Button
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOtvorenaCijena As System.Windows.Forms.CheckBox
    Friend WithEvents lblVrijediOd As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserKreiranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumKreiranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserAktiviranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumAktiviranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtvorenaCijena As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents chkCjenikLokalno As System.Windows.Forms.CheckBox
    Friend WithEvents nudVrsta As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbSortIDArtikla As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortNaziv As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_vidljivost As System.Windows.Forms.Button
End Class
