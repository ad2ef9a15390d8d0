Partial Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPristigliPodaciLorraren))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrisanje = New System.Windows.Forms.Button()
        Me.lblpbNaziv = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pbTotal = New System.Windows.Forms.ProgressBar()
        Me.lblpb = New System.Windows.Forms.Label()
        Me.btnPotvrdi = New System.Windows.Forms.Button()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnAdresar = New System.Windows.Forms.Button()
        Me.btnOdjeli = New System.Windows.Forms.Button()
        Me.btnMT = New System.Windows.Forms.Button()
        Me.btnBrivovik = New System.Windows.Forms.Button()
        Me.btnOperateri = New System.Windows.Forms.Button()
        Me.btnArtikli = New System.Windows.Forms.Button()
        Me.btnCjenik = New System.Windows.Forms.Button()
        Me.btnVrstePlacanja = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAkcije = New System.Windows.Forms.CheckBox()
        Me.chkJMJ = New System.Windows.Forms.CheckBox()
        Me.chkVrstePlacanja = New System.Windows.Forms.CheckBox()
        Me.chkCjenik = New System.Windows.Forms.CheckBox()
        Me.chkArtikli = New System.Windows.Forms.CheckBox()
        Me.chkOperateri = New System.Windows.Forms.CheckBox()
        Me.chkBrivovik = New System.Windows.Forms.CheckBox()
        Me.chkMT = New System.Windows.Forms.CheckBox()
        Me.chkOdjeli = New System.Windows.Forms.CheckBox()
        Me.chkPartneri = New System.Windows.Forms.CheckBox()
        Me.btnAkcije = New System.Windows.Forms.Button()
        Me.btnJedMjere = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnNarudzbeOstalo = New System.Windows.Forms.Button()
        Me.btnNarudzbe101 = New System.Windows.Forms.Button()
        Me.btnNarudzbe = New System.Windows.Forms.Button()
        Me.btnInventure = New System.Windows.Forms.Button()
        Me.btnPovrati = New System.Windows.Forms.Button()
        Me.btnUgoPrimke = New System.Windows.Forms.Button()
        Me.btnTrgPrimke = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnPromet = New System.Windows.Forms.Button()
        Me.pbAzuriranje = New System.Windows.Forms.ProgressBar()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBrisanje)
        Me.GroupBox1.Controls.Add(Me.lblpbNaziv)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.pbTotal)
        Me.GroupBox1.Controls.Add(Me.lblpb)
        Me.GroupBox1.Controls.Add(Me.btnPotvrdi)
        Me.GroupBox1.Controls.Add(Me.pb1)
        Me.GroupBox1.Controls.Add(Me.btnIspis)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnBrisanje
        '
        Me.btnBrisanje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisanje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisanje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisanje.Image = My.Resources.Resources.obrisi
        resources.ApplyResources(Me.btnBrisanje, "btnBrisanje")
        Me.btnBrisanje.Name = "btnBrisanje"
        Me.btnBrisanje.TabStop = False
        Me.btnBrisanje.UseVisualStyleBackColor = True
        '
        'lblpbNaziv
        '
        resources.ApplyResources(Me.lblpbNaziv, "lblpbNaziv")
        Me.lblpbNaziv.ForeColor = System.Drawing.Color.White
        Me.lblpbNaziv.Name = "lblpbNaziv"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'pbTotal
        '
        resources.ApplyResources(Me.pbTotal, "pbTotal")
        Me.pbTotal.Name = "pbTotal"
        Me.pbTotal.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'lblpb
        '
        resources.ApplyResources(Me.lblpb, "lblpb")
        Me.lblpb.ForeColor = System.Drawing.Color.White
        Me.lblpb.Name = "lblpb"
        '
        'btnPotvrdi
        '
        Me.btnPotvrdi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPotvrdi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPotvrdi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPotvrdi.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.btnPotvrdi, "btnPotvrdi")
        Me.btnPotvrdi.Name = "btnPotvrdi"
        Me.btnPotvrdi.TabStop = False
        Me.btnPotvrdi.UseVisualStyleBackColor = True
        '
        'pb1
        '
        resources.ApplyResources(Me.pb1, "pb1")
        Me.pb1.Name = "pb1"
        Me.pb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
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
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.AllowUserToResizeColumns = False
        Me.dgv1.AllowUserToResizeRows = False
        Me.dgv1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgv1, "dgv1")
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.TabStop = False
        '
        'btnAdresar
        '
        Me.btnAdresar.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAdresar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdresar.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnAdresar, "btnAdresar")
        Me.btnAdresar.Name = "btnAdresar"
        Me.btnAdresar.TabStop = False
        Me.btnAdresar.UseVisualStyleBackColor = True
        '
        'btnOdjeli
        '
        Me.btnOdjeli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdjeli.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnOdjeli, "btnOdjeli")
        Me.btnOdjeli.Name = "btnOdjeli"
        Me.btnOdjeli.TabStop = False
        Me.btnOdjeli.UseVisualStyleBackColor = True
        '
        'btnMT
        '
        Me.btnMT.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMT.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnMT, "btnMT")
        Me.btnMT.Name = "btnMT"
        Me.btnMT.TabStop = False
        Me.btnMT.UseVisualStyleBackColor = True
        '
        'btnBrivovik
        '
        Me.btnBrivovik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrivovik.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrivovik, "btnBrivovik")
        Me.btnBrivovik.Name = "btnBrivovik"
        Me.btnBrivovik.TabStop = False
        Me.btnBrivovik.UseVisualStyleBackColor = True
        '
        'btnOperateri
        '
        Me.btnOperateri.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOperateri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOperateri.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnOperateri, "btnOperateri")
        Me.btnOperateri.Name = "btnOperateri"
        Me.btnOperateri.TabStop = False
        Me.btnOperateri.UseVisualStyleBackColor = True
        '
        'btnArtikli
        '
        Me.btnArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnArtikli, "btnArtikli")
        Me.btnArtikli.Name = "btnArtikli"
        Me.btnArtikli.TabStop = False
        Me.btnArtikli.UseVisualStyleBackColor = True
        '
        'btnCjenik
        '
        Me.btnCjenik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCjenik.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnCjenik, "btnCjenik")
        Me.btnCjenik.Name = "btnCjenik"
        Me.btnCjenik.TabStop = False
        Me.btnCjenik.UseVisualStyleBackColor = True
        '
        'btnVrstePlacanja
        '
        Me.btnVrstePlacanja.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVrstePlacanja.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnVrstePlacanja, "btnVrstePlacanja")
        Me.btnVrstePlacanja.Name = "btnVrstePlacanja"
        Me.btnVrstePlacanja.TabStop = False
        Me.btnVrstePlacanja.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkAkcije)
        Me.GroupBox2.Controls.Add(Me.chkJMJ)
        Me.GroupBox2.Controls.Add(Me.chkVrstePlacanja)
        Me.GroupBox2.Controls.Add(Me.chkCjenik)
        Me.GroupBox2.Controls.Add(Me.chkArtikli)
        Me.GroupBox2.Controls.Add(Me.chkOperateri)
        Me.GroupBox2.Controls.Add(Me.chkBrivovik)
        Me.GroupBox2.Controls.Add(Me.chkMT)
        Me.GroupBox2.Controls.Add(Me.chkOdjeli)
        Me.GroupBox2.Controls.Add(Me.chkPartneri)
        Me.GroupBox2.Controls.Add(Me.btnAkcije)
        Me.GroupBox2.Controls.Add(Me.btnJedMjere)
        Me.GroupBox2.Controls.Add(Me.btnCjenik)
        Me.GroupBox2.Controls.Add(Me.btnVrstePlacanja)
        Me.GroupBox2.Controls.Add(Me.btnAdresar)
        Me.GroupBox2.Controls.Add(Me.btnOdjeli)
        Me.GroupBox2.Controls.Add(Me.btnArtikli)
        Me.GroupBox2.Controls.Add(Me.btnMT)
        Me.GroupBox2.Controls.Add(Me.btnOperateri)
        Me.GroupBox2.Controls.Add(Me.btnBrivovik)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkAkcije
        '
        resources.ApplyResources(Me.chkAkcije, "chkAkcije")
        Me.chkAkcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAkcije.Name = "chkAkcije"
        Me.chkAkcije.UseVisualStyleBackColor = True
        '
        'chkJMJ
        '
        resources.ApplyResources(Me.chkJMJ, "chkJMJ")
        Me.chkJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkJMJ.Name = "chkJMJ"
        Me.chkJMJ.UseVisualStyleBackColor = True
        '
        'chkVrstePlacanja
        '
        resources.ApplyResources(Me.chkVrstePlacanja, "chkVrstePlacanja")
        Me.chkVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkVrstePlacanja.Name = "chkVrstePlacanja"
        Me.chkVrstePlacanja.UseVisualStyleBackColor = True
        '
        'chkCjenik
        '
        resources.ApplyResources(Me.chkCjenik, "chkCjenik")
        Me.chkCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCjenik.Name = "chkCjenik"
        Me.chkCjenik.UseVisualStyleBackColor = True
        '
        'chkArtikli
        '
        resources.ApplyResources(Me.chkArtikli, "chkArtikli")
        Me.chkArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkArtikli.Name = "chkArtikli"
        Me.chkArtikli.UseVisualStyleBackColor = True
        '
        'chkOperateri
        '
        resources.ApplyResources(Me.chkOperateri, "chkOperateri")
        Me.chkOperateri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOperateri.Name = "chkOperateri"
        Me.chkOperateri.UseVisualStyleBackColor = True
        '
        'chkBrivovik
        '
        resources.ApplyResources(Me.chkBrivovik, "chkBrivovik")
        Me.chkBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBrivovik.Name = "chkBrivovik"
        Me.chkBrivovik.UseVisualStyleBackColor = True
        '
        'chkMT
        '
        resources.ApplyResources(Me.chkMT, "chkMT")
        Me.chkMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMT.Name = "chkMT"
        Me.chkMT.UseVisualStyleBackColor = True
        '
        'chkOdjeli
        '
        resources.ApplyResources(Me.chkOdjeli, "chkOdjeli")
        Me.chkOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOdjeli.Name = "chkOdjeli"
        Me.chkOdjeli.UseVisualStyleBackColor = True
        '
        'chkPartneri
        '
        resources.ApplyResources(Me.chkPartneri, "chkPartneri")
        Me.chkPartneri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPartneri.Name = "chkPartneri"
        Me.chkPartneri.UseVisualStyleBackColor = True
        '
        'btnAkcije
        '
        Me.btnAkcije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAkcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAkcije.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnAkcije, "btnAkcije")
        Me.btnAkcije.Name = "btnAkcije"
        Me.btnAkcije.TabStop = False
        Me.btnAkcije.UseVisualStyleBackColor = True
        '
        'btnJedMjere
        '
        Me.btnJedMjere.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnJedMjere.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnJedMjere.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnJedMjere, "btnJedMjere")
        Me.btnJedMjere.Name = "btnJedMjere"
        Me.btnJedMjere.TabStop = False
        Me.btnJedMjere.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnNarudzbeOstalo)
        Me.GroupBox3.Controls.Add(Me.btnNarudzbe101)
        Me.GroupBox3.Controls.Add(Me.btnNarudzbe)
        Me.GroupBox3.Controls.Add(Me.btnInventure)
        Me.GroupBox3.Controls.Add(Me.btnPovrati)
        Me.GroupBox3.Controls.Add(Me.btnUgoPrimke)
        Me.GroupBox3.Controls.Add(Me.btnTrgPrimke)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnNarudzbeOstalo
        '
        Me.btnNarudzbeOstalo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNarudzbeOstalo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNarudzbeOstalo.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnNarudzbeOstalo, "btnNarudzbeOstalo")
        Me.btnNarudzbeOstalo.Name = "btnNarudzbeOstalo"
        Me.btnNarudzbeOstalo.TabStop = False
        Me.btnNarudzbeOstalo.UseVisualStyleBackColor = True
        '
        'btnNarudzbe101
        '
        Me.btnNarudzbe101.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNarudzbe101.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNarudzbe101.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnNarudzbe101, "btnNarudzbe101")
        Me.btnNarudzbe101.Name = "btnNarudzbe101"
        Me.btnNarudzbe101.TabStop = False
        Me.btnNarudzbe101.UseVisualStyleBackColor = True
        '
        'btnNarudzbe
        '
        Me.btnNarudzbe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNarudzbe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNarudzbe.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnNarudzbe, "btnNarudzbe")
        Me.btnNarudzbe.Name = "btnNarudzbe"
        Me.btnNarudzbe.TabStop = False
        Me.btnNarudzbe.UseVisualStyleBackColor = True
        '
        'btnInventure
        '
        Me.btnInventure.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnInventure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInventure.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnInventure, "btnInventure")
        Me.btnInventure.Name = "btnInventure"
        Me.btnInventure.TabStop = False
        Me.btnInventure.UseVisualStyleBackColor = True
        '
        'btnPovrati
        '
        Me.btnPovrati.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPovrati.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPovrati.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnPovrati, "btnPovrati")
        Me.btnPovrati.Name = "btnPovrati"
        Me.btnPovrati.TabStop = False
        Me.btnPovrati.UseVisualStyleBackColor = True
        '
        'btnUgoPrimke
        '
        Me.btnUgoPrimke.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUgoPrimke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUgoPrimke.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnUgoPrimke, "btnUgoPrimke")
        Me.btnUgoPrimke.Name = "btnUgoPrimke"
        Me.btnUgoPrimke.TabStop = False
        Me.btnUgoPrimke.UseVisualStyleBackColor = True
        '
        'btnTrgPrimke
        '
        Me.btnTrgPrimke.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTrgPrimke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrgPrimke.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnTrgPrimke, "btnTrgPrimke")
        Me.btnTrgPrimke.Name = "btnTrgPrimke"
        Me.btnTrgPrimke.TabStop = False
        Me.btnTrgPrimke.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnPromet)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btnPromet
        '
        Me.btnPromet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPromet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPromet.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnPromet, "btnPromet")
        Me.btnPromet.Name = "btnPromet"
        Me.btnPromet.TabStop = False
        Me.btnPromet.UseVisualStyleBackColor = True
        '
        'pbAzuriranje
        '
        resources.ApplyResources(Me.pbAzuriranje, "pbAzuriranje")
        Me.pbAzuriranje.Name = "pbAzuriranje"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'chkOznaciSve
        '
        Me.chkOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.chkOznaciSve, "chkOznaciSve")
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.TabStop = False
        Me.chkOznaciSve.UseVisualStyleBackColor = True
        '
        'frmPristigliPodaciLorraren
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.chkOznaciSve)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.pbAzuriranje)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPristigliPodaciLorraren"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
