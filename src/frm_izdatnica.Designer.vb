<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_izdatnica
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_izdatnica))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.nudGodina = New System.Windows.Forms.NumericUpDown()
		Me.nudBroj = New System.Windows.Forms.NumericUpDown()
		Me.cboMT = New System.Windows.Forms.ComboBox()
		Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtNapomena = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.btnUpdateGlave = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.nudID = New System.Windows.Forms.NumericUpDown()
		Me.lblStatusDok = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.btnOtkljucaj = New System.Windows.Forms.Button()
		Me.btnIspis = New System.Windows.Forms.Button()
		Me.btnOdustani = New System.Windows.Forms.Button()
		Me.btnZakljuci = New System.Windows.Forms.Button()
		Me.btnBriši = New System.Windows.Forms.Button()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.nud_kolicina_pak = New System.Windows.Forms.NumericUpDown()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.btnProdArtikli = New System.Windows.Forms.Button()
		Me.nudRB = New System.Windows.Forms.NumericUpDown()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
		Me.nud_nab_izn = New System.Windows.Forms.NumericUpDown()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.nud_nc = New System.Windows.Forms.NumericUpDown()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtJMJ = New System.Windows.Forms.TextBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
		Me.lblKolicina = New System.Windows.Forms.Label()
		Me.txtNazivArtikla = New System.Windows.Forms.TextBox()
		Me.txtEAN = New System.Windows.Forms.TextBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.dgv_izdatnica = New System.Windows.Forms.DataGridView()
		Me.id_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.rb = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.jmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.kolicina_pak = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.udio_jmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.nc = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.btn_ambalaza = New System.Windows.Forms.Button()
		CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_kolicina_pak, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_nab_izn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_nc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgv_izdatnica, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Label26
		'
		resources.ApplyResources(Me.Label26, "Label26")
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Name = "Label26"
		'
		'nudGodina
		'
		Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.nudGodina, "nudGodina")
		Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
		Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
		Me.nudGodina.Name = "nudGodina"
		Me.nudGodina.Value = New Decimal(New Integer() {2016, 0, 0, 0})
		'
		'nudBroj
		'
		Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.nudBroj, "nudBroj")
		Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nudBroj.Name = "nudBroj"
		'
		'cboMT
		'
		Me.cboMT.AllowDrop = True
		Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cboMT.DisplayMember = "Naziv"
		Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.cboMT, "cboMT")
		Me.cboMT.FormattingEnabled = True
		Me.cboMT.Name = "cboMT"
		Me.cboMT.ValueMember = "ID"
		'
		'dtpDatum
		'
		Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
		Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		resources.ApplyResources(Me.dtpDatum, "dtpDatum")
		Me.dtpDatum.MinDate = New Date(2007, 1, 1, 0, 0, 0, 0)
		Me.dtpDatum.Name = "dtpDatum"
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Name = "Label2"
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
		'txtNapomena
		'
		resources.ApplyResources(Me.txtNapomena, "txtNapomena")
		Me.txtNapomena.Name = "txtNapomena"
		'
		'Label8
		'
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Name = "Label8"
		'
		'btnUpdateGlave
		'
		Me.btnUpdateGlave.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnUpdateGlave.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnUpdateGlave.ForeColor = System.Drawing.Color.MidnightBlue
		Me.btnUpdateGlave.Image = My.Resources.Resources.Actions_save_all_icon
		resources.ApplyResources(Me.btnUpdateGlave, "btnUpdateGlave")
		Me.btnUpdateGlave.Name = "btnUpdateGlave"
		Me.btnUpdateGlave.TabStop = False
		Me.btnUpdateGlave.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.nudID)
		Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
		Me.GroupBox1.Controls.Add(Me.txtNapomena)
		Me.GroupBox1.Controls.Add(Me.Label26)
		Me.GroupBox1.Controls.Add(Me.Label8)
		Me.GroupBox1.Controls.Add(Me.lblStatusDok)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.nudGodina)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.nudBroj)
		Me.GroupBox1.Controls.Add(Me.dtpDatum)
		Me.GroupBox1.Controls.Add(Me.cboMT)
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.TabStop = False
		'
		'nudID
		'
		Me.nudID.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.nudID, "nudID")
		Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nudID.Name = "nudID"
		Me.nudID.TabStop = False
		'
		'lblStatusDok
		'
		Me.lblStatusDok.AutoEllipsis = True
		Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
		resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
		Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
		Me.lblStatusDok.Name = "lblStatusDok"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.btn_ambalaza)
		Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
		Me.GroupBox2.Controls.Add(Me.btnIspis)
		Me.GroupBox2.Controls.Add(Me.btnOdustani)
		Me.GroupBox2.Controls.Add(Me.btnZakljuci)
		Me.GroupBox2.Controls.Add(Me.btnBriši)
		resources.ApplyResources(Me.GroupBox2, "GroupBox2")
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.TabStop = False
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
		'btnZakljuci
		'
		Me.btnZakljuci.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnZakljuci.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnZakljuci.ForeColor = System.Drawing.Color.MidnightBlue
		Me.btnZakljuci.Image = My.Resources.Resources.lock_break_icon
		resources.ApplyResources(Me.btnZakljuci, "btnZakljuci")
		Me.btnZakljuci.Name = "btnZakljuci"
		Me.btnZakljuci.TabStop = False
		Me.btnZakljuci.UseVisualStyleBackColor = True
		'
		'btnBriši
		'
		Me.btnBriši.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnBriši.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnBriši.ForeColor = System.Drawing.Color.MidnightBlue
		Me.btnBriši.Image = My.Resources.Resources.obrisi
		resources.ApplyResources(Me.btnBriši, "btnBriši")
		Me.btnBriši.Name = "btnBriši"
		Me.btnBriši.TabStop = False
		Me.btnBriši.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.nudUdioJMJ)
		Me.GroupBox3.Controls.Add(Me.Label10)
		Me.GroupBox3.Controls.Add(Me.nud_kolicina_pak)
		Me.GroupBox3.Controls.Add(Me.Label11)
		Me.GroupBox3.Controls.Add(Me.btnProdArtikli)
		Me.GroupBox3.Controls.Add(Me.nudRB)
		Me.GroupBox3.Controls.Add(Me.Label23)
		Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
		Me.GroupBox3.Controls.Add(Me.nud_nab_izn)
		Me.GroupBox3.Controls.Add(Me.Label5)
		Me.GroupBox3.Controls.Add(Me.nud_nc)
		Me.GroupBox3.Controls.Add(Me.Label1)
		Me.GroupBox3.Controls.Add(Me.txtJMJ)
		Me.GroupBox3.Controls.Add(Me.Label19)
		Me.GroupBox3.Controls.Add(Me.nudKolicina)
		Me.GroupBox3.Controls.Add(Me.lblKolicina)
		Me.GroupBox3.Controls.Add(Me.txtNazivArtikla)
		Me.GroupBox3.Controls.Add(Me.txtEAN)
		Me.GroupBox3.Controls.Add(Me.Label22)
		Me.GroupBox3.Controls.Add(Me.dgv_izdatnica)
		resources.ApplyResources(Me.GroupBox3, "GroupBox3")
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.TabStop = False
		'
		'nudUdioJMJ
		'
		Me.nudUdioJMJ.Cursor = System.Windows.Forms.Cursors.Hand
		Me.nudUdioJMJ.DecimalPlaces = 3
		resources.ApplyResources(Me.nudUdioJMJ, "nudUdioJMJ")
		Me.nudUdioJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nudUdioJMJ.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
		Me.nudUdioJMJ.Name = "nudUdioJMJ"
		Me.nudUdioJMJ.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label10
		'
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Name = "Label10"
		'
		'nud_kolicina_pak
		'
		Me.nud_kolicina_pak.Cursor = System.Windows.Forms.Cursors.Hand
		Me.nud_kolicina_pak.DecimalPlaces = 3
		resources.ApplyResources(Me.nud_kolicina_pak, "nud_kolicina_pak")
		Me.nud_kolicina_pak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nud_kolicina_pak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
		Me.nud_kolicina_pak.Name = "nud_kolicina_pak"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Name = "Label11"
		'
		'btnProdArtikli
		'
		Me.btnProdArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnProdArtikli.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnProdArtikli.ForeColor = System.Drawing.Color.MidnightBlue
		Me.btnProdArtikli.Image = My.Resources.Resources.money_32x32
		resources.ApplyResources(Me.btnProdArtikli, "btnProdArtikli")
		Me.btnProdArtikli.Name = "btnProdArtikli"
		Me.btnProdArtikli.TabStop = False
		Me.btnProdArtikli.UseVisualStyleBackColor = True
		'
		'nudRB
		'
		resources.ApplyResources(Me.nudRB, "nudRB")
		Me.nudRB.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
		Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nudRB.Name = "nudRB"
		Me.nudRB.TabStop = False
		Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label23
		'
		resources.ApplyResources(Me.Label23, "Label23")
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Name = "Label23"
		'
		'nudIDArtikla
		'
		resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
		Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nudIDArtikla.Name = "nudIDArtikla"
		'
		'nud_nab_izn
		'
		Me.nud_nab_izn.Cursor = System.Windows.Forms.Cursors.Hand
		Me.nud_nab_izn.DecimalPlaces = 3
		resources.ApplyResources(Me.nud_nab_izn, "nud_nab_izn")
		Me.nud_nab_izn.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nud_nab_izn.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
		Me.nud_nab_izn.Name = "nud_nab_izn"
		'
		'Label5
		'
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Name = "Label5"
		'
		'nud_nc
		'
		Me.nud_nc.Cursor = System.Windows.Forms.Cursors.Hand
		Me.nud_nc.DecimalPlaces = 3
		resources.ApplyResources(Me.nud_nc, "nud_nc")
		Me.nud_nc.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nud_nc.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
		Me.nud_nc.Name = "nud_nc"
		'
		'Label1
		'
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Name = "Label1"
		'
		'txtJMJ
		'
		resources.ApplyResources(Me.txtJMJ, "txtJMJ")
		Me.txtJMJ.Name = "txtJMJ"
		Me.txtJMJ.TabStop = False
		'
		'Label19
		'
		resources.ApplyResources(Me.Label19, "Label19")
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Name = "Label19"
		'
		'nudKolicina
		'
		Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
		Me.nudKolicina.DecimalPlaces = 3
		resources.ApplyResources(Me.nudKolicina, "nudKolicina")
		Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
		Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
		Me.nudKolicina.Name = "nudKolicina"
		'
		'lblKolicina
		'
		resources.ApplyResources(Me.lblKolicina, "lblKolicina")
		Me.lblKolicina.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblKolicina.Name = "lblKolicina"
		'
		'txtNazivArtikla
		'
		resources.ApplyResources(Me.txtNazivArtikla, "txtNazivArtikla")
		Me.txtNazivArtikla.Name = "txtNazivArtikla"
		Me.txtNazivArtikla.TabStop = False
		'
		'txtEAN
		'
		resources.ApplyResources(Me.txtEAN, "txtEAN")
		Me.txtEAN.Name = "txtEAN"
		'
		'Label22
		'
		resources.ApplyResources(Me.Label22, "Label22")
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Name = "Label22"
		'
		'dgv_izdatnica
		'
		Me.dgv_izdatnica.AllowUserToAddRows = False
		Me.dgv_izdatnica.AllowUserToDeleteRows = False
		Me.dgv_izdatnica.AllowUserToResizeColumns = False
		Me.dgv_izdatnica.AllowUserToResizeRows = False
		Me.dgv_izdatnica.BackgroundColor = System.Drawing.Color.LightSlateGray
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgv_izdatnica.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgv_izdatnica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgv_izdatnica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_artikla, Me.rb, Me.naziv, Me.jmj, Me.kolicina_pak, Me.udio_jmj, Me.kolicina, Me.nc, Me.iznos})
		DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
		DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
		DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Navy
		DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgv_izdatnica.DefaultCellStyle = DataGridViewCellStyle8
		Me.dgv_izdatnica.GridColor = System.Drawing.Color.LightSlateGray
		resources.ApplyResources(Me.dgv_izdatnica, "dgv_izdatnica")
		Me.dgv_izdatnica.MultiSelect = False
		Me.dgv_izdatnica.Name = "dgv_izdatnica"
		Me.dgv_izdatnica.ReadOnly = True
		Me.dgv_izdatnica.RowHeadersVisible = False
		Me.dgv_izdatnica.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		'
		'id_artikla
		'
		Me.id_artikla.DataPropertyName = "idartikla"
		resources.ApplyResources(Me.id_artikla, "id_artikla")
		Me.id_artikla.Name = "id_artikla"
		Me.id_artikla.ReadOnly = True
		'
		'rb
		'
		Me.rb.DataPropertyName = "rb"
		resources.ApplyResources(Me.rb, "rb")
		Me.rb.Name = "rb"
		Me.rb.ReadOnly = True
		'
		'naziv
		'
		Me.naziv.DataPropertyName = "naziv_artikla"
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.naziv.DefaultCellStyle = DataGridViewCellStyle2
		resources.ApplyResources(Me.naziv, "naziv")
		Me.naziv.Name = "naziv"
		Me.naziv.ReadOnly = True
		'
		'jmj
		'
		Me.jmj.DataPropertyName = "jmj"
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		Me.jmj.DefaultCellStyle = DataGridViewCellStyle3
		resources.ApplyResources(Me.jmj, "jmj")
		Me.jmj.Name = "jmj"
		Me.jmj.ReadOnly = True
		'
		'kolicina_pak
		'
		Me.kolicina_pak.DataPropertyName = "kolicina_pak"
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.kolicina_pak.DefaultCellStyle = DataGridViewCellStyle4
		resources.ApplyResources(Me.kolicina_pak, "kolicina_pak")
		Me.kolicina_pak.Name = "kolicina_pak"
		Me.kolicina_pak.ReadOnly = True
		'
		'udio_jmj
		'
		Me.udio_jmj.DataPropertyName = "udio_jmj"
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.udio_jmj.DefaultCellStyle = DataGridViewCellStyle5
		resources.ApplyResources(Me.udio_jmj, "udio_jmj")
		Me.udio_jmj.Name = "udio_jmj"
		Me.udio_jmj.ReadOnly = True
		'
		'kolicina
		'
		Me.kolicina.DataPropertyName = "kolicina"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.kolicina.DefaultCellStyle = DataGridViewCellStyle6
		resources.ApplyResources(Me.kolicina, "kolicina")
		Me.kolicina.Name = "kolicina"
		Me.kolicina.ReadOnly = True
		'
		'nc
		'
		Me.nc.DataPropertyName = "nc"
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.nc.DefaultCellStyle = DataGridViewCellStyle7
		resources.ApplyResources(Me.nc, "nc")
		Me.nc.Name = "nc"
		Me.nc.ReadOnly = True
		'
		'iznos
		'
		Me.iznos.DataPropertyName = "iznos"
		DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		Me.iznos.DefaultCellStyle = DataGridViewCellStyle9
		resources.ApplyResources(Me.iznos, "iznos")
		Me.iznos.Name = "iznos"
		Me.iznos.ReadOnly = True
		'
		'btn_ambalaza
		'
		Me.btn_ambalaza.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btn_ambalaza.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btn_ambalaza.ForeColor = System.Drawing.Color.MidnightBlue
		Me.btn_ambalaza.Image = My.Resources.Resources.Food_Wine_Bottle_icon
		resources.ApplyResources(Me.btn_ambalaza, "btn_ambalaza")
		Me.btn_ambalaza.Name = "btn_ambalaza"
		Me.btn_ambalaza.TabStop = False
		Me.btn_ambalaza.UseVisualStyleBackColor = True
		'
		'frm_izdatnica
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "frm_izdatnica"
		CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_kolicina_pak, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_nab_izn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_nc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgv_izdatnica, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateGlave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv_izdatnica As System.Windows.Forms.DataGridView
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents txtJMJ As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKolicina As System.Windows.Forms.Label
    Friend WithEvents txtNazivArtikla As System.Windows.Forms.TextBox
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nud_nab_izn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nud_nc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents btnProdArtikli As System.Windows.Forms.Button
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents nud_kolicina_pak As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents id_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents jmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina_pak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents udio_jmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button
End Class
