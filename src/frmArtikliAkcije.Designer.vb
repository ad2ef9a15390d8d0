<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikliAkcije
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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblNaziv = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.lblIDArtikla = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtiklaNaslov = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.lblDatumOd = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.lblDatumDo = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.lblMPC1 = New System.Windows.Forms.Label()
        Me.nudMPC1 = New System.Windows.Forms.NumericUpDown()
        Me.lblPopustP = New System.Windows.Forms.Label()
        Me.nudPopustP = New System.Windows.Forms.NumericUpDown()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopustP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 18)
        Me.lblMT.Size = New System.Drawing.Size(90, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(110, 18)
        Me.cboMT.Size = New System.Drawing.Size(240, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(358, 12)
        Me.btnIspis.Size = New System.Drawing.Size(90, 32)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Text = "Ispis"
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 52)
        Me.dgv.Size = New System.Drawing.Size(780, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblNaziv
        '
        Me.lblNaziv.Location = New System.Drawing.Point(12, 324)
        Me.lblNaziv.Size = New System.Drawing.Size(130, 20)
        Me.lblNaziv.Name = "lblNaziv"
        Me.lblNaziv.Text = "Naziv akcije"
        Me.lblNaziv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNaziv
        '
        Me.txtNaziv.Location = New System.Drawing.Point(146, 324)
        Me.txtNaziv.Size = New System.Drawing.Size(236, 20)
        Me.txtNaziv.Name = "txtNaziv"
        Me.txtNaziv.MaxLength = 200
        '
        'lblIDArtikla
        '
        Me.lblIDArtikla.Location = New System.Drawing.Point(12, 352)
        Me.lblIDArtikla.Size = New System.Drawing.Size(130, 20)
        Me.lblIDArtikla.Name = "lblIDArtikla"
        Me.lblIDArtikla.Text = "Šifra artikla"
        Me.lblIDArtikla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(146, 352)
        Me.nudIDArtikla.Size = New System.Drawing.Size(120, 20)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Maximum = New Decimal(999999999999)
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNazivArtiklaNaslov
        '
        Me.lblNazivArtiklaNaslov.Location = New System.Drawing.Point(12, 380)
        Me.lblNazivArtiklaNaslov.Size = New System.Drawing.Size(130, 20)
        Me.lblNazivArtiklaNaslov.Name = "lblNazivArtiklaNaslov"
        Me.lblNazivArtiklaNaslov.Text = "Artikl"
        Me.lblNazivArtiklaNaslov.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(146, 380)
        Me.lblNazivArtikla.Size = New System.Drawing.Size(236, 20)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDatumOd
        '
        Me.lblDatumOd.Location = New System.Drawing.Point(12, 408)
        Me.lblDatumOd.Size = New System.Drawing.Size(130, 20)
        Me.lblDatumOd.Name = "lblDatumOd"
        Me.lblDatumOd.Text = "Datum od"
        Me.lblDatumOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Location = New System.Drawing.Point(146, 408)
        Me.dtpDatumOd.Size = New System.Drawing.Size(140, 20)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.CustomFormat = "dd.MM.yyyy HH:mm"
        '
        'lblDatumDo
        '
        Me.lblDatumDo.Location = New System.Drawing.Point(402, 324)
        Me.lblDatumDo.Size = New System.Drawing.Size(130, 20)
        Me.lblDatumDo.Name = "lblDatumDo"
        Me.lblDatumDo.Text = "Datum do"
        Me.lblDatumDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Location = New System.Drawing.Point(536, 324)
        Me.dtpDatumDo.Size = New System.Drawing.Size(140, 20)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.CustomFormat = "dd.MM.yyyy HH:mm"
        '
        'lblMPC1
        '
        Me.lblMPC1.Location = New System.Drawing.Point(402, 352)
        Me.lblMPC1.Size = New System.Drawing.Size(130, 20)
        Me.lblMPC1.Name = "lblMPC1"
        Me.lblMPC1.Text = "Akcijska MPC"
        Me.lblMPC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMPC1
        '
        Me.nudMPC1.Location = New System.Drawing.Point(536, 352)
        Me.nudMPC1.Size = New System.Drawing.Size(120, 20)
        Me.nudMPC1.Name = "nudMPC1"
        Me.nudMPC1.Maximum = New Decimal(999999999)
        Me.nudMPC1.DecimalPlaces = 2
        Me.nudMPC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPopustP
        '
        Me.lblPopustP.Location = New System.Drawing.Point(402, 380)
        Me.lblPopustP.Size = New System.Drawing.Size(130, 20)
        Me.lblPopustP.Name = "lblPopustP"
        Me.lblPopustP.Text = "Popust %"
        Me.lblPopustP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPopustP
        '
        Me.nudPopustP.Location = New System.Drawing.Point(536, 380)
        Me.nudPopustP.Size = New System.Drawing.Size(120, 20)
        Me.nudPopustP.Name = "nudPopustP"
        Me.nudPopustP.Maximum = New Decimal(100)
        Me.nudPopustP.DecimalPlaces = 2
        Me.nudPopustP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 448)
        Me.btnNoviUnos.Size = New System.Drawing.Size(110, 32)
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.Text = "Novi unos"
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(130, 448)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(248, 448)
        Me.btnBrisi.Size = New System.Drawing.Size(110, 32)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Text = "Briši"
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(682, 448)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmArtikliAkcije
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 496)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.nudPopustP)
        Me.Controls.Add(Me.lblPopustP)
        Me.Controls.Add(Me.nudMPC1)
        Me.Controls.Add(Me.lblMPC1)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.lblDatumDo)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.lblDatumOd)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.lblNazivArtiklaNaslov)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.lblIDArtikla)
        Me.Controls.Add(Me.txtNaziv)
        Me.Controls.Add(Me.lblNaziv)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmArtikliAkcije"
        Me.Text = "Akcije artikala"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopustP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblNaziv As System.Windows.Forms.Label
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents lblIDArtikla As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtiklaNaslov As System.Windows.Forms.Label
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents lblDatumOd As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDatumDo As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMPC1 As System.Windows.Forms.Label
    Friend WithEvents nudMPC1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPopustP As System.Windows.Forms.Label
    Friend WithEvents nudPopustP As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
