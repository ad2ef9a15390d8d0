<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStanjePodsankova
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStanjePodsankova))
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.btnUcitajInventureSankSBrivovik = New System.Windows.Forms.Button()
        Me.btnTrenutnoVrijeme = New System.Windows.Forms.Button()
        Me.cboStareInventure = New System.Windows.Forms.ComboBox()
        Me.lblStareInventure = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboSank = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnUcitajExcel = New System.Windows.Forms.Button()
        Me.btnIspisListe = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odjel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OdjelNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hrana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Donos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ulaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Izlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prodano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Popis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Razlika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KnjigStanje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KnjigRazlika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.btnUcitajInventureSankSBrivovik)
        Me.GroupBox1.Controls.Add(Me.btnTrenutnoVrijeme)
        Me.GroupBox1.Controls.Add(Me.cboStareInventure)
        Me.GroupBox1.Controls.Add(Me.lblStareInventure)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboSank)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'btnUcitajInventureSankSBrivovik
        '
        Me.btnUcitajInventureSankSBrivovik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitajInventureSankSBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitajInventureSankSBrivovik.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitajInventureSankSBrivovik.Image = My.Resources.Resources.document_down
        resources.ApplyResources(Me.btnUcitajInventureSankSBrivovik, "btnUcitajInventureSankSBrivovik")
        Me.btnUcitajInventureSankSBrivovik.Name = "btnUcitajInventureSankSBrivovik"
        Me.btnUcitajInventureSankSBrivovik.UseVisualStyleBackColor = True
        '
        'btnTrenutnoVrijeme
        '
        Me.btnTrenutnoVrijeme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrenutnoVrijeme.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnTrenutnoVrijeme, "btnTrenutnoVrijeme")
        Me.btnTrenutnoVrijeme.Name = "btnTrenutnoVrijeme"
        Me.btnTrenutnoVrijeme.UseVisualStyleBackColor = True
        '
        'cboStareInventure
        '
        Me.cboStareInventure.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboStareInventure.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStareInventure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboStareInventure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboStareInventure, "cboStareInventure")
        Me.cboStareInventure.FormattingEnabled = True
        Me.cboStareInventure.Name = "cboStareInventure"
        '
        'lblStareInventure
        '
        resources.ApplyResources(Me.lblStareInventure, "lblStareInventure")
        Me.lblStareInventure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStareInventure.Name = "lblStareInventure"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatum.Name = "dtpDatum"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'cboSank
        '
        Me.cboSank.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSank.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSank, "cboSank")
        Me.cboSank.FormattingEnabled = True
        Me.cboSank.Name = "cboSank"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnUcitajExcel)
        Me.GroupBox3.Controls.Add(Me.btnIspisListe)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnSpremi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnUcitajExcel
        '
        Me.btnUcitajExcel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitajExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitajExcel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitajExcel.Image = My.Resources.Resources.tables
        resources.ApplyResources(Me.btnUcitajExcel, "btnUcitajExcel")
        Me.btnUcitajExcel.Name = "btnUcitajExcel"
        Me.btnUcitajExcel.UseVisualStyleBackColor = True
        '
        'btnIspisListe
        '
        Me.btnIspisListe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisListe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisListe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisListe.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisListe, "btnIspisListe")
        Me.btnIspisListe.Name = "btnIspisListe"
        Me.btnIspisListe.TabStop = False
        Me.btnIspisListe.UseVisualStyleBackColor = True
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
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.TabStop = False
        Me.btnSpremi.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.Odjel, Me.OdjelNaziv, Me.Hrana, Me.NazivArtikla, Me.Donos, Me.Ulaz, Me.Izlaz, Me.Prodano, Me.Stanje, Me.Popis, Me.Razlika, Me.KnjigStanje, Me.KnjigRazlika})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle54.Format = "N3"
        DataGridViewCellStyle54.NullValue = "0"
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle54
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.TabStop = False
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        '
        'Odjel
        '
        Me.Odjel.DataPropertyName = "Odjel"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Odjel.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Me.Odjel, "Odjel")
        Me.Odjel.Name = "Odjel"
        '
        'OdjelNaziv
        '
        Me.OdjelNaziv.DataPropertyName = "OdjelNaziv"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OdjelNaziv.DefaultCellStyle = DataGridViewCellStyle56
        resources.ApplyResources(Me.OdjelNaziv, "OdjelNaziv")
        Me.OdjelNaziv.Name = "OdjelNaziv"
        '
        'Hrana
        '
        Me.Hrana.DataPropertyName = "Hrana"
        resources.ApplyResources(Me.Hrana, "Hrana")
        Me.Hrana.Name = "Hrana"
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle57
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        '
        'Donos
        '
        Me.Donos.DataPropertyName = "Donos"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "N3"
        DataGridViewCellStyle58.NullValue = "0,000"
        Me.Donos.DefaultCellStyle = DataGridViewCellStyle58
        resources.ApplyResources(Me.Donos, "Donos")
        Me.Donos.Name = "Donos"
        '
        'Ulaz
        '
        Me.Ulaz.DataPropertyName = "Ulaz"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "N3"
        DataGridViewCellStyle59.NullValue = "0,000"
        Me.Ulaz.DefaultCellStyle = DataGridViewCellStyle59
        resources.ApplyResources(Me.Ulaz, "Ulaz")
        Me.Ulaz.Name = "Ulaz"
        '
        'Izlaz
        '
        Me.Izlaz.DataPropertyName = "Izlaz"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.Format = "N3"
        DataGridViewCellStyle60.NullValue = "0,000"
        Me.Izlaz.DefaultCellStyle = DataGridViewCellStyle60
        resources.ApplyResources(Me.Izlaz, "Izlaz")
        Me.Izlaz.Name = "Izlaz"
        '
        'Prodano
        '
        Me.Prodano.DataPropertyName = "Prodano"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.Format = "N3"
        DataGridViewCellStyle61.NullValue = "0,000"
        Me.Prodano.DefaultCellStyle = DataGridViewCellStyle61
        resources.ApplyResources(Me.Prodano, "Prodano")
        Me.Prodano.Name = "Prodano"
        '
        'Stanje
        '
        Me.Stanje.DataPropertyName = "Stanje"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle62.Format = "N3"
        DataGridViewCellStyle62.NullValue = "0,000"
        Me.Stanje.DefaultCellStyle = DataGridViewCellStyle62
        resources.ApplyResources(Me.Stanje, "Stanje")
        Me.Stanje.Name = "Stanje"
        '
        'Popis
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle63.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle63.Format = "N3"
        DataGridViewCellStyle63.NullValue = "0,000"
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Popis.DefaultCellStyle = DataGridViewCellStyle63
        resources.ApplyResources(Me.Popis, "Popis")
        Me.Popis.Name = "Popis"
        '
        'Razlika
        '
        Me.Razlika.DataPropertyName = "Razlika"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle64.Format = "N3"
        DataGridViewCellStyle64.NullValue = "0,000"
        Me.Razlika.DefaultCellStyle = DataGridViewCellStyle64
        resources.ApplyResources(Me.Razlika, "Razlika")
        Me.Razlika.Name = "Razlika"
        '
        'KnjigStanje
        '
        Me.KnjigStanje.DataPropertyName = "KnjigStanje"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle51.Format = "N3"
        DataGridViewCellStyle51.NullValue = "0,000"
        Me.KnjigStanje.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.KnjigStanje, "KnjigStanje")
        Me.KnjigStanje.Name = "KnjigStanje"
        '
        'KnjigRazlika
        '
        Me.KnjigRazlika.DataPropertyName = "KnjigRazlika"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle52.Format = "N3"
        DataGridViewCellStyle52.NullValue = "0,000"
        Me.KnjigRazlika.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(Me.KnjigRazlika, "KnjigRazlika")
        Me.KnjigRazlika.Name = "KnjigRazlika"
        '
        'frmStanjePodsankova
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmStanjePodsankova"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents cboSank As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboStareInventure As System.Windows.Forms.ComboBox
    Friend WithEvents lblStareInventure As System.Windows.Forms.Label
    Friend WithEvents btnTrenutnoVrijeme As System.Windows.Forms.Button
    Friend WithEvents btnIspisListe As System.Windows.Forms.Button
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odjel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdjelNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hrana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Donos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ulaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Izlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prodano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Razlika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KnjigStanje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KnjigRazlika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnUcitajInventureSankSBrivovik As System.Windows.Forms.Button
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents btnUcitajExcel As System.Windows.Forms.Button
End Class
