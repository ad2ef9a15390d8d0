<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdresarDostava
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdresarDostava))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudID2 = New System.Windows.Forms.NumericUpDown()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvKupci = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojTelefona = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Adresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odjel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Napomena1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Napomena2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KontaktOsoba = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OIB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTelefon = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtKontaktOsoba = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOIB = New System.Windows.Forms.TextBox()
        Me.txtGrad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNapomena2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNapomena1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtKat = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtOdjel = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.txtTraziNaziv = New System.Windows.Forms.TextBox()
        Me.txtTraziBrTelefona = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnNovaAdresaIstiBroj = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudID2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKupci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudID2)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.nudID)
        Me.GroupBox2.Controls.Add(Me.cboKasa)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'nudID2
        '
        Me.nudID2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.nudID2, "nudID2")
        Me.nudID2.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID2.Name = "nudID2"
        Me.nudID2.TabStop = False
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
        'nudID
        '
        Me.nudID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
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
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'dgvKupci
        '
        Me.dgvKupci.AllowUserToAddRows = False
        Me.dgvKupci.AllowUserToDeleteRows = False
        Me.dgvKupci.AllowUserToResizeColumns = False
        Me.dgvKupci.AllowUserToResizeRows = False
        Me.dgvKupci.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKupci.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.dgvKupci, "dgvKupci")
        Me.dgvKupci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvKupci.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.ID2, Me.MT, Me.Kasa, Me.BrojTelefona, Me.Naziv, Me.Adresa, Me.Odjel, Me.Kat, Me.Napomena1, Me.Napomena2, Me.Grad, Me.KontaktOsoba, Me.OIB, Me.Email})
        Me.dgvKupci.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKupci.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgvKupci.EnableHeadersVisualStyles = False
        Me.dgvKupci.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvKupci.MultiSelect = False
        Me.dgvKupci.Name = "dgvKupci"
        Me.dgvKupci.ReadOnly = True
        Me.dgvKupci.RowHeadersVisible = False
        Me.dgvKupci.RowTemplate.Height = 23
        Me.dgvKupci.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKupci.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ID.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID2
        '
        Me.ID2.DataPropertyName = "ID2"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID2.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.ID2, "ID2")
        Me.ID2.Name = "ID2"
        Me.ID2.ReadOnly = True
        Me.ID2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        Me.MT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        Me.Kasa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojTelefona
        '
        Me.BrojTelefona.DataPropertyName = "BrojTelefona"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojTelefona.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.BrojTelefona, "BrojTelefona")
        Me.BrojTelefona.Name = "BrojTelefona"
        Me.BrojTelefona.ReadOnly = True
        Me.BrojTelefona.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Adresa
        '
        Me.Adresa.DataPropertyName = "Adresa"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Adresa.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.Adresa, "Adresa")
        Me.Adresa.Name = "Adresa"
        Me.Adresa.ReadOnly = True
        Me.Adresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Odjel
        '
        Me.Odjel.DataPropertyName = "Odjel"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Odjel.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.Odjel, "Odjel")
        Me.Odjel.Name = "Odjel"
        Me.Odjel.ReadOnly = True
        Me.Odjel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Kat
        '
        Me.Kat.DataPropertyName = "Kat"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Kat.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Kat, "Kat")
        Me.Kat.Name = "Kat"
        Me.Kat.ReadOnly = True
        Me.Kat.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Napomena1
        '
        Me.Napomena1.DataPropertyName = "Napomena1"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Napomena1.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.Napomena1, "Napomena1")
        Me.Napomena1.Name = "Napomena1"
        Me.Napomena1.ReadOnly = True
        Me.Napomena1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Napomena2
        '
        Me.Napomena2.DataPropertyName = "Napomena2"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Napomena2.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.Napomena2, "Napomena2")
        Me.Napomena2.Name = "Napomena2"
        Me.Napomena2.ReadOnly = True
        Me.Napomena2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Grad.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        Me.Grad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KontaktOsoba
        '
        Me.KontaktOsoba.DataPropertyName = "KontaktOsoba"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.KontaktOsoba.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.KontaktOsoba, "KontaktOsoba")
        Me.KontaktOsoba.Name = "KontaktOsoba"
        Me.KontaktOsoba.ReadOnly = True
        Me.KontaktOsoba.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OIB
        '
        Me.OIB.DataPropertyName = "OIB"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OIB.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.OIB, "OIB")
        Me.OIB.Name = "OIB"
        Me.OIB.ReadOnly = True
        Me.OIB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Email.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvKupci)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'txtTelefon
        '
        resources.ApplyResources(Me.txtTelefon, "txtTelefon")
        Me.txtTelefon.ForeColor = System.Drawing.Color.Black
        Me.txtTelefon.Name = "txtTelefon"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.ForeColor = System.Drawing.Color.Black
        Me.txtNaziv.Name = "txtNaziv"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.ForeColor = System.Drawing.Color.Black
        Me.txtAdresa.Name = "txtAdresa"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Name = "txtEmail"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtKontaktOsoba
        '
        resources.ApplyResources(Me.txtKontaktOsoba, "txtKontaktOsoba")
        Me.txtKontaktOsoba.ForeColor = System.Drawing.Color.Black
        Me.txtKontaktOsoba.Name = "txtKontaktOsoba"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtOIB
        '
        resources.ApplyResources(Me.txtOIB, "txtOIB")
        Me.txtOIB.ForeColor = System.Drawing.Color.Black
        Me.txtOIB.Name = "txtOIB"
        '
        'txtGrad
        '
        resources.ApplyResources(Me.txtGrad, "txtGrad")
        Me.txtGrad.ForeColor = System.Drawing.Color.Black
        Me.txtGrad.Name = "txtGrad"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtNapomena2
        '
        resources.ApplyResources(Me.txtNapomena2, "txtNapomena2")
        Me.txtNapomena2.ForeColor = System.Drawing.Color.Black
        Me.txtNapomena2.Name = "txtNapomena2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'txtNapomena1
        '
        resources.ApplyResources(Me.txtNapomena1, "txtNapomena1")
        Me.txtNapomena1.ForeColor = System.Drawing.Color.Black
        Me.txtNapomena1.Name = "txtNapomena1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'txtKat
        '
        resources.ApplyResources(Me.txtKat, "txtKat")
        Me.txtKat.ForeColor = System.Drawing.Color.Black
        Me.txtKat.Name = "txtKat"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'txtOdjel
        '
        resources.ApplyResources(Me.txtOdjel, "txtOdjel")
        Me.txtOdjel.ForeColor = System.Drawing.Color.Black
        Me.txtOdjel.Name = "txtOdjel"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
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
        'txtTraziNaziv
        '
        resources.ApplyResources(Me.txtTraziNaziv, "txtTraziNaziv")
        Me.txtTraziNaziv.ForeColor = System.Drawing.Color.Black
        Me.txtTraziNaziv.Name = "txtTraziNaziv"
        Me.txtTraziNaziv.TabStop = False
        '
        'txtTraziBrTelefona
        '
        resources.ApplyResources(Me.txtTraziBrTelefona, "txtTraziBrTelefona")
        Me.txtTraziBrTelefona.ForeColor = System.Drawing.Color.Black
        Me.txtTraziBrTelefona.Name = "txtTraziBrTelefona"
        Me.txtTraziBrTelefona.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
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
        'btnNovaAdresaIstiBroj
        '
        Me.btnNovaAdresaIstiBroj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNovaAdresaIstiBroj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovaAdresaIstiBroj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNovaAdresaIstiBroj.Image = My.Resources.Resources.edit_script_32x32
        resources.ApplyResources(Me.btnNovaAdresaIstiBroj, "btnNovaAdresaIstiBroj")
        Me.btnNovaAdresaIstiBroj.Name = "btnNovaAdresaIstiBroj"
        Me.btnNovaAdresaIstiBroj.UseVisualStyleBackColor = True
        '
        'frmAdresarDostava
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnNovaAdresaIstiBroj)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtTraziBrTelefona)
        Me.Controls.Add(Me.txtTraziNaziv)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.txtNapomena2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtNapomena1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtKat)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtOdjel)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtKontaktOsoba)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtOIB)
        Me.Controls.Add(Me.txtGrad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtTelefon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNaziv)
        Me.Controls.Add(Me.txtAdresa)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAdresarDostava"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudID2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKupci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents nudID2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvKupci As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtKontaktOsoba As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOIB As System.Windows.Forms.TextBox
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtKat As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtOdjel As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents txtTraziNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtTraziBrTelefona As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojTelefona As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Adresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odjel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KontaktOsoba As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OIB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnNovaAdresaIstiBroj As System.Windows.Forms.Button
End Class
