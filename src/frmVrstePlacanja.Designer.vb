<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVrstePlacanja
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVrstePlacanja))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnKontoMT = New System.Windows.Forms.Button()
        Me.txtKonto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkMultiPlusCard = New System.Windows.Forms.CheckBox()
        Me.chkNaknadnoFakturiranje = New System.Windows.Forms.CheckBox()
        Me.chkSlanjeUPU = New System.Windows.Forms.CheckBox()
        Me.txtVanjskiID = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtGrupa = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNazivEFT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbSlika = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnPostaviSliku = New System.Windows.Forms.Button()
        Me.btnBrisiSliku = New System.Windows.Forms.Button()
        Me.chkIdentifikacija = New System.Windows.Forms.CheckBox()
        Me.lblSlika = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboVrsta = New System.Windows.Forms.ComboBox()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.nudIDPlacanjaVanjski = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudPopust = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvVrstePlacanja = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Popust = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDPlacanjaVanjski = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grupa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstePlacanjaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.gbSlika.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPlacanjaVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvVrstePlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VrstePlacanjaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnKontoMT)
        Me.GroupBox1.Controls.Add(Me.txtKonto)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkMultiPlusCard)
        Me.GroupBox1.Controls.Add(Me.chkNaknadnoFakturiranje)
        Me.GroupBox1.Controls.Add(Me.chkSlanjeUPU)
        Me.GroupBox1.Controls.Add(Me.txtVanjskiID)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtGrupa)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtNazivEFT)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.gbSlika)
        Me.GroupBox1.Controls.Add(Me.chkIdentifikacija)
        Me.GroupBox1.Controls.Add(Me.lblSlika)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboVrsta)
        Me.GroupBox1.Controls.Add(Me.chkAktivno)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudID)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.txtNaziv)
        Me.GroupBox1.Controls.Add(Me.nudIDPlacanjaVanjski)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nudPopust)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnKontoMT
        '
        Me.btnKontoMT.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKontoMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKontoMT.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnKontoMT, "btnKontoMT")
        Me.btnKontoMT.Name = "btnKontoMT"
        Me.btnKontoMT.TabStop = False
        Me.btnKontoMT.UseVisualStyleBackColor = True
        '
        'txtKonto
        '
        resources.ApplyResources(Me.txtKonto, "txtKonto")
        Me.txtKonto.Name = "txtKonto"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'chkMultiPlusCard
        '
        Me.chkMultiPlusCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMultiPlusCard.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkMultiPlusCard, "chkMultiPlusCard")
        Me.chkMultiPlusCard.Name = "chkMultiPlusCard"
        Me.chkMultiPlusCard.UseVisualStyleBackColor = True
        '
        'chkNaknadnoFakturiranje
        '
        Me.chkNaknadnoFakturiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNaknadnoFakturiranje.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkNaknadnoFakturiranje, "chkNaknadnoFakturiranje")
        Me.chkNaknadnoFakturiranje.Name = "chkNaknadnoFakturiranje"
        Me.chkNaknadnoFakturiranje.UseVisualStyleBackColor = True
        '
        'chkSlanjeUPU
        '
        Me.chkSlanjeUPU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSlanjeUPU.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkSlanjeUPU, "chkSlanjeUPU")
        Me.chkSlanjeUPU.Name = "chkSlanjeUPU"
        Me.chkSlanjeUPU.UseVisualStyleBackColor = True
        '
        'txtVanjskiID
        '
        resources.ApplyResources(Me.txtVanjskiID, "txtVanjskiID")
        Me.txtVanjskiID.Name = "txtVanjskiID"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'txtGrupa
        '
        resources.ApplyResources(Me.txtGrupa, "txtGrupa")
        Me.txtGrupa.Name = "txtGrupa"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'txtNazivEFT
        '
        resources.ApplyResources(Me.txtNazivEFT, "txtNazivEFT")
        Me.txtNazivEFT.Name = "txtNazivEFT"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'gbSlika
        '
        Me.gbSlika.Controls.Add(Me.PictureBox1)
        Me.gbSlika.Controls.Add(Me.btnPostaviSliku)
        Me.gbSlika.Controls.Add(Me.btnBrisiSliku)
        Me.gbSlika.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbSlika, "gbSlika")
        Me.gbSlika.Name = "gbSlika"
        Me.gbSlika.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'btnPostaviSliku
        '
        Me.btnPostaviSliku.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPostaviSliku.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostaviSliku.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnPostaviSliku, "btnPostaviSliku")
        Me.btnPostaviSliku.Name = "btnPostaviSliku"
        Me.btnPostaviSliku.TabStop = False
        Me.btnPostaviSliku.UseVisualStyleBackColor = True
        '
        'btnBrisiSliku
        '
        Me.btnBrisiSliku.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiSliku.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiSliku.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisiSliku, "btnBrisiSliku")
        Me.btnBrisiSliku.Name = "btnBrisiSliku"
        Me.btnBrisiSliku.TabStop = False
        Me.btnBrisiSliku.UseVisualStyleBackColor = True
        '
        'chkIdentifikacija
        '
        Me.chkIdentifikacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIdentifikacija.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkIdentifikacija, "chkIdentifikacija")
        Me.chkIdentifikacija.Name = "chkIdentifikacija"
        Me.chkIdentifikacija.UseVisualStyleBackColor = True
        '
        'lblSlika
        '
        resources.ApplyResources(Me.lblSlika, "lblSlika")
        Me.lblSlika.ForeColor = System.Drawing.Color.White
        Me.lblSlika.Name = "lblSlika"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'cboVrsta
        '
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrsta, "cboVrsta")
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {resources.GetString("cboVrsta.Items"), resources.GetString("cboVrsta.Items1"), resources.GetString("cboVrsta.Items2"), resources.GetString("cboVrsta.Items3"), resources.GetString("cboVrsta.Items4"), resources.GetString("cboVrsta.Items5"), resources.GetString("cboVrsta.Items6")})
        Me.cboVrsta.Name = "cboVrsta"
        '
        'chkAktivno
        '
        Me.chkAktivno.Checked = True
        Me.chkAktivno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAktivno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAktivno.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkAktivno, "chkAktivno")
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID.Name = "nudID"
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
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'nudIDPlacanjaVanjski
        '
        resources.ApplyResources(Me.nudIDPlacanjaVanjski, "nudIDPlacanjaVanjski")
        Me.nudIDPlacanjaVanjski.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDPlacanjaVanjski.Name = "nudIDPlacanjaVanjski"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'nudPopust
        '
        Me.nudPopust.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPopust, "nudPopust")
        Me.nudPopust.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPopust.Name = "nudPopust"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvVrstePlacanja)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvVrstePlacanja
        '
        Me.dgvVrstePlacanja.AllowUserToAddRows = False
        Me.dgvVrstePlacanja.AllowUserToDeleteRows = False
        Me.dgvVrstePlacanja.AllowUserToResizeColumns = False
        Me.dgvVrstePlacanja.AllowUserToResizeRows = False
        Me.dgvVrstePlacanja.AutoGenerateColumns = False
        Me.dgvVrstePlacanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVrstePlacanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvVrstePlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVrstePlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Popust, Me.Aktivno, Me.IDPlacanjaVanjski, Me.Vrsta, Me.Grupa})
        Me.dgvVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvVrstePlacanja.DataSource = Me.VrstePlacanjaBindingSource
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVrstePlacanja.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvVrstePlacanja, "dgvVrstePlacanja")
        Me.dgvVrstePlacanja.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvVrstePlacanja.MultiSelect = False
        Me.dgvVrstePlacanja.Name = "dgvVrstePlacanja"
        Me.dgvVrstePlacanja.ReadOnly = True
        Me.dgvVrstePlacanja.RowHeadersVisible = False
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvVrstePlacanja.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvVrstePlacanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVrstePlacanja.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Popust.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'IDPlacanjaVanjski
        '
        Me.IDPlacanjaVanjski.DataPropertyName = "IDPlacanjaVanjski"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDPlacanjaVanjski.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.IDPlacanjaVanjski, "IDPlacanjaVanjski")
        Me.IDPlacanjaVanjski.Name = "IDPlacanjaVanjski"
        Me.IDPlacanjaVanjski.ReadOnly = True
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        '
        'Grupa
        '
        Me.Grupa.DataPropertyName = "Grupa"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Grupa.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Grupa, "Grupa")
        Me.Grupa.Name = "Grupa"
        Me.Grupa.ReadOnly = True
        '
        'VrstePlacanjaBindingSource
        '
        Me.VrstePlacanjaBindingSource.DataMember = "VrstePlacanja"
        Me.VrstePlacanjaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmVrstePlacanja
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmVrstePlacanja"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSlika.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPlacanjaVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvVrstePlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VrstePlacanjaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAktivno As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents nudIDPlacanjaVanjski As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPopust As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvVrstePlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents VrstePlacanjaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboVrsta As System.Windows.Forms.ComboBox
    Friend WithEvents btnPostaviSliku As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSlika As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrisiSliku As System.Windows.Forms.Button
    Friend WithEvents chkIdentifikacija As System.Windows.Forms.CheckBox
    Friend WithEvents gbSlika As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNazivEFT As System.Windows.Forms.TextBox
    Friend WithEvents txtGrupa As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivno As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDPlacanjaVanjski As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtVanjskiID As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkSlanjeUPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiPlusCard As System.Windows.Forms.CheckBox
    Friend WithEvents txtKonto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnKontoMT As System.Windows.Forms.Button
    Friend WithEvents chkNaknadnoFakturiranje As System.Windows.Forms.CheckBox

End Class
