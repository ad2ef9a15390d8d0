<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPovezivanjePoduzeca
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPovezivanjePoduzeca))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.txtNazivKonekcije2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nudCentralnoMT = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudPort2 = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtLozinka2 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtKorisnickoIme2 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtBaza2 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtServer2 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.dgvPovezivanja = New System.Windows.Forms.DataGridView()
        Me.IDPovez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivKupca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivKonekcije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrzavaPovez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Centralnomt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nudIDPovezivanje = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboDrzavaPovezivanja = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.nudIDKupca = New System.Windows.Forms.NumericUpDown()
        Me.txtNazivKupca = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.txtIDDB = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNazivDobavljaca = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.nudIDDobavljaca = New System.Windows.Forms.NumericUpDown()
        Me.nudPopustG = New System.Windows.Forms.NumericUpDown()
        Me.nudMarza = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudPort1 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtServer1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudCentralnoMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPovezivanja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPovezivanje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDKupca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDDobavljaca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopustG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPort1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Image = My.Resources.Resources.obrisi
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
        'txtNazivKonekcije2
        '
        resources.ApplyResources(Me.txtNazivKonekcije2, "txtNazivKonekcije2")
        Me.txtNazivKonekcije2.Name = "txtNazivKonekcije2"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Name = "Label55"
        '
        'nudCentralnoMT
        '
        resources.ApplyResources(Me.nudCentralnoMT, "nudCentralnoMT")
        Me.nudCentralnoMT.InterceptArrowKeys = False
        Me.nudCentralnoMT.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCentralnoMT.Name = "nudCentralnoMT"
        Me.nudCentralnoMT.ReadOnly = True
        Me.nudCentralnoMT.TabStop = False
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'nudPort2
        '
        resources.ApplyResources(Me.nudPort2, "nudPort2")
        Me.nudPort2.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPort2.Name = "nudPort2"
        Me.nudPort2.Value = New Decimal(New Integer() {41433, 0, 0, 0})
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Name = "Label48"
        '
        'txtLozinka2
        '
        resources.ApplyResources(Me.txtLozinka2, "txtLozinka2")
        Me.txtLozinka2.Name = "txtLozinka2"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Name = "Label50"
        '
        'txtKorisnickoIme2
        '
        resources.ApplyResources(Me.txtKorisnickoIme2, "txtKorisnickoIme2")
        Me.txtKorisnickoIme2.Name = "txtKorisnickoIme2"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Name = "Label51"
        '
        'txtBaza2
        '
        resources.ApplyResources(Me.txtBaza2, "txtBaza2")
        Me.txtBaza2.Name = "txtBaza2"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Name = "Label52"
        '
        'txtServer2
        '
        resources.ApplyResources(Me.txtServer2, "txtServer2")
        Me.txtServer2.Name = "txtServer2"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Name = "Label53"
        '
        'dgvPovezivanja
        '
        Me.dgvPovezivanja.AllowUserToAddRows = False
        Me.dgvPovezivanja.AllowUserToDeleteRows = False
        Me.dgvPovezivanja.AllowUserToResizeColumns = False
        Me.dgvPovezivanja.AllowUserToResizeRows = False
        Me.dgvPovezivanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPovezivanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPovezivanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPovezivanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPovez, Me.NazivKupca, Me.NazivKonekcije, Me.DrzavaPovez, Me.Centralnomt})
        Me.dgvPovezivanja.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPovezivanja.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPovezivanja.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPovezivanja, "dgvPovezivanja")
        Me.dgvPovezivanja.MultiSelect = False
        Me.dgvPovezivanja.Name = "dgvPovezivanja"
        Me.dgvPovezivanja.ReadOnly = True
        Me.dgvPovezivanja.RowHeadersVisible = False
        Me.dgvPovezivanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDPovez
        '
        Me.IDPovez.DataPropertyName = "IDPovez"
        resources.ApplyResources(Me.IDPovez, "IDPovez")
        Me.IDPovez.Name = "IDPovez"
        Me.IDPovez.ReadOnly = True
        '
        'NazivKupca
        '
        Me.NazivKupca.DataPropertyName = "NazivKupca"
        resources.ApplyResources(Me.NazivKupca, "NazivKupca")
        Me.NazivKupca.Name = "NazivKupca"
        Me.NazivKupca.ReadOnly = True
        '
        'NazivKonekcije
        '
        Me.NazivKonekcije.DataPropertyName = "NazivKonekcije"
        resources.ApplyResources(Me.NazivKonekcije, "NazivKonekcije")
        Me.NazivKonekcije.Name = "NazivKonekcije"
        Me.NazivKonekcije.ReadOnly = True
        '
        'DrzavaPovez
        '
        Me.DrzavaPovez.DataPropertyName = "DrzavaPovez"
        resources.ApplyResources(Me.DrzavaPovez, "DrzavaPovez")
        Me.DrzavaPovez.Name = "DrzavaPovez"
        Me.DrzavaPovez.ReadOnly = True
        '
        'Centralnomt
        '
        Me.Centralnomt.DataPropertyName = "Centralnomt"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Centralnomt.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Centralnomt, "Centralnomt")
        Me.Centralnomt.Name = "Centralnomt"
        Me.Centralnomt.ReadOnly = True
        '
        'nudIDPovezivanje
        '
        resources.ApplyResources(Me.nudIDPovezivanje, "nudIDPovezivanje")
        Me.nudIDPovezivanje.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPovezivanje.Name = "nudIDPovezivanje"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Name = "Label46"
        '
        'cboDrzavaPovezivanja
        '
        Me.cboDrzavaPovezivanja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrzavaPovezivanja.FormattingEnabled = True
        resources.ApplyResources(Me.cboDrzavaPovezivanja, "cboDrzavaPovezivanja")
        Me.cboDrzavaPovezivanja.Name = "cboDrzavaPovezivanja"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Name = "Label47"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'nudIDKupca
        '
        resources.ApplyResources(Me.nudIDKupca, "nudIDKupca")
        Me.nudIDKupca.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKupca.Name = "nudIDKupca"
        '
        'txtNazivKupca
        '
        resources.ApplyResources(Me.txtNazivKupca, "txtNazivKupca")
        Me.txtNazivKupca.Name = "txtNazivKupca"
        Me.txtNazivKupca.ReadOnly = True
        Me.txtNazivKupca.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnTest
        '
        Me.btnTest.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Name = "btnTest"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'txtIDDB
        '
        Me.txtIDDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtIDDB.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtIDDB, "txtIDDB")
        Me.txtIDDB.Name = "txtIDDB"
        Me.txtIDDB.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'txtNazivDobavljaca
        '
        resources.ApplyResources(Me.txtNazivDobavljaca, "txtNazivDobavljaca")
        Me.txtNazivDobavljaca.Name = "txtNazivDobavljaca"
        Me.txtNazivDobavljaca.ReadOnly = True
        Me.txtNazivDobavljaca.TabStop = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = False
        '
        'nudIDDobavljaca
        '
        resources.ApplyResources(Me.nudIDDobavljaca, "nudIDDobavljaca")
        Me.nudIDDobavljaca.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDDobavljaca.Name = "nudIDDobavljaca"
        '
        'nudPopustG
        '
        resources.ApplyResources(Me.nudPopustG, "nudPopustG")
        Me.nudPopustG.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPopustG.Name = "nudPopustG"
        '
        'nudMarza
        '
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarza.Name = "nudMarza"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudPort1
        '
        resources.ApplyResources(Me.nudPort1, "nudPort1")
        Me.nudPort1.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPort1.Name = "nudPort1"
        Me.nudPort1.Value = New Decimal(New Integer() {41433, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtServer1
        '
        resources.ApplyResources(Me.txtServer1, "txtServer1")
        Me.txtServer1.Name = "txtServer1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'frmPovezivanjePoduzeca
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.nudPort1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtServer1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudMarza)
        Me.Controls.Add(Me.nudPopustG)
        Me.Controls.Add(Me.nudIDDobavljaca)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNazivDobavljaca)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtIDDB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.txtNazivKonekcije2)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.nudCentralnoMT)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.nudPort2)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.txtLozinka2)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.txtKorisnickoIme2)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.txtBaza2)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.txtServer2)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.dgvPovezivanja)
        Me.Controls.Add(Me.nudIDPovezivanje)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.cboDrzavaPovezivanja)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.nudIDKupca)
        Me.Controls.Add(Me.txtNazivKupca)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPovezivanjePoduzeca"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudCentralnoMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPort2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPovezivanja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPovezivanje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDKupca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDDobavljaca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopustG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPort1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents txtNazivKonekcije2 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents nudCentralnoMT As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents nudPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtLozinka2 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtKorisnickoIme2 As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtBaza2 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtServer2 As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents dgvPovezivanja As System.Windows.Forms.DataGridView
    Friend WithEvents IDPovez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivKupca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivKonekcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrzavaPovez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Centralnomt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nudIDPovezivanje As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cboDrzavaPovezivanja As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents nudIDKupca As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNazivKupca As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents txtIDDB As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNazivDobavljaca As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents nudIDDobavljaca As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPopustG As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarza As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtServer1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
