<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdresar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdresar))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPretragaOIB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSviArtikli = New System.Windows.Forms.Button()
        Me.txtPretraga = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgAdresar = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblOIB = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkKupac = New System.Windows.Forms.CheckBox()
        Me.chkDobavljac = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbInozemniPartner = New System.Windows.Forms.RadioButton()
        Me.rbNijePDV = New System.Windows.Forms.RadioButton()
        Me.rbR2 = New System.Windows.Forms.RadioButton()
        Me.rbR1 = New System.Windows.Forms.RadioButton()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.txtGrad = New System.Windows.Forms.TextBox()
        Me.txtDržava = New System.Windows.Forms.TextBox()
        Me.txtKontakt = New System.Windows.Forms.TextBox()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.txtTel3 = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.txtZiro1 = New System.Windows.Forms.TextBox()
        Me.txtZiro2 = New System.Windows.Forms.TextBox()
        Me.nudRabat = New System.Windows.Forms.NumericUpDown()
        Me.nudOdgoda = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.nudVanjskiID = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRazlogNeaktivnosti = New System.Windows.Forms.TextBox()
        Me.picAktivan = New System.Windows.Forms.PictureBox()
        Me.picNeaktivan = New System.Windows.Forms.PictureBox()
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton()
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton()
        Me.txtVanjskiID2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.txtMB = New System.Windows.Forms.TextBox()
        Me.txtPB = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtBrojUgovora = New System.Windows.Forms.TextBox()
        Me.txtPTT = New System.Windows.Forms.TextBox()
        Me.nudIDDrzave = New System.Windows.Forms.NumericUpDown()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtEori = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgAdresar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVanjskiID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDDrzave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtPretragaOIB)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnSviArtikli)
        Me.GroupBox1.Controls.Add(Me.txtPretraga)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dgAdresar)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtPretragaOIB
        '
        resources.ApplyResources(Me.txtPretragaOIB, "txtPretragaOIB")
        Me.txtPretragaOIB.Name = "txtPretragaOIB"
        Me.txtPretragaOIB.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'btnSviArtikli
        '
        Me.btnSviArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSviArtikli, "btnSviArtikli")
        Me.btnSviArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSviArtikli.Name = "btnSviArtikli"
        Me.btnSviArtikli.TabStop = False
        Me.btnSviArtikli.UseVisualStyleBackColor = True
        '
        'txtPretraga
        '
        resources.ApplyResources(Me.txtPretraga, "txtPretraga")
        Me.txtPretraga.Name = "txtPretraga"
        Me.txtPretraga.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'dgAdresar
        '
        Me.dgAdresar.AllowUserToAddRows = False
        Me.dgAdresar.AllowUserToDeleteRows = False
        Me.dgAdresar.AllowUserToResizeColumns = False
        Me.dgAdresar.AllowUserToResizeRows = False
        Me.dgAdresar.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgAdresar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdresar.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAdresar.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgAdresar.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgAdresar, "dgAdresar")
        Me.dgAdresar.MultiSelect = False
        Me.dgAdresar.Name = "dgAdresar"
        Me.dgAdresar.ReadOnly = True
        Me.dgAdresar.RowHeadersVisible = False
        Me.dgAdresar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAdresar.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'lblOIB
        '
        resources.ApplyResources(Me.lblOIB, "lblOIB")
        Me.lblOIB.BackColor = System.Drawing.Color.Transparent
        Me.lblOIB.ForeColor = System.Drawing.Color.White
        Me.lblOIB.Name = "lblOIB"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'chkKupac
        '
        resources.ApplyResources(Me.chkKupac, "chkKupac")
        Me.chkKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKupac.ForeColor = System.Drawing.Color.White
        Me.chkKupac.Name = "chkKupac"
        Me.chkKupac.UseVisualStyleBackColor = True
        '
        'chkDobavljac
        '
        resources.ApplyResources(Me.chkDobavljac, "chkDobavljac")
        Me.chkDobavljac.Checked = True
        Me.chkDobavljac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDobavljac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDobavljac.ForeColor = System.Drawing.Color.White
        Me.chkDobavljac.Name = "chkDobavljac"
        Me.chkDobavljac.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rbInozemniPartner)
        Me.GroupBox2.Controls.Add(Me.rbNijePDV)
        Me.GroupBox2.Controls.Add(Me.rbR2)
        Me.GroupBox2.Controls.Add(Me.rbR1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbInozemniPartner
        '
        resources.ApplyResources(Me.rbInozemniPartner, "rbInozemniPartner")
        Me.rbInozemniPartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbInozemniPartner.ForeColor = System.Drawing.Color.White
        Me.rbInozemniPartner.Name = "rbInozemniPartner"
        Me.rbInozemniPartner.UseVisualStyleBackColor = True
        '
        'rbNijePDV
        '
        resources.ApplyResources(Me.rbNijePDV, "rbNijePDV")
        Me.rbNijePDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNijePDV.ForeColor = System.Drawing.Color.White
        Me.rbNijePDV.Name = "rbNijePDV"
        Me.rbNijePDV.UseVisualStyleBackColor = True
        '
        'rbR2
        '
        resources.ApplyResources(Me.rbR2, "rbR2")
        Me.rbR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbR2.ForeColor = System.Drawing.Color.White
        Me.rbR2.Name = "rbR2"
        Me.rbR2.UseVisualStyleBackColor = True
        '
        'rbR1
        '
        resources.ApplyResources(Me.rbR1, "rbR1")
        Me.rbR1.Checked = True
        Me.rbR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbR1.ForeColor = System.Drawing.Color.White
        Me.rbR1.Name = "rbR1"
        Me.rbR1.TabStop = True
        Me.rbR1.UseVisualStyleBackColor = True
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.Name = "txtAdresa"
        '
        'txtGrad
        '
        resources.ApplyResources(Me.txtGrad, "txtGrad")
        Me.txtGrad.Name = "txtGrad"
        '
        'txtDržava
        '
        resources.ApplyResources(Me.txtDržava, "txtDržava")
        Me.txtDržava.Name = "txtDržava"
        Me.txtDržava.ReadOnly = True
        Me.txtDržava.TabStop = False
        '
        'txtKontakt
        '
        resources.ApplyResources(Me.txtKontakt, "txtKontakt")
        Me.txtKontakt.Name = "txtKontakt"
        '
        'txtTel1
        '
        resources.ApplyResources(Me.txtTel1, "txtTel1")
        Me.txtTel1.Name = "txtTel1"
        '
        'txtTel2
        '
        resources.ApplyResources(Me.txtTel2, "txtTel2")
        Me.txtTel2.Name = "txtTel2"
        '
        'txtTel3
        '
        resources.ApplyResources(Me.txtTel3, "txtTel3")
        Me.txtTel3.Name = "txtTel3"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.Name = "txtFax"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'txtURL
        '
        resources.ApplyResources(Me.txtURL, "txtURL")
        Me.txtURL.Name = "txtURL"
        '
        'txtZiro1
        '
        resources.ApplyResources(Me.txtZiro1, "txtZiro1")
        Me.txtZiro1.Name = "txtZiro1"
        '
        'txtZiro2
        '
        resources.ApplyResources(Me.txtZiro2, "txtZiro2")
        Me.txtZiro2.Name = "txtZiro2"
        '
        'nudRabat
        '
        Me.nudRabat.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRabat, "nudRabat")
        Me.nudRabat.Name = "nudRabat"
        '
        'nudOdgoda
        '
        resources.ApplyResources(Me.nudOdgoda, "nudOdgoda")
        Me.nudOdgoda.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudOdgoda.Name = "nudOdgoda"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkKupac)
        Me.GroupBox3.Controls.Add(Me.chkDobavljac)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'nudVanjskiID
        '
        resources.ApplyResources(Me.nudVanjskiID, "nudVanjskiID")
        Me.nudVanjskiID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVanjskiID.Name = "nudVanjskiID"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.txtRazlogNeaktivnosti)
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'txtRazlogNeaktivnosti
        '
        resources.ApplyResources(Me.txtRazlogNeaktivnosti, "txtRazlogNeaktivnosti")
        Me.txtRazlogNeaktivnosti.Name = "txtRazlogNeaktivnosti"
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
        Me.rbAktivanNE.ForeColor = System.Drawing.Color.White
        Me.rbAktivanNE.Name = "rbAktivanNE"
        Me.rbAktivanNE.UseVisualStyleBackColor = True
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.ForeColor = System.Drawing.Color.White
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        Me.rbAktivanDA.UseVisualStyleBackColor = True
        '
        'txtVanjskiID2
        '
        resources.ApplyResources(Me.txtVanjskiID2, "txtVanjskiID2")
        Me.txtVanjskiID2.Name = "txtVanjskiID2"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'lblID
        '
        resources.ApplyResources(Me.lblID, "lblID")
        Me.lblID.BackColor = System.Drawing.Color.Transparent
        Me.lblID.ForeColor = System.Drawing.Color.White
        Me.lblID.Name = "lblID"
        '
        'txtMB
        '
        resources.ApplyResources(Me.txtMB, "txtMB")
        Me.txtMB.Name = "txtMB"
        '
        'txtPB
        '
        resources.ApplyResources(Me.txtPB, "txtPB")
        Me.txtPB.Name = "txtPB"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'txtBrojUgovora
        '
        resources.ApplyResources(Me.txtBrojUgovora, "txtBrojUgovora")
        Me.txtBrojUgovora.Name = "txtBrojUgovora"
        '
        'txtPTT
        '
        resources.ApplyResources(Me.txtPTT, "txtPTT")
        Me.txtPTT.Name = "txtPTT"
        '
        'nudIDDrzave
        '
        resources.ApplyResources(Me.nudIDDrzave, "nudIDDrzave")
        Me.nudIDDrzave.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDDrzave.Name = "nudIDDrzave"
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
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'txtEori
        '
        resources.ApplyResources(Me.txtEori, "txtEori")
        Me.txtEori.Name = "txtEori"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'frmAdresar
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtEori)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.nudIDDrzave)
        Me.Controls.Add(Me.txtPTT)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtBrojUgovora)
        Me.Controls.Add(Me.txtPB)
        Me.Controls.Add(Me.txtMB)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtVanjskiID2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.nudVanjskiID)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBriši)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.nudOdgoda)
        Me.Controls.Add(Me.nudRabat)
        Me.Controls.Add(Me.txtZiro2)
        Me.Controls.Add(Me.txtZiro1)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.txtTel3)
        Me.Controls.Add(Me.txtTel2)
        Me.Controls.Add(Me.txtTel1)
        Me.Controls.Add(Me.txtKontakt)
        Me.Controls.Add(Me.txtDržava)
        Me.Controls.Add(Me.txtGrad)
        Me.Controls.Add(Me.txtAdresa)
        Me.Controls.Add(Me.txtNaziv)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblOIB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAdresar"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgAdresar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVanjskiID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDDrzave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPretraga As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgAdresar As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblOIB As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkKupac As System.Windows.Forms.CheckBox
    Friend WithEvents chkDobavljac As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNijePDV As System.Windows.Forms.RadioButton
    Friend WithEvents rbR2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbR1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents txtDržava As System.Windows.Forms.TextBox
    Friend WithEvents txtKontakt As System.Windows.Forms.TextBox
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTel3 As System.Windows.Forms.TextBox
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents txtZiro1 As System.Windows.Forms.TextBox
    Friend WithEvents txtZiro2 As System.Windows.Forms.TextBox
    Friend WithEvents nudRabat As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudOdgoda As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVanjskiID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents picAktivan As System.Windows.Forms.PictureBox
    Friend WithEvents picNeaktivan As System.Windows.Forms.PictureBox
    Friend WithEvents rbAktivanNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivanDA As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtRazlogNeaktivnosti As System.Windows.Forms.TextBox
    Friend WithEvents txtVanjskiID2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSviArtikli As System.Windows.Forms.Button
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents txtPB As System.Windows.Forms.TextBox
    Friend WithEvents rbInozemniPartner As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBrojUgovora As System.Windows.Forms.TextBox
    Friend WithEvents txtPTT As System.Windows.Forms.TextBox
    Friend WithEvents nudIDDrzave As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtPretragaOIB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEori As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
