<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepkaKartice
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRepkaKartice))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvRepkaKartice = New System.Windows.Forms.DataGridView
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediOd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediDo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnNoviUnos = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboRFIDPort = New System.Windows.Forms.ComboBox
        Me.btnProcitajRFID = New System.Windows.Forms.Button
        Me.lblZadnjaPromjena = New System.Windows.Forms.Label
        Me.lblKreirao = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNazivRepke = New System.Windows.Forms.TextBox
        Me.nudLimit = New System.Windows.Forms.NumericUpDown
        Me.cboVrstaLimita = New System.Windows.Forms.ComboBox
        Me.dtpVrijediDo = New System.Windows.Forms.DateTimePicker
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker
        Me.txtIme = New System.Windows.Forms.TextBox
        Me.txtSifra = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvRepkaKartice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgvRepkaKartice)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvRepkaKartice
        '
        Me.dgvRepkaKartice.AllowUserToAddRows = False
        Me.dgvRepkaKartice.AllowUserToDeleteRows = False
        Me.dgvRepkaKartice.AllowUserToResizeColumns = False
        Me.dgvRepkaKartice.AllowUserToResizeRows = False
        Me.dgvRepkaKartice.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRepkaKartice.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRepkaKartice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRepkaKartice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sifra, Me.Ime, Me.VrijediOd, Me.VrijediDo})
        Me.dgvRepkaKartice.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRepkaKartice.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvRepkaKartice, "dgvRepkaKartice")
        Me.dgvRepkaKartice.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvRepkaKartice.Name = "dgvRepkaKartice"
        Me.dgvRepkaKartice.ReadOnly = True
        Me.dgvRepkaKartice.RowHeadersVisible = False
        Me.dgvRepkaKartice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRepkaKartice.TabStop = False
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        Me.Sifra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ime
        '
        Me.Ime.DataPropertyName = "Ime"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ime.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Ime, "Ime")
        Me.Ime.Name = "Ime"
        Me.Ime.ReadOnly = True
        Me.Ime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrijediOd
        '
        Me.VrijediOd.DataPropertyName = "VrijediOd"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VrijediOd.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.VrijediOd, "VrijediOd")
        Me.VrijediOd.Name = "VrijediOd"
        Me.VrijediOd.ReadOnly = True
        Me.VrijediOd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrijediDo
        '
        Me.VrijediDo.DataPropertyName = "VrijediDo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VrijediDo.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.VrijediDo, "VrijediDo")
        Me.VrijediDo.Name = "VrijediDo"
        Me.VrijediDo.ReadOnly = True
        Me.VrijediDo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnBrisi)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = Global.SmartOffice.My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = Global.SmartOffice.My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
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
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboRFIDPort)
        Me.GroupBox3.Controls.Add(Me.btnProcitajRFID)
        Me.GroupBox3.Controls.Add(Me.lblZadnjaPromjena)
        Me.GroupBox3.Controls.Add(Me.lblKreirao)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtNazivRepke)
        Me.GroupBox3.Controls.Add(Me.nudLimit)
        Me.GroupBox3.Controls.Add(Me.cboVrstaLimita)
        Me.GroupBox3.Controls.Add(Me.dtpVrijediDo)
        Me.GroupBox3.Controls.Add(Me.dtpVrijediOd)
        Me.GroupBox3.Controls.Add(Me.txtIme)
        Me.GroupBox3.Controls.Add(Me.txtSifra)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cboRFIDPort
        '
        Me.cboRFIDPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFIDPort.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cboRFIDPort.FormattingEnabled = True
        Me.cboRFIDPort.Items.AddRange(New Object() {resources.GetString("cboRFIDPort.Items"), resources.GetString("cboRFIDPort.Items1"), resources.GetString("cboRFIDPort.Items2"), resources.GetString("cboRFIDPort.Items3"), resources.GetString("cboRFIDPort.Items4"), resources.GetString("cboRFIDPort.Items5"), resources.GetString("cboRFIDPort.Items6"), resources.GetString("cboRFIDPort.Items7"), resources.GetString("cboRFIDPort.Items8"), resources.GetString("cboRFIDPort.Items9"), resources.GetString("cboRFIDPort.Items10"), resources.GetString("cboRFIDPort.Items11"), resources.GetString("cboRFIDPort.Items12"), resources.GetString("cboRFIDPort.Items13"), resources.GetString("cboRFIDPort.Items14")})
        resources.ApplyResources(Me.cboRFIDPort, "cboRFIDPort")
        Me.cboRFIDPort.Name = "cboRFIDPort"
        '
        'btnProcitajRFID
        '
        Me.btnProcitajRFID.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnProcitajRFID, "btnProcitajRFID")
        Me.btnProcitajRFID.Name = "btnProcitajRFID"
        Me.btnProcitajRFID.UseVisualStyleBackColor = True
        '
        'lblZadnjaPromjena
        '
        resources.ApplyResources(Me.lblZadnjaPromjena, "lblZadnjaPromjena")
        Me.lblZadnjaPromjena.ForeColor = System.Drawing.Color.White
        Me.lblZadnjaPromjena.Name = "lblZadnjaPromjena"
        '
        'lblKreirao
        '
        resources.ApplyResources(Me.lblKreirao, "lblKreirao")
        Me.lblKreirao.ForeColor = System.Drawing.Color.White
        Me.lblKreirao.Name = "lblKreirao"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'txtNazivRepke
        '
        resources.ApplyResources(Me.txtNazivRepke, "txtNazivRepke")
        Me.txtNazivRepke.Name = "txtNazivRepke"
        '
        'nudLimit
        '
        Me.nudLimit.DecimalPlaces = 2
        resources.ApplyResources(Me.nudLimit, "nudLimit")
        Me.nudLimit.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudLimit.Name = "nudLimit"
        '
        'cboVrstaLimita
        '
        Me.cboVrstaLimita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVrstaLimita.FormattingEnabled = True
        Me.cboVrstaLimita.Items.AddRange(New Object() {resources.GetString("cboVrstaLimita.Items")})
        resources.ApplyResources(Me.cboVrstaLimita, "cboVrstaLimita")
        Me.cboVrstaLimita.Name = "cboVrstaLimita"
        '
        'dtpVrijediDo
        '
        resources.ApplyResources(Me.dtpVrijediDo, "dtpVrijediDo")
        Me.dtpVrijediDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVrijediDo.Name = "dtpVrijediDo"
        '
        'dtpVrijediOd
        '
        Me.dtpVrijediOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpVrijediOd, "dtpVrijediOd")
        Me.dtpVrijediOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVrijediOd.Name = "dtpVrijediOd"
        '
        'txtIme
        '
        resources.ApplyResources(Me.txtIme, "txtIme")
        Me.txtIme.Name = "txtIme"
        '
        'txtSifra
        '
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'frmRepkaKartice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRepkaKartice"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvRepkaKartice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRepkaKartice As System.Windows.Forms.DataGridView
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediDo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNazivRepke As System.Windows.Forms.TextBox
    Friend WithEvents nudLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboVrstaLimita As System.Windows.Forms.ComboBox
    Friend WithEvents dtpVrijediDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpVrijediOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblZadnjaPromjena As System.Windows.Forms.Label
    Friend WithEvents lblKreirao As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboRFIDPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcitajRFID As System.Windows.Forms.Button
End Class
