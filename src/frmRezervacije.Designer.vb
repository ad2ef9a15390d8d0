<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRezervacije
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRezervacije))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbNeaktivne = New System.Windows.Forms.RadioButton()
        Me.rbAktivne = New System.Windows.Forms.RadioButton()
        Me.rbSve = New System.Windows.Forms.RadioButton()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvRezervacije = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojOsoba = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Napomena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.WEB = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.nudStol = New System.Windows.Forms.NumericUpDown()
        Me.chkWeb = New System.Windows.Forms.CheckBox()
        Me.chkAktivna = New System.Windows.Forms.CheckBox()
        Me.btnIspisPotvrde = New System.Windows.Forms.Button()
        Me.btnPosaljiMail = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBrojOsoba = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTelefon = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIme = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvRezervacije, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudStol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbNeaktivne)
        Me.GroupBox1.Controls.Add(Me.rbAktivne)
        Me.GroupBox1.Controls.Add(Me.rbSve)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbNeaktivne
        '
        resources.ApplyResources(Me.rbNeaktivne, "rbNeaktivne")
        Me.rbNeaktivne.ForeColor = System.Drawing.Color.White
        Me.rbNeaktivne.Name = "rbNeaktivne"
        Me.rbNeaktivne.UseVisualStyleBackColor = True
        '
        'rbAktivne
        '
        resources.ApplyResources(Me.rbAktivne, "rbAktivne")
        Me.rbAktivne.Checked = True
        Me.rbAktivne.ForeColor = System.Drawing.Color.White
        Me.rbAktivne.Name = "rbAktivne"
        Me.rbAktivne.TabStop = True
        Me.rbAktivne.UseVisualStyleBackColor = True
        '
        'rbSve
        '
        resources.ApplyResources(Me.rbSve, "rbSve")
        Me.rbSve.ForeColor = System.Drawing.Color.White
        Me.rbSve.Name = "rbSve"
        Me.rbSve.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvRezervacije)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvRezervacije
        '
        Me.dgvRezervacije.AllowUserToAddRows = False
        Me.dgvRezervacije.AllowUserToDeleteRows = False
        Me.dgvRezervacije.AllowUserToResizeColumns = False
        Me.dgvRezervacije.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRezervacije.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRezervacije.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvRezervacije.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.Kasa, Me.RB, Me.Datum, Me.Ime, Me.Telefon, Me.Email, Me.BrojOsoba, Me.Stol, Me.Napomena, Me.Aktivno, Me.WEB})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRezervacije.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.dgvRezervacije, "dgvRezervacije")
        Me.dgvRezervacije.MultiSelect = False
        Me.dgvRezervacije.Name = "dgvRezervacije"
        Me.dgvRezervacije.ReadOnly = True
        Me.dgvRezervacije.RowHeadersVisible = False
        Me.dgvRezervacije.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'Ime
        '
        Me.Ime.DataPropertyName = "Ime"
        resources.ApplyResources(Me.Ime, "Ime")
        Me.Ime.Name = "Ime"
        Me.Ime.ReadOnly = True
        '
        'Telefon
        '
        Me.Telefon.DataPropertyName = "Telefon"
        resources.ApplyResources(Me.Telefon, "Telefon")
        Me.Telefon.Name = "Telefon"
        Me.Telefon.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'BrojOsoba
        '
        Me.BrojOsoba.DataPropertyName = "BrojOsoba"
        resources.ApplyResources(Me.BrojOsoba, "BrojOsoba")
        Me.BrojOsoba.Name = "BrojOsoba"
        Me.BrojOsoba.ReadOnly = True
        '
        'Stol
        '
        Me.Stol.DataPropertyName = "Stol"
        resources.ApplyResources(Me.Stol, "Stol")
        Me.Stol.Name = "Stol"
        Me.Stol.ReadOnly = True
        '
        'Napomena
        '
        Me.Napomena.DataPropertyName = "Napomena"
        resources.ApplyResources(Me.Napomena, "Napomena")
        Me.Napomena.Name = "Napomena"
        Me.Napomena.ReadOnly = True
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivna"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        Me.Aktivno.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Aktivno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'WEB
        '
        Me.WEB.DataPropertyName = "WebRezervacija"
        resources.ApplyResources(Me.WEB, "WEB")
        Me.WEB.Name = "WEB"
        Me.WEB.ReadOnly = True
        Me.WEB.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WEB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnIspis)
        Me.GroupBox4.Controls.Add(Me.nudStol)
        Me.GroupBox4.Controls.Add(Me.chkWeb)
        Me.GroupBox4.Controls.Add(Me.chkAktivna)
        Me.GroupBox4.Controls.Add(Me.btnIspisPotvrde)
        Me.GroupBox4.Controls.Add(Me.btnPosaljiMail)
        Me.GroupBox4.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox4.Controls.Add(Me.btnSpremi)
        Me.GroupBox4.Controls.Add(Me.txtNapomena)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtBrojOsoba)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.dtpDatum)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtTelefon)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtEmail)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtIme)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.nudRB)
        Me.GroupBox4.Controls.Add(Me.btnBrisi)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'nudStol
        '
        resources.ApplyResources(Me.nudStol, "nudStol")
        Me.nudStol.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudStol.Name = "nudStol"
        '
        'chkWeb
        '
        resources.ApplyResources(Me.chkWeb, "chkWeb")
        Me.chkWeb.Checked = True
        Me.chkWeb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWeb.ForeColor = System.Drawing.Color.White
        Me.chkWeb.Name = "chkWeb"
        Me.chkWeb.UseVisualStyleBackColor = True
        '
        'chkAktivna
        '
        resources.ApplyResources(Me.chkAktivna, "chkAktivna")
        Me.chkAktivna.Checked = True
        Me.chkAktivna.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAktivna.ForeColor = System.Drawing.Color.White
        Me.chkAktivna.Name = "chkAktivna"
        Me.chkAktivna.UseVisualStyleBackColor = True
        '
        'btnIspisPotvrde
        '
        Me.btnIspisPotvrde.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisPotvrde.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIspisPotvrde, "btnIspisPotvrde")
        Me.btnIspisPotvrde.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisPotvrde.Image = My.Resources.Resources.add_database_32x32
        Me.btnIspisPotvrde.Name = "btnIspisPotvrde"
        Me.btnIspisPotvrde.UseVisualStyleBackColor = True
        '
        'btnPosaljiMail
        '
        Me.btnPosaljiMail.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPosaljiMail.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPosaljiMail, "btnPosaljiMail")
        Me.btnPosaljiMail.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPosaljiMail.Image = My.Resources.Resources.add_database_32x32
        Me.btnPosaljiMail.Name = "btnPosaljiMail"
        Me.btnPosaljiMail.UseVisualStyleBackColor = True
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtBrojOsoba
        '
        resources.ApplyResources(Me.txtBrojOsoba, "txtBrojOsoba")
        Me.txtBrojOsoba.Name = "txtBrojOsoba"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'dtpDatum
        '
        Me.dtpDatum.Checked = False
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatum.MinDate = New Date(2011, 1, 1, 0, 0, 0, 0)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Value = New Date(2011, 4, 6, 0, 0, 0, 0)
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtTelefon
        '
        resources.ApplyResources(Me.txtTelefon, "txtTelefon")
        Me.txtTelefon.Name = "txtTelefon"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtIme
        '
        resources.ApplyResources(Me.txtIme, "txtIme")
        Me.txtIme.Name = "txtIme"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Name = "nudRB"
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Image = My.Resources.Resources.obrisi
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'frmRezervacije
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmRezervacije"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvRezervacije, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudStol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRezervacije As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBrojOsoba As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnIspisPotvrde As System.Windows.Forms.Button
    Friend WithEvents btnPosaljiMail As System.Windows.Forms.Button
    Friend WithEvents chkAktivna As System.Windows.Forms.CheckBox
    Friend WithEvents rbNeaktivne As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivne As System.Windows.Forms.RadioButton
    Friend WithEvents rbSve As System.Windows.Forms.RadioButton
    Friend WithEvents chkWeb As System.Windows.Forms.CheckBox
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Telefon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojOsoba As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivno As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents WEB As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents nudStol As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
