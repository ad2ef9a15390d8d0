Partial Class frmRekapitulacijaDokumenata
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRekapitulacijaDokumenata))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.lblKupacDobav = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbKonsignacija = New System.Windows.Forms.RadioButton()
        Me.rbTrgovina = New System.Windows.Forms.RadioButton()
        Me.rbUgostiteljstvo = New System.Windows.Forms.RadioButton()
        Me.gbDatum = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbIzdatnice = New System.Windows.Forms.RadioButton()
        Me.rbSviDokumenti = New System.Windows.Forms.RadioButton()
        Me.rbZapisnik = New System.Windows.Forms.RadioButton()
        Me.rbInventure = New System.Windows.Forms.RadioButton()
        Me.rbPonude = New System.Windows.Forms.RadioButton()
        Me.rbOtpremnice = New System.Windows.Forms.RadioButton()
        Me.rbVPRacuni = New System.Windows.Forms.RadioButton()
        Me.rbSastavnice = New System.Windows.Forms.RadioButton()
        Me.rbnt_donacije = New System.Windows.Forms.RadioButton()
        Me.rbOtpisi = New System.Windows.Forms.RadioButton()
        Me.rbMedjusklI = New System.Windows.Forms.RadioButton()
        Me.rbMedjusklU = New System.Windows.Forms.RadioButton()
        Me.rbPovrati = New System.Windows.Forms.RadioButton()
        Me.rbPrimke = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkSamoNezakljuceni = New System.Windows.Forms.CheckBox()
        Me.btnMedjuIzlaz = New System.Windows.Forms.Button()
        Me.btnIspisDetaljni = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvRekapitulacija = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDDokumenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojDokumenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosAmb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosSAmb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rbKalo = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbDatum.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvRekapitulacija, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboDobavljac)
        Me.GroupBox1.Controls.Add(Me.lblKupacDobav)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.gbDatum)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.lblMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboDobavljac
        '
        Me.cboDobavljac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDobavljac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDobavljac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDobavljac, "cboDobavljac")
        Me.cboDobavljac.FormattingEnabled = True
        Me.cboDobavljac.Name = "cboDobavljac"
        '
        'lblKupacDobav
        '
        resources.ApplyResources(Me.lblKupacDobav, "lblKupacDobav")
        Me.lblKupacDobav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKupacDobav.Name = "lblKupacDobav"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbKonsignacija)
        Me.GroupBox5.Controls.Add(Me.rbTrgovina)
        Me.GroupBox5.Controls.Add(Me.rbUgostiteljstvo)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbKonsignacija
        '
        resources.ApplyResources(Me.rbKonsignacija, "rbKonsignacija")
        Me.rbKonsignacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKonsignacija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbKonsignacija.Name = "rbKonsignacija"
        Me.rbKonsignacija.UseVisualStyleBackColor = True
        '
        'rbTrgovina
        '
        resources.ApplyResources(Me.rbTrgovina, "rbTrgovina")
        Me.rbTrgovina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbTrgovina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTrgovina.Name = "rbTrgovina"
        Me.rbTrgovina.UseVisualStyleBackColor = True
        '
        'rbUgostiteljstvo
        '
        resources.ApplyResources(Me.rbUgostiteljstvo, "rbUgostiteljstvo")
        Me.rbUgostiteljstvo.Checked = True
        Me.rbUgostiteljstvo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUgostiteljstvo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbUgostiteljstvo.Name = "rbUgostiteljstvo"
        Me.rbUgostiteljstvo.TabStop = True
        Me.rbUgostiteljstvo.UseVisualStyleBackColor = True
        '
        'gbDatum
        '
        Me.gbDatum.Controls.Add(Me.dtpDatumOd)
        Me.gbDatum.Controls.Add(Me.Label3)
        Me.gbDatum.Controls.Add(Me.dtpDatumDo)
        Me.gbDatum.Controls.Add(Me.Label4)
        Me.gbDatum.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbDatum, "gbDatum")
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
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
        'lblMT
        '
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMT.Name = "lblMT"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rbKalo)
        Me.GroupBox2.Controls.Add(Me.rbIzdatnice)
        Me.GroupBox2.Controls.Add(Me.rbSviDokumenti)
        Me.GroupBox2.Controls.Add(Me.rbZapisnik)
        Me.GroupBox2.Controls.Add(Me.rbInventure)
        Me.GroupBox2.Controls.Add(Me.rbPonude)
        Me.GroupBox2.Controls.Add(Me.rbOtpremnice)
        Me.GroupBox2.Controls.Add(Me.rbVPRacuni)
        Me.GroupBox2.Controls.Add(Me.rbSastavnice)
        Me.GroupBox2.Controls.Add(Me.rbnt_donacije)
        Me.GroupBox2.Controls.Add(Me.rbOtpisi)
        Me.GroupBox2.Controls.Add(Me.rbMedjusklI)
        Me.GroupBox2.Controls.Add(Me.rbMedjusklU)
        Me.GroupBox2.Controls.Add(Me.rbPovrati)
        Me.GroupBox2.Controls.Add(Me.rbPrimke)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbIzdatnice
        '
        resources.ApplyResources(Me.rbIzdatnice, "rbIzdatnice")
        Me.rbIzdatnice.BackColor = System.Drawing.SystemColors.Control
        Me.rbIzdatnice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbIzdatnice.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbIzdatnice.Image = My.Resources.Resources.cut_2_32x32
        Me.rbIzdatnice.Name = "rbIzdatnice"
        Me.rbIzdatnice.UseVisualStyleBackColor = True
        '
        'rbSviDokumenti
        '
        resources.ApplyResources(Me.rbSviDokumenti, "rbSviDokumenti")
        Me.rbSviDokumenti.BackColor = System.Drawing.SystemColors.Control
        Me.rbSviDokumenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSviDokumenti.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbSviDokumenti.Image = My.Resources.Resources.db21
        Me.rbSviDokumenti.Name = "rbSviDokumenti"
        Me.rbSviDokumenti.UseVisualStyleBackColor = True
        '
        'rbZapisnik
        '
        resources.ApplyResources(Me.rbZapisnik, "rbZapisnik")
        Me.rbZapisnik.BackColor = System.Drawing.SystemColors.Control
        Me.rbZapisnik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZapisnik.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbZapisnik.Image = My.Resources.Resources.notepad_32x32
        Me.rbZapisnik.Name = "rbZapisnik"
        Me.rbZapisnik.UseVisualStyleBackColor = True
        '
        'rbInventure
        '
        resources.ApplyResources(Me.rbInventure, "rbInventure")
        Me.rbInventure.BackColor = System.Drawing.SystemColors.Control
        Me.rbInventure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbInventure.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbInventure.Image = My.Resources.Resources.copy_32x32
        Me.rbInventure.Name = "rbInventure"
        Me.rbInventure.UseVisualStyleBackColor = True
        '
        'rbPonude
        '
        resources.ApplyResources(Me.rbPonude, "rbPonude")
        Me.rbPonude.BackColor = System.Drawing.SystemColors.Control
        Me.rbPonude.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPonude.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbPonude.Image = My.Resources.Resources.annexed
        Me.rbPonude.Name = "rbPonude"
        Me.rbPonude.UseVisualStyleBackColor = True
        '
        'rbOtpremnice
        '
        resources.ApplyResources(Me.rbOtpremnice, "rbOtpremnice")
        Me.rbOtpremnice.BackColor = System.Drawing.SystemColors.Control
        Me.rbOtpremnice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOtpremnice.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbOtpremnice.Image = My.Resources.Resources.address_book_32x32
        Me.rbOtpremnice.Name = "rbOtpremnice"
        Me.rbOtpremnice.UseVisualStyleBackColor = True
        '
        'rbVPRacuni
        '
        resources.ApplyResources(Me.rbVPRacuni, "rbVPRacuni")
        Me.rbVPRacuni.BackColor = System.Drawing.SystemColors.Control
        Me.rbVPRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbVPRacuni.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbVPRacuni.Image = My.Resources.Resources.last_page
        Me.rbVPRacuni.Name = "rbVPRacuni"
        Me.rbVPRacuni.UseVisualStyleBackColor = True
        '
        'rbSastavnice
        '
        resources.ApplyResources(Me.rbSastavnice, "rbSastavnice")
        Me.rbSastavnice.BackColor = System.Drawing.SystemColors.Control
        Me.rbSastavnice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSastavnice.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbSastavnice.Image = My.Resources.Resources.windows
        Me.rbSastavnice.Name = "rbSastavnice"
        Me.rbSastavnice.UseVisualStyleBackColor = True
        '
        'rbnt_donacije
        '
        resources.ApplyResources(Me.rbnt_donacije, "rbnt_donacije")
        Me.rbnt_donacije.BackColor = System.Drawing.SystemColors.Control
        Me.rbnt_donacije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbnt_donacije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbnt_donacije.Image = My.Resources.Resources.cut_2_32x32
        Me.rbnt_donacije.Name = "rbnt_donacije"
        Me.rbnt_donacije.UseVisualStyleBackColor = True
        '
        'rbOtpisi
        '
        resources.ApplyResources(Me.rbOtpisi, "rbOtpisi")
        Me.rbOtpisi.BackColor = System.Drawing.SystemColors.Control
        Me.rbOtpisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOtpisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbOtpisi.Image = My.Resources.Resources.cut_2_32x32
        Me.rbOtpisi.Name = "rbOtpisi"
        Me.rbOtpisi.UseVisualStyleBackColor = True
        '
        'rbMedjusklI
        '
        resources.ApplyResources(Me.rbMedjusklI, "rbMedjusklI")
        Me.rbMedjusklI.BackColor = System.Drawing.SystemColors.Control
        Me.rbMedjusklI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMedjusklI.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbMedjusklI.Image = My.Resources.Resources.up_32x32
        Me.rbMedjusklI.Name = "rbMedjusklI"
        Me.rbMedjusklI.UseVisualStyleBackColor = True
        '
        'rbMedjusklU
        '
        resources.ApplyResources(Me.rbMedjusklU, "rbMedjusklU")
        Me.rbMedjusklU.BackColor = System.Drawing.SystemColors.Control
        Me.rbMedjusklU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMedjusklU.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbMedjusklU.Image = My.Resources.Resources.down_32x32
        Me.rbMedjusklU.Name = "rbMedjusklU"
        Me.rbMedjusklU.UseVisualStyleBackColor = True
        '
        'rbPovrati
        '
        resources.ApplyResources(Me.rbPovrati, "rbPovrati")
        Me.rbPovrati.BackColor = System.Drawing.SystemColors.Control
        Me.rbPovrati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPovrati.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbPovrati.Image = My.Resources.Resources.button_back_32x32
        Me.rbPovrati.Name = "rbPovrati"
        Me.rbPovrati.UseVisualStyleBackColor = True
        '
        'rbPrimke
        '
        resources.ApplyResources(Me.rbPrimke, "rbPrimke")
        Me.rbPrimke.BackColor = System.Drawing.SystemColors.Control
        Me.rbPrimke.Checked = True
        Me.rbPrimke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPrimke.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbPrimke.Image = My.Resources.Resources.shopping_cart_32x32
        Me.rbPrimke.Name = "rbPrimke"
        Me.rbPrimke.TabStop = True
        Me.rbPrimke.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkSamoNezakljuceni)
        Me.GroupBox3.Controls.Add(Me.btnMedjuIzlaz)
        Me.GroupBox3.Controls.Add(Me.btnIspisDetaljni)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkSamoNezakljuceni
        '
        resources.ApplyResources(Me.chkSamoNezakljuceni, "chkSamoNezakljuceni")
        Me.chkSamoNezakljuceni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSamoNezakljuceni.Name = "chkSamoNezakljuceni"
        Me.chkSamoNezakljuceni.UseVisualStyleBackColor = True
        '
        'btnMedjuIzlaz
        '
        Me.btnMedjuIzlaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnMedjuIzlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMedjuIzlaz.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnMedjuIzlaz.Image = My.Resources.Resources.see_runing_32x32
        resources.ApplyResources(Me.btnMedjuIzlaz, "btnMedjuIzlaz")
        Me.btnMedjuIzlaz.Name = "btnMedjuIzlaz"
        Me.btnMedjuIzlaz.UseVisualStyleBackColor = True
        '
        'btnIspisDetaljni
        '
        Me.btnIspisDetaljni.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisDetaljni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisDetaljni.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisDetaljni.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisDetaljni, "btnIspisDetaljni")
        Me.btnIspisDetaljni.Name = "btnIspisDetaljni"
        Me.btnIspisDetaljni.TabStop = False
        Me.btnIspisDetaljni.UseVisualStyleBackColor = True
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
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvRekapitulacija)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvRekapitulacija
        '
        Me.dgvRekapitulacija.AllowUserToAddRows = False
        Me.dgvRekapitulacija.AllowUserToDeleteRows = False
        Me.dgvRekapitulacija.AllowUserToResizeColumns = False
        Me.dgvRekapitulacija.AllowUserToResizeRows = False
        Me.dgvRekapitulacija.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRekapitulacija.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvRekapitulacija, "dgvRekapitulacija")
        Me.dgvRekapitulacija.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRekapitulacija.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.IDDokumenta, Me.BrojDokumenta, Me.Datum, Me.Naziv, Me.Iznos, Me.IznosAmb, Me.IznosSAmb})
        Me.dgvRekapitulacija.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRekapitulacija.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvRekapitulacija.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvRekapitulacija.MultiSelect = False
        Me.dgvRekapitulacija.Name = "dgvRekapitulacija"
        Me.dgvRekapitulacija.ReadOnly = True
        Me.dgvRekapitulacija.RowHeadersVisible = False
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvRekapitulacija.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvRekapitulacija.RowTemplate.Height = 18
        Me.dgvRekapitulacija.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRekapitulacija.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'IDDokumenta
        '
        Me.IDDokumenta.DataPropertyName = "IDDok"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDDokumenta.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.IDDokumenta, "IDDokumenta")
        Me.IDDokumenta.Name = "IDDokumenta"
        Me.IDDokumenta.ReadOnly = True
        '
        'BrojDokumenta
        '
        Me.BrojDokumenta.DataPropertyName = "Broj"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BrojDokumenta.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.BrojDokumenta, "BrojDokumenta")
        Me.BrojDokumenta.Name = "BrojDokumenta"
        Me.BrojDokumenta.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "NazivTvrtke"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Uk"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'IznosAmb
        '
        Me.IznosAmb.DataPropertyName = "IznosAmb"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.IznosAmb.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.IznosAmb, "IznosAmb")
        Me.IznosAmb.Name = "IznosAmb"
        Me.IznosAmb.ReadOnly = True
        '
        'IznosSAmb
        '
        Me.IznosSAmb.DataPropertyName = "IznosSAmb"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.IznosSAmb.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.IznosSAmb, "IznosSAmb")
        Me.IznosSAmb.Name = "IznosSAmb"
        Me.IznosSAmb.ReadOnly = True
        '
        'rbKalo
        '
        resources.ApplyResources(Me.rbKalo, "rbKalo")
        Me.rbKalo.BackColor = System.Drawing.SystemColors.Control
        Me.rbKalo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKalo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbKalo.Image = My.Resources.Resources.spreadsheet_32x32
        Me.rbKalo.Name = "rbKalo"
        Me.rbKalo.UseVisualStyleBackColor = True
        '
        'frmRekapitulacijaDokumenata
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmRekapitulacijaDokumenata"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gbDatum.ResumeLayout(False)
        Me.gbDatum.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvRekapitulacija, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
