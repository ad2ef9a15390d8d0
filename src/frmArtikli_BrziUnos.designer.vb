Partial Class frmArtikli_BrziUnos
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikli_BrziUnos))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Me.dgvArtikli = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.btnPosalji = New DevExpress.XtraEditors.SimpleButton
        Me.btnSpremi = New DevExpress.XtraEditors.SimpleButton
        Me.btnOdustani = New DevExpress.XtraEditors.SimpleButton
        Me.btnNoviUnos = New System.Windows.Forms.Button
        Me.cboPorez2 = New System.Windows.Forms.ComboBox
        Me.lblPorez2 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.rbHrana = New System.Windows.Forms.RadioButton
        Me.rbPice = New System.Windows.Forms.RadioButton
        Me.nudPrinter = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.cboPP = New System.Windows.Forms.ComboBox
        Me.lblPP = New System.Windows.Forms.Label
        Me.cboPorez = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboOdjel = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStraniNaziv = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboJMJ = New System.Windows.Forms.ComboBox
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNazivKasa = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNazivArtikla = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.picAktivan = New System.Windows.Forms.PictureBox
        Me.picNeaktivan = New System.Windows.Forms.PictureBox
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.rbOmanNe = New System.Windows.Forms.RadioButton
        Me.rbOmanDa = New System.Windows.Forms.RadioButton
        Me.chkDozvoljenPopust = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnKopirajNormativ = New System.Windows.Forms.Button
        Me.dgvNormativ = New System.Windows.Forms.DataGridView
        Me.IDSastojka = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Normativ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idNormG = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idNormS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvCijene = New System.Windows.Forms.DataGridView
        Me.IDMT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.cboVrsta = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.btnBrisiSliku = New System.Windows.Forms.Button
        Me.lblSlika = New System.Windows.Forms.Label
        Me.btnSlike = New System.Windows.Forms.Button
        Me.chkSlike = New System.Windows.Forms.CheckBox
        Me.picKasa = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.dgvOpcije = New System.Windows.Forms.DataGridView
        Me.IDGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Opcije = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkObavezneOpcije = New System.Windows.Forms.CheckBox
        Me.chkArtiklKaoPoruka = New System.Windows.Forms.CheckBox
        Me.txtSifra = New System.Windows.Forms.TextBox
        Me.lblSifra = New System.Windows.Forms.Label
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvNormativ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvCijene, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOpcije, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvArtikli
        '
        Me.dgvArtikli.AllowUserToAddRows = False
        Me.dgvArtikli.AllowUserToDeleteRows = False
        Me.dgvArtikli.AllowUserToResizeColumns = False
        Me.dgvArtikli.AllowUserToResizeRows = False
        Me.dgvArtikli.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvArtikli.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArtikli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.NazivArtikla})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArtikli.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvArtikli, "dgvArtikli")
        Me.dgvArtikli.MultiSelect = False
        Me.dgvArtikli.Name = "dgvArtikli"
        Me.dgvArtikli.ReadOnly = True
        Me.dgvArtikli.RowHeadersVisible = False
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvArtikli.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox14.Controls.Add(Me.btnPosalji)
        Me.GroupBox14.Controls.Add(Me.btnSpremi)
        Me.GroupBox14.Controls.Add(Me.btnOdustani)
        Me.GroupBox14.Controls.Add(Me.btnBrisi)
        Me.GroupBox14.Controls.Add(Me.btnNoviUnos)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'btnPosalji
        '
        Me.btnPosalji.Image = My.Resources.Resources.share_32x32
        resources.ApplyResources(Me.btnPosalji, "btnPosalji")
        Me.btnPosalji.Name = "btnPosalji"
        '
        'btnSpremi
        '
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        '
        'btnOdustani
        '
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'cboPorez2
        '
        Me.cboPorez2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez2, "cboPorez2")
        Me.cboPorez2.FormattingEnabled = True
        Me.cboPorez2.Name = "cboPorez2"
        '
        'lblPorez2
        '
        resources.ApplyResources(Me.lblPorez2, "lblPorez2")
        Me.lblPorez2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorez2.Name = "lblPorez2"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rbHrana)
        Me.GroupBox11.Controls.Add(Me.rbPice)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'rbHrana
        '
        resources.ApplyResources(Me.rbHrana, "rbHrana")
        Me.rbHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbHrana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbHrana.Name = "rbHrana"
        Me.rbHrana.UseVisualStyleBackColor = True
        '
        'rbPice
        '
        resources.ApplyResources(Me.rbPice, "rbPice")
        Me.rbPice.Checked = True
        Me.rbPice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPice.Name = "rbPice"
        Me.rbPice.TabStop = True
        Me.rbPice.UseVisualStyleBackColor = True
        '
        'nudPrinter
        '
        resources.ApplyResources(Me.nudPrinter, "nudPrinter")
        Me.nudPrinter.Name = "nudPrinter"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Name = "Label25"
        '
        'cboPP
        '
        Me.cboPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPP, "cboPP")
        Me.cboPP.FormattingEnabled = True
        Me.cboPP.Name = "cboPP"
        '
        'lblPP
        '
        resources.ApplyResources(Me.lblPP, "lblPP")
        Me.lblPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPP.Name = "lblPP"
        '
        'cboPorez
        '
        Me.cboPorez.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez, "cboPorez")
        Me.cboPorez.FormattingEnabled = True
        Me.cboPorez.Name = "cboPorez"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'cboOdjel
        '
        Me.cboOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjel, "cboOdjel")
        Me.cboOdjel.FormattingEnabled = True
        Me.cboOdjel.Name = "cboOdjel"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'txtStraniNaziv
        '
        resources.ApplyResources(Me.txtStraniNaziv, "txtStraniNaziv")
        Me.txtStraniNaziv.Name = "txtStraniNaziv"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'cboJMJ
        '
        Me.cboJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboJMJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboJMJ, "cboJMJ")
        Me.cboJMJ.FormattingEnabled = True
        Me.cboJMJ.Name = "cboJMJ"
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'txtNazivKasa
        '
        resources.ApplyResources(Me.txtNazivKasa, "txtNazivKasa")
        Me.txtNazivKasa.Name = "txtNazivKasa"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'txtNazivArtikla
        '
        resources.ApplyResources(Me.txtNazivArtikla, "txtNazivArtikla")
        Me.txtNazivArtikla.Name = "txtNazivArtikla"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'picAktivan
        '
        Me.picAktivan.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picAktivan, "picAktivan")
        Me.picAktivan.Name = "picAktivan"
        Me.picAktivan.TabStop = False
        '
        'picNeaktivan
        '
        Me.picNeaktivan.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNeaktivan, "picNeaktivan")
        Me.picNeaktivan.Name = "picNeaktivan"
        Me.picNeaktivan.TabStop = False
        '
        'rbAktivanNE
        '
        resources.ApplyResources(Me.rbAktivanNE, "rbAktivanNE")
        Me.rbAktivanNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanNE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAktivanNE.Name = "rbAktivanNE"
        Me.rbAktivanNE.UseVisualStyleBackColor = True
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        Me.rbAktivanDA.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.Label5)
        Me.GroupBox12.Controls.Add(Me.rbOmanNe)
        Me.GroupBox12.Controls.Add(Me.rbOmanDa)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'rbOmanNe
        '
        resources.ApplyResources(Me.rbOmanNe, "rbOmanNe")
        Me.rbOmanNe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanNe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbOmanNe.Name = "rbOmanNe"
        Me.rbOmanNe.UseVisualStyleBackColor = True
        '
        'rbOmanDa
        '
        resources.ApplyResources(Me.rbOmanDa, "rbOmanDa")
        Me.rbOmanDa.Checked = True
        Me.rbOmanDa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanDa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbOmanDa.Name = "rbOmanDa"
        Me.rbOmanDa.TabStop = True
        Me.rbOmanDa.UseVisualStyleBackColor = True
        '
        'chkDozvoljenPopust
        '
        Me.chkDozvoljenPopust.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkDozvoljenPopust, "chkDozvoljenPopust")
        Me.chkDozvoljenPopust.Checked = True
        Me.chkDozvoljenPopust.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDozvoljenPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenPopust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDozvoljenPopust.Name = "chkDozvoljenPopust"
        Me.chkDozvoljenPopust.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnKopirajNormativ)
        Me.GroupBox1.Controls.Add(Me.dgvNormativ)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Image = My.Resources.Resources.ddb8
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnKopirajNormativ
        '
        Me.btnKopirajNormativ.ForeColor = System.Drawing.Color.Black
        Me.btnKopirajNormativ.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopirajNormativ, "btnKopirajNormativ")
        Me.btnKopirajNormativ.Name = "btnKopirajNormativ"
        Me.btnKopirajNormativ.TabStop = False
        Me.btnKopirajNormativ.UseVisualStyleBackColor = True
        '
        'dgvNormativ
        '
        Me.dgvNormativ.AllowUserToAddRows = False
        Me.dgvNormativ.AllowUserToDeleteRows = False
        Me.dgvNormativ.AllowUserToResizeColumns = False
        Me.dgvNormativ.AllowUserToResizeRows = False
        Me.dgvNormativ.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvNormativ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvNormativ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNormativ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDSastojka, Me.Naziv, Me.Normativ, Me.idNormG, Me.idNormS})
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNormativ.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvNormativ, "dgvNormativ")
        Me.dgvNormativ.MultiSelect = False
        Me.dgvNormativ.Name = "dgvNormativ"
        Me.dgvNormativ.RowHeadersVisible = False
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvNormativ.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvNormativ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvNormativ.TabStop = False
        '
        'IDSastojka
        '
        resources.ApplyResources(Me.IDSastojka, "IDSastojka")
        Me.IDSastojka.Name = "IDSastojka"
        '
        'Naziv
        '
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Normativ
        '
        DataGridViewCellStyle29 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N5"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.Normativ.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Normativ, "Normativ")
        Me.Normativ.Name = "Normativ"
        '
        'idNormG
        '
        Me.idNormG.DataPropertyName = "idNormG"
        resources.ApplyResources(Me.idNormG, "idNormG")
        Me.idNormG.Name = "idNormG"
        '
        'idNormS
        '
        Me.idNormS.DataPropertyName = "idNormS"
        resources.ApplyResources(Me.idNormS, "idNormS")
        Me.idNormS.Name = "idNormS"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvCijene)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvCijene
        '
        Me.dgvCijene.AllowUserToAddRows = False
        Me.dgvCijene.AllowUserToDeleteRows = False
        Me.dgvCijene.AllowUserToResizeColumns = False
        Me.dgvCijene.AllowUserToResizeRows = False
        Me.dgvCijene.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvCijene.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle30 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCijene.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvCijene.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCijene.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDMT, Me.MT, Me.Kasa, Me.MPC1, Me.MPC2, Me.MPC3, Me.MPC4, Me.MPC5})
        DataGridViewCellStyle31 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCijene.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.dgvCijene, "dgvCijene")
        Me.dgvCijene.MultiSelect = False
        Me.dgvCijene.Name = "dgvCijene"
        Me.dgvCijene.RowHeadersVisible = False
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.dgvCijene.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvCijene.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'IDMT
        '
        resources.ApplyResources(Me.IDMT, "IDMT")
        Me.IDMT.Name = "IDMT"
        '
        'MT
        '
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.MT.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'Kasa
        '
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Kasa.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'MPC1
        '
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.MPC1.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.MPC1, "MPC1")
        Me.MPC1.Name = "MPC1"
        '
        'MPC2
        '
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        '
        'MPC3
        '
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.MPC3.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.MPC3, "MPC3")
        Me.MPC3.Name = "MPC3"
        '
        'MPC4
        '
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.MPC4.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.MPC4, "MPC4")
        Me.MPC4.Name = "MPC4"
        '
        'MPC5
        '
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.MPC5.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.MPC5, "MPC5")
        Me.MPC5.Name = "MPC5"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtInput)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'txtInput
        '
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        Me.txtInput.TabStop = False
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cboVrsta
        '
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrsta, "cboVrsta")
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {resources.GetString("cboVrsta.Items"), resources.GetString("cboVrsta.Items1"), resources.GetString("cboVrsta.Items2"), resources.GetString("cboVrsta.Items3"), resources.GetString("cboVrsta.Items4"), resources.GetString("cboVrsta.Items5")})
        Me.cboVrsta.Name = "cboVrsta"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.btnBrisiSliku)
        Me.GroupBox13.Controls.Add(Me.lblSlika)
        Me.GroupBox13.Controls.Add(Me.btnSlike)
        Me.GroupBox13.Controls.Add(Me.chkSlike)
        Me.GroupBox13.Controls.Add(Me.picKasa)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'btnBrisiSliku
        '
        Me.btnBrisiSliku.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiSliku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiSliku, "btnBrisiSliku")
        Me.btnBrisiSliku.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiSliku.Image = My.Resources.Resources.db71
        Me.btnBrisiSliku.Name = "btnBrisiSliku"
        Me.btnBrisiSliku.TabStop = False
        Me.btnBrisiSliku.UseVisualStyleBackColor = True
        '
        'lblSlika
        '
        resources.ApplyResources(Me.lblSlika, "lblSlika")
        Me.lblSlika.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSlika.Name = "lblSlika"
        '
        'btnSlike
        '
        Me.btnSlike.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSlike.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSlike, "btnSlike")
        Me.btnSlike.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSlike.Image = My.Resources.Resources.ddb8
        Me.btnSlike.Name = "btnSlike"
        Me.btnSlike.TabStop = False
        Me.btnSlike.UseVisualStyleBackColor = True
        '
        'chkSlike
        '
        resources.ApplyResources(Me.chkSlike, "chkSlike")
        Me.chkSlike.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSlike.Name = "chkSlike"
        Me.chkSlike.TabStop = False
        Me.chkSlike.UseVisualStyleBackColor = True
        '
        'picKasa
        '
        resources.ApplyResources(Me.picKasa, "picKasa")
        Me.picKasa.Name = "picKasa"
        Me.picKasa.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'dgvOpcije
        '
        Me.dgvOpcije.AllowUserToAddRows = False
        Me.dgvOpcije.AllowUserToDeleteRows = False
        Me.dgvOpcije.AllowUserToResizeColumns = False
        Me.dgvOpcije.AllowUserToResizeRows = False
        Me.dgvOpcije.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvOpcije.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOpcije.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvOpcije.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOpcije.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupe, Me.Opcije})
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOpcije.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.dgvOpcije, "dgvOpcije")
        Me.dgvOpcije.MultiSelect = False
        Me.dgvOpcije.Name = "dgvOpcije"
        Me.dgvOpcije.ReadOnly = True
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOpcije.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvOpcije.RowHeadersVisible = False
        Me.dgvOpcije.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOpcije.TabStop = False
        '
        'IDGrupe
        '
        resources.ApplyResources(Me.IDGrupe, "IDGrupe")
        Me.IDGrupe.Name = "IDGrupe"
        Me.IDGrupe.ReadOnly = True
        '
        'Opcije
        '
        resources.ApplyResources(Me.Opcije, "Opcije")
        Me.Opcije.Name = "Opcije"
        Me.Opcije.ReadOnly = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button3.Image = My.Resources.Resources.ddb8
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkObavezneOpcije)
        Me.GroupBox3.Controls.Add(Me.dgvOpcije)
        Me.GroupBox3.Controls.Add(Me.Button3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkObavezneOpcije
        '
        Me.chkObavezneOpcije.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkObavezneOpcije, "chkObavezneOpcije")
        Me.chkObavezneOpcije.Checked = True
        Me.chkObavezneOpcije.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkObavezneOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkObavezneOpcije.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkObavezneOpcije.Name = "chkObavezneOpcije"
        Me.chkObavezneOpcije.UseVisualStyleBackColor = False
        '
        'chkArtiklKaoPoruka
        '
        Me.chkArtiklKaoPoruka.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkArtiklKaoPoruka, "chkArtiklKaoPoruka")
        Me.chkArtiklKaoPoruka.Checked = True
        Me.chkArtiklKaoPoruka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkArtiklKaoPoruka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkArtiklKaoPoruka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArtiklKaoPoruka.Name = "chkArtiklKaoPoruka"
        Me.chkArtiklKaoPoruka.UseVisualStyleBackColor = False
        '
        'txtSifra
        '
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'lblSifra
        '
        resources.ApplyResources(Me.lblSifra, "lblSifra")
        Me.lblSifra.ForeColor = System.Drawing.Color.White
        Me.lblSifra.Name = "lblSifra"
        '
        'frmArtikli_BrziUnos
        '
        Me.Appearance.ForeColor = CType(resources.GetObject("frmArtikli_BrziUnos.Appearance.ForeColor"), System.Drawing.Color)
        Me.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblSifra)
        Me.Controls.Add(Me.txtSifra)
        Me.Controls.Add(Me.chkArtiklKaoPoruka)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.cboVrsta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkDozvoljenPopust)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.cboPP)
        Me.Controls.Add(Me.cboPorez2)
        Me.Controls.Add(Me.lblPorez2)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.nudPrinter)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblPP)
        Me.Controls.Add(Me.cboPorez)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboOdjel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStraniNaziv)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cboJMJ)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNazivKasa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNazivArtikla)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.dgvArtikli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmArtikli_BrziUnos"
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvNormativ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvCijene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOpcije, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
