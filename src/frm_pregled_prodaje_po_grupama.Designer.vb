<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pregled_prodaje_po_grupama
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboOdjeli = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbDatum = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_bez_repke = New System.Windows.Forms.CheckBox()
        Me.chk_po_artiklima = New System.Windows.Forms.CheckBox()
        Me.gb_odabir = New System.Windows.Forms.GroupBox()
        Me.lbl_odjeli = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.idartikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odjel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_odjela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.brutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ruc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbDatum.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gb_odabir.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(87, 17)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(259, 21)
        Me.cboMT.TabIndex = 2
        Me.cboMT.Tag = "-1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Mjesto troška:"
        '
        'cboOdjeli
        '
        Me.cboOdjeli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOdjeli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOdjeli.Enabled = False
        Me.cboOdjeli.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboOdjeli.FormattingEnabled = True
        Me.cboOdjeli.Location = New System.Drawing.Point(87, 44)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.Size = New System.Drawing.Size(259, 21)
        Me.cboOdjeli.TabIndex = 35
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(10, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Odjeli:"
        '
        'gbDatum
        '
        Me.gbDatum.Controls.Add(Me.dtpDatumOd)
        Me.gbDatum.Controls.Add(Me.Label3)
        Me.gbDatum.Controls.Add(Me.dtpDatumDo)
        Me.gbDatum.Controls.Add(Me.Label4)
        Me.gbDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbDatum.Location = New System.Drawing.Point(354, 11)
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.Size = New System.Drawing.Size(205, 89)
        Me.gbDatum.TabIndex = 37
        Me.gbDatum.TabStop = False
        Me.gbDatum.Text = "Period"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.CustomFormat = "dd.MM.yyyy"
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.Location = New System.Drawing.Point(91, 17)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(101, 21)
        Me.dtpDatumOd.TabIndex = 0
        Me.dtpDatumOd.Value = New Date(2017, 3, 28, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(49, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Od:"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.CustomFormat = "dd.MM.yyyy"
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.Location = New System.Drawing.Point(91, 56)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(101, 21)
        Me.dtpDatumDo.TabIndex = 1
        Me.dtpDatumDo.Value = New Date(2017, 3, 28, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(49, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Do:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_bez_repke)
        Me.GroupBox1.Controls.Add(Me.chk_po_artiklima)
        Me.GroupBox1.Controls.Add(Me.gb_odabir)
        Me.GroupBox1.Controls.Add(Me.gbDatum)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboOdjeli)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 106)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        '
        'chk_bez_repke
        '
        Me.chk_bez_repke.AutoSize = True
        Me.chk_bez_repke.Location = New System.Drawing.Point(87, 76)
        Me.chk_bez_repke.Name = "chk_bez_repke"
        Me.chk_bez_repke.Size = New System.Drawing.Size(115, 17)
        Me.chk_bez_repke.TabIndex = 40
        Me.chk_bez_repke.Text = "bez reprezentacije"
        Me.chk_bez_repke.UseVisualStyleBackColor = True
        '
        'chk_po_artiklima
        '
        Me.chk_po_artiklima.AutoSize = True
        Me.chk_po_artiklima.Checked = True
        Me.chk_po_artiklima.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_po_artiklima.Location = New System.Drawing.Point(227, 76)
        Me.chk_po_artiklima.Name = "chk_po_artiklima"
        Me.chk_po_artiklima.Size = New System.Drawing.Size(121, 17)
        Me.chk_po_artiklima.TabIndex = 39
        Me.chk_po_artiklima.Text = "razdvoji po artiklima"
        Me.chk_po_artiklima.UseVisualStyleBackColor = True
        '
        'gb_odabir
        '
        Me.gb_odabir.Controls.Add(Me.lbl_odjeli)
        Me.gb_odabir.Location = New System.Drawing.Point(574, 11)
        Me.gb_odabir.Name = "gb_odabir"
        Me.gb_odabir.Size = New System.Drawing.Size(401, 89)
        Me.gb_odabir.TabIndex = 38
        Me.gb_odabir.TabStop = False
        Me.gb_odabir.Tag = "-1"
        Me.gb_odabir.Text = "Odabir"
        '
        'lbl_odjeli
        '
        Me.lbl_odjeli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_odjeli.Location = New System.Drawing.Point(3, 17)
        Me.lbl_odjeli.Name = "lbl_odjeli"
        Me.lbl_odjeli.Size = New System.Drawing.Size(395, 69)
        Me.lbl_odjeli.TabIndex = 0
        Me.lbl_odjeli.Tag = "-1"
        Me.lbl_odjeli.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 504)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(984, 57)
        Me.GroupBox3.TabIndex = 39
        Me.GroupBox3.TabStop = False
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.ok_32
        Me.btnPrikazi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPrikazi.Location = New System.Drawing.Point(6, 12)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Size = New System.Drawing.Size(112, 38)
        Me.btnPrikazi.TabIndex = 0
        Me.btnPrikazi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnIspis.Location = New System.Drawing.Point(751, 14)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(112, 38)
        Me.btnIspis.TabIndex = 1
        Me.btnIspis.TabStop = False
        Me.btnIspis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOdustani.Location = New System.Drawing.Point(869, 14)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(113, 38)
        Me.btnOdustani.TabIndex = 2
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dg)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(984, 398)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idartikla, Me.odjel, Me.naziv_odjela, Me.naziv, Me.kolicina, Me.brutto, Me.netto, Me.pdv, Me.pp, Me.ambalaza, Me.nc, Me.ruc})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle7
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(3, 17)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.Size = New System.Drawing.Size(978, 378)
        Me.dg.TabIndex = 0
        '
        'idartikla
        '
        Me.idartikla.DataPropertyName = "idartikla"
        Me.idartikla.HeaderText = "idartikla"
        Me.idartikla.Name = "idartikla"
        Me.idartikla.ReadOnly = True
        Me.idartikla.Visible = False
        '
        'odjel
        '
        Me.odjel.DataPropertyName = "odjel"
        Me.odjel.HeaderText = "odjel"
        Me.odjel.Name = "odjel"
        Me.odjel.ReadOnly = True
        Me.odjel.Visible = False
        '
        'naziv_odjela
        '
        Me.naziv_odjela.DataPropertyName = "naziv_odjela"
        Me.naziv_odjela.HeaderText = "Odjel (Grupa)"
        Me.naziv_odjela.Name = "naziv_odjela"
        Me.naziv_odjela.ReadOnly = True
        Me.naziv_odjela.Width = 180
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.NullValue = Nothing
        Me.naziv.DefaultCellStyle = DataGridViewCellStyle9
        Me.naziv.HeaderText = "Artikl"
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        Me.naziv.Width = 200
        '
        'kolicina
        '
        Me.kolicina.DataPropertyName = "kolicina"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N3"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.kolicina.DefaultCellStyle = DataGridViewCellStyle10
        Me.kolicina.HeaderText = "kol"
        Me.kolicina.Name = "kolicina"
        Me.kolicina.ReadOnly = True
        '
        'brutto
        '
        Me.brutto.DataPropertyName = "brutto"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.brutto.DefaultCellStyle = DataGridViewCellStyle11
        Me.brutto.HeaderText = "brutto"
        Me.brutto.Name = "brutto"
        Me.brutto.ReadOnly = True
        '
        'netto
        '
        Me.netto.DataPropertyName = "netto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.netto.DefaultCellStyle = DataGridViewCellStyle6
        Me.netto.HeaderText = "netto"
        Me.netto.Name = "netto"
        Me.netto.ReadOnly = True
        '
        'pdv
        '
        Me.pdv.DataPropertyName = "pdv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.pdv.DefaultCellStyle = DataGridViewCellStyle2
        Me.pdv.HeaderText = "pdv"
        Me.pdv.Name = "pdv"
        Me.pdv.ReadOnly = True
        '
        'pp
        '
        Me.pp.DataPropertyName = "pp"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.pp.DefaultCellStyle = DataGridViewCellStyle3
        Me.pp.HeaderText = "pp"
        Me.pp.Name = "pp"
        Me.pp.ReadOnly = True
        '
        'ambalaza
        '
        Me.ambalaza.DataPropertyName = "ambalaza"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ambalaza.DefaultCellStyle = DataGridViewCellStyle12
        Me.ambalaza.HeaderText = "pov.nak"
        Me.ambalaza.Name = "ambalaza"
        Me.ambalaza.ReadOnly = True
        '
        'nc
        '
        Me.nc.DataPropertyName = "nc"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.nc.DefaultCellStyle = DataGridViewCellStyle5
        Me.nc.HeaderText = "nabava"
        Me.nc.Name = "nc"
        Me.nc.ReadOnly = True
        '
        'ruc
        '
        Me.ruc.DataPropertyName = "ruc"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.ruc.DefaultCellStyle = DataGridViewCellStyle8
        Me.ruc.HeaderText = "RUC"
        Me.ruc.Name = "ruc"
        Me.ruc.ReadOnly = True
        '
        'frm_pregled_prodaje_po_grupama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_pregled_prodaje_po_grupama"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pregled prodaje po grupama artikala"
        Me.gbDatum.ResumeLayout(False)
        Me.gbDatum.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gb_odabir.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gb_odabir As System.Windows.Forms.GroupBox
    Friend WithEvents chk_po_artiklima As System.Windows.Forms.CheckBox
    Friend WithEvents chk_bez_repke As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_odjeli As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents idartikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents odjel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_odjela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ruc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
