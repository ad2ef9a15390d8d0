Partial Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledVirmanskihRacuna))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cb_poBrFakture = New System.Windows.Forms.CheckBox()
        Me.chkOznaciRacune = New System.Windows.Forms.CheckBox()
        Me.chkIspisDatuma = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbSortPoBroju = New System.Windows.Forms.RadioButton()
        Me.rbSortPoDatumu = New System.Windows.Forms.RadioButton()
        Me.dtpDatumFakture = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbNefakturirano = New System.Windows.Forms.RadioButton()
        Me.rbFakturirano = New System.Windows.Forms.RadioButton()
        Me.gbZbirno = New System.Windows.Forms.GroupBox()
        Me.rbZbirnoNE = New System.Windows.Forms.RadioButton()
        Me.rbZbirnoDA = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboKupac = New System.Windows.Forms.ComboBox()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnRobno = New System.Windows.Forms.Button()
        Me.btnFakturirajVI = New System.Windows.Forms.Button()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnPromjenaTeksta = New System.Windows.Forms.Button()
        Me.btnIspisSvihFakturiranih = New System.Windows.Forms.Button()
        Me.btnFaktura = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgGlava = New System.Windows.Forms.DataGridView()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IspisFakture = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.FaktureBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbZbirno.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgGlava, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaktureBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cb_poBrFakture)
        Me.GroupBox1.Controls.Add(Me.chkOznaciRacune)
        Me.GroupBox1.Controls.Add(Me.chkIspisDatuma)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.dtpDatumFakture)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.gbZbirno)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboKupac)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cb_poBrFakture
        '
        Me.cb_poBrFakture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cb_poBrFakture.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.cb_poBrFakture, "cb_poBrFakture")
        Me.cb_poBrFakture.Name = "cb_poBrFakture"
        Me.cb_poBrFakture.UseVisualStyleBackColor = True
        '
        'chkOznaciRacune
        '
        Me.chkOznaciRacune.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciRacune.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkOznaciRacune, "chkOznaciRacune")
        Me.chkOznaciRacune.Name = "chkOznaciRacune"
        Me.chkOznaciRacune.UseVisualStyleBackColor = True
        '
        'chkIspisDatuma
        '
        Me.chkIspisDatuma.Checked = True
        Me.chkIspisDatuma.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIspisDatuma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisDatuma.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkIspisDatuma, "chkIspisDatuma")
        Me.chkIspisDatuma.Name = "chkIspisDatuma"
        Me.chkIspisDatuma.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbSortPoBroju)
        Me.GroupBox5.Controls.Add(Me.rbSortPoDatumu)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbSortPoBroju
        '
        resources.ApplyResources(Me.rbSortPoBroju, "rbSortPoBroju")
        Me.rbSortPoBroju.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortPoBroju.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortPoBroju.Name = "rbSortPoBroju"
        Me.rbSortPoBroju.UseVisualStyleBackColor = True
        '
        'rbSortPoDatumu
        '
        resources.ApplyResources(Me.rbSortPoDatumu, "rbSortPoDatumu")
        Me.rbSortPoDatumu.Checked = True
        Me.rbSortPoDatumu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortPoDatumu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortPoDatumu.Name = "rbSortPoDatumu"
        Me.rbSortPoDatumu.TabStop = True
        Me.rbSortPoDatumu.UseVisualStyleBackColor = True
        '
        'dtpDatumFakture
        '
        Me.dtpDatumFakture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumFakture.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumFakture, "dtpDatumFakture")
        Me.dtpDatumFakture.Name = "dtpDatumFakture"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbNefakturirano)
        Me.GroupBox4.Controls.Add(Me.rbFakturirano)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rbNefakturirano
        '
        resources.ApplyResources(Me.rbNefakturirano, "rbNefakturirano")
        Me.rbNefakturirano.Checked = True
        Me.rbNefakturirano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNefakturirano.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNefakturirano.Name = "rbNefakturirano"
        Me.rbNefakturirano.TabStop = True
        Me.rbNefakturirano.UseVisualStyleBackColor = True
        '
        'rbFakturirano
        '
        resources.ApplyResources(Me.rbFakturirano, "rbFakturirano")
        Me.rbFakturirano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbFakturirano.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbFakturirano.Name = "rbFakturirano"
        Me.rbFakturirano.UseVisualStyleBackColor = True
        '
        'gbZbirno
        '
        Me.gbZbirno.Controls.Add(Me.rbZbirnoNE)
        Me.gbZbirno.Controls.Add(Me.rbZbirnoDA)
        Me.gbZbirno.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbZbirno, "gbZbirno")
        Me.gbZbirno.Name = "gbZbirno"
        Me.gbZbirno.TabStop = False
        '
        'rbZbirnoNE
        '
        resources.ApplyResources(Me.rbZbirnoNE, "rbZbirnoNE")
        Me.rbZbirnoNE.Checked = True
        Me.rbZbirnoNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZbirnoNE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbZbirnoNE.Name = "rbZbirnoNE"
        Me.rbZbirnoNE.TabStop = True
        Me.rbZbirnoNE.UseVisualStyleBackColor = True
        '
        'rbZbirnoDA
        '
        resources.ApplyResources(Me.rbZbirnoDA, "rbZbirnoDA")
        Me.rbZbirnoDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZbirnoDA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbZbirnoDA.Name = "rbZbirnoDA"
        Me.rbZbirnoDA.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'cboKupac
        '
        Me.cboKupac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKupac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKupac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKupac, "cboKupac")
        Me.cboKupac.FormattingEnabled = True
        Me.cboKupac.Name = "cboKupac"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnRobno)
        Me.GroupBox3.Controls.Add(Me.btnFakturirajVI)
        Me.GroupBox3.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox3.Controls.Add(Me.btnPromjenaTeksta)
        Me.GroupBox3.Controls.Add(Me.btnIspisSvihFakturiranih)
        Me.GroupBox3.Controls.Add(Me.btnFaktura)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnRobno
        '
        Me.btnRobno.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRobno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRobno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRobno.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnRobno, "btnRobno")
        Me.btnRobno.Name = "btnRobno"
        Me.btnRobno.UseVisualStyleBackColor = True
        '
        'btnFakturirajVI
        '
        Me.btnFakturirajVI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFakturirajVI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFakturirajVI.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnFakturirajVI.Image = My.Resources.Resources.lock_break_icon
        resources.ApplyResources(Me.btnFakturirajVI, "btnFakturirajVI")
        Me.btnFakturirajVI.Name = "btnFakturirajVI"
        Me.btnFakturirajVI.TabStop = False
        Me.btnFakturirajVI.UseVisualStyleBackColor = True
        '
        'btnOtkljucaj
        '
        Me.btnOtkljucaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOtkljucaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtkljucaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOtkljucaj.Image = My.Resources.Resources.unlock
        resources.ApplyResources(Me.btnOtkljucaj, "btnOtkljucaj")
        Me.btnOtkljucaj.Name = "btnOtkljucaj"
        Me.btnOtkljucaj.TabStop = False
        Me.btnOtkljucaj.UseVisualStyleBackColor = True
        '
        'btnPromjenaTeksta
        '
        Me.btnPromjenaTeksta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPromjenaTeksta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPromjenaTeksta.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPromjenaTeksta.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnPromjenaTeksta, "btnPromjenaTeksta")
        Me.btnPromjenaTeksta.Name = "btnPromjenaTeksta"
        Me.btnPromjenaTeksta.TabStop = False
        Me.btnPromjenaTeksta.UseVisualStyleBackColor = True
        '
        'btnIspisSvihFakturiranih
        '
        Me.btnIspisSvihFakturiranih.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisSvihFakturiranih.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisSvihFakturiranih.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisSvihFakturiranih.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisSvihFakturiranih, "btnIspisSvihFakturiranih")
        Me.btnIspisSvihFakturiranih.Name = "btnIspisSvihFakturiranih"
        Me.btnIspisSvihFakturiranih.TabStop = False
        Me.btnIspisSvihFakturiranih.UseVisualStyleBackColor = True
        '
        'btnFaktura
        '
        Me.btnFaktura.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFaktura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFaktura.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnFaktura.Image = My.Resources.Resources.lock_break_icon
        resources.ApplyResources(Me.btnFaktura, "btnFaktura")
        Me.btnFaktura.Name = "btnFaktura"
        Me.btnFaktura.TabStop = False
        Me.btnFaktura.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgGlava)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgGlava
        '
        Me.dgGlava.AllowUserToAddRows = False
        Me.dgGlava.AllowUserToDeleteRows = False
        Me.dgGlava.AllowUserToResizeColumns = False
        Me.dgGlava.AllowUserToResizeRows = False
        Me.dgGlava.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGlava.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgGlava.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGlava.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir})
        Me.dgGlava.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgGlava.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgGlava.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.dgGlava, "dgGlava")
        Me.dgGlava.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgGlava.Name = "dgGlava"
        Me.dgGlava.ReadOnly = True
        Me.dgGlava.RowHeadersVisible = False
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgGlava.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgGlava.RowTemplate.Height = 18
        Me.dgGlava.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgGlava.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgGlava.TabStop = False
        '
        'Odabir
        '
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IspisFakture})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'IspisFakture
        '
        Me.IspisFakture.Image = My.Resources.Resources._print
        Me.IspisFakture.Name = "IspisFakture"
        resources.ApplyResources(Me.IspisFakture, "IspisFakture")
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FaktureBindingSource
        '
        Me.FaktureBindingSource.DataMember = "Fakture"
        Me.FaktureBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'frmPregledVirmanskihRacuna
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledVirmanskihRacuna"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbZbirno.ResumeLayout(False)
        Me.gbZbirno.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgGlava, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaktureBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
