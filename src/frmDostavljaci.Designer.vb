<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDostavljaci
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblID = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.lblIme = New System.Windows.Forms.Label()
        Me.txtIme = New System.Windows.Forms.TextBox()
        Me.lblAdresa = New System.Windows.Forms.Label()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.lblPTT = New System.Windows.Forms.Label()
        Me.nudPTT = New System.Windows.Forms.NumericUpDown()
        Me.lblGrad = New System.Windows.Forms.Label()
        Me.txtGrad = New System.Windows.Forms.TextBox()
        Me.lblDrzava = New System.Windows.Forms.Label()
        Me.txtDrzava = New System.Windows.Forms.TextBox()
        Me.lblDatumRodjenja = New System.Windows.Forms.Label()
        Me.dtpDatumRodjenja = New System.Windows.Forms.DateTimePicker()
        Me.chkAktivan = New System.Windows.Forms.CheckBox()
        Me.lblTel1 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.lblTel2 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblOIB = New System.Windows.Forms.Label()
        Me.txtOIB = New System.Windows.Forms.TextBox()
        Me.lblJMBG = New System.Windows.Forms.Label()
        Me.txtJMBG = New System.Windows.Forms.TextBox()
        Me.lblNacinDostave = New System.Windows.Forms.Label()
        Me.nudNacinDostave = New System.Windows.Forms.NumericUpDown()
        Me.lblNacinIsplate = New System.Windows.Forms.Label()
        Me.nudNacinIsplate = New System.Windows.Forms.NumericUpDown()
        Me.lblIsplata = New System.Windows.Forms.Label()
        Me.nudIsplata = New System.Windows.Forms.NumericUpDown()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNacinDostave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNacinIsplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIsplata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(780, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(12, 284)
        Me.lblID.Size = New System.Drawing.Size(130, 20)
        Me.lblID.Name = "lblID"
        Me.lblID.Text = "Šifra"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudID
        '
        Me.nudID.Location = New System.Drawing.Point(146, 284)
        Me.nudID.Size = New System.Drawing.Size(100, 20)
        Me.nudID.Name = "nudID"
        Me.nudID.Maximum = New Decimal(999999999)
        Me.nudID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudID.Enabled = False
        '
        'lblIme
        '
        Me.lblIme.Location = New System.Drawing.Point(12, 312)
        Me.lblIme.Size = New System.Drawing.Size(130, 20)
        Me.lblIme.Name = "lblIme"
        Me.lblIme.Text = "Ime i prezime"
        Me.lblIme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIme
        '
        Me.txtIme.Location = New System.Drawing.Point(146, 312)
        Me.txtIme.Size = New System.Drawing.Size(236, 20)
        Me.txtIme.Name = "txtIme"
        Me.txtIme.MaxLength = 100
        '
        'lblAdresa
        '
        Me.lblAdresa.Location = New System.Drawing.Point(12, 340)
        Me.lblAdresa.Size = New System.Drawing.Size(130, 20)
        Me.lblAdresa.Name = "lblAdresa"
        Me.lblAdresa.Text = "Adresa"
        Me.lblAdresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAdresa
        '
        Me.txtAdresa.Location = New System.Drawing.Point(146, 340)
        Me.txtAdresa.Size = New System.Drawing.Size(236, 20)
        Me.txtAdresa.Name = "txtAdresa"
        Me.txtAdresa.MaxLength = 100
        '
        'lblPTT
        '
        Me.lblPTT.Location = New System.Drawing.Point(12, 368)
        Me.lblPTT.Size = New System.Drawing.Size(130, 20)
        Me.lblPTT.Name = "lblPTT"
        Me.lblPTT.Text = "Poštanski broj"
        Me.lblPTT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPTT
        '
        Me.nudPTT.Location = New System.Drawing.Point(146, 368)
        Me.nudPTT.Size = New System.Drawing.Size(100, 20)
        Me.nudPTT.Name = "nudPTT"
        Me.nudPTT.Maximum = New Decimal(999999999)
        Me.nudPTT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrad
        '
        Me.lblGrad.Location = New System.Drawing.Point(12, 396)
        Me.lblGrad.Size = New System.Drawing.Size(130, 20)
        Me.lblGrad.Name = "lblGrad"
        Me.lblGrad.Text = "Grad"
        Me.lblGrad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGrad
        '
        Me.txtGrad.Location = New System.Drawing.Point(146, 396)
        Me.txtGrad.Size = New System.Drawing.Size(236, 20)
        Me.txtGrad.Name = "txtGrad"
        Me.txtGrad.MaxLength = 50
        '
        'lblDrzava
        '
        Me.lblDrzava.Location = New System.Drawing.Point(12, 424)
        Me.lblDrzava.Size = New System.Drawing.Size(130, 20)
        Me.lblDrzava.Name = "lblDrzava"
        Me.lblDrzava.Text = "Država"
        Me.lblDrzava.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDrzava
        '
        Me.txtDrzava.Location = New System.Drawing.Point(146, 424)
        Me.txtDrzava.Size = New System.Drawing.Size(236, 20)
        Me.txtDrzava.Name = "txtDrzava"
        Me.txtDrzava.MaxLength = 50
        '
        'lblDatumRodjenja
        '
        Me.lblDatumRodjenja.Location = New System.Drawing.Point(12, 452)
        Me.lblDatumRodjenja.Size = New System.Drawing.Size(130, 20)
        Me.lblDatumRodjenja.Name = "lblDatumRodjenja"
        Me.lblDatumRodjenja.Text = "Datum rođenja"
        Me.lblDatumRodjenja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDatumRodjenja
        '
        Me.dtpDatumRodjenja.Location = New System.Drawing.Point(146, 452)
        Me.dtpDatumRodjenja.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatumRodjenja.Name = "dtpDatumRodjenja"
        Me.dtpDatumRodjenja.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumRodjenja.CustomFormat = "dd.MM.yyyy"
        '
        'chkAktivan
        '
        Me.chkAktivan.Location = New System.Drawing.Point(146, 480)
        Me.chkAktivan.Size = New System.Drawing.Size(236, 20)
        Me.chkAktivan.Name = "chkAktivan"
        Me.chkAktivan.Text = "Aktivan"
        '
        'lblTel1
        '
        Me.lblTel1.Location = New System.Drawing.Point(402, 284)
        Me.lblTel1.Size = New System.Drawing.Size(130, 20)
        Me.lblTel1.Name = "lblTel1"
        Me.lblTel1.Text = "Telefon 1"
        Me.lblTel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTel1
        '
        Me.txtTel1.Location = New System.Drawing.Point(536, 284)
        Me.txtTel1.Size = New System.Drawing.Size(236, 20)
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.MaxLength = 50
        '
        'lblTel2
        '
        Me.lblTel2.Location = New System.Drawing.Point(402, 312)
        Me.lblTel2.Size = New System.Drawing.Size(130, 20)
        Me.lblTel2.Name = "lblTel2"
        Me.lblTel2.Text = "Telefon 2"
        Me.lblTel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTel2
        '
        Me.txtTel2.Location = New System.Drawing.Point(536, 312)
        Me.txtTel2.Size = New System.Drawing.Size(236, 20)
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.MaxLength = 50
        '
        'lblEmail
        '
        Me.lblEmail.Location = New System.Drawing.Point(402, 340)
        Me.lblEmail.Size = New System.Drawing.Size(130, 20)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Text = "E-mail"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(536, 340)
        Me.txtEmail.Size = New System.Drawing.Size(236, 20)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.MaxLength = 50
        '
        'lblOIB
        '
        Me.lblOIB.Location = New System.Drawing.Point(402, 368)
        Me.lblOIB.Size = New System.Drawing.Size(130, 20)
        Me.lblOIB.Name = "lblOIB"
        Me.lblOIB.Text = "OIB"
        Me.lblOIB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOIB
        '
        Me.txtOIB.Location = New System.Drawing.Point(536, 368)
        Me.txtOIB.Size = New System.Drawing.Size(236, 20)
        Me.txtOIB.Name = "txtOIB"
        Me.txtOIB.MaxLength = 50
        '
        'lblJMBG
        '
        Me.lblJMBG.Location = New System.Drawing.Point(402, 396)
        Me.lblJMBG.Size = New System.Drawing.Size(130, 20)
        Me.lblJMBG.Name = "lblJMBG"
        Me.lblJMBG.Text = "JMBG"
        Me.lblJMBG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJMBG
        '
        Me.txtJMBG.Location = New System.Drawing.Point(536, 396)
        Me.txtJMBG.Size = New System.Drawing.Size(236, 20)
        Me.txtJMBG.Name = "txtJMBG"
        Me.txtJMBG.MaxLength = 50
        '
        'lblNacinDostave
        '
        Me.lblNacinDostave.Location = New System.Drawing.Point(402, 424)
        Me.lblNacinDostave.Size = New System.Drawing.Size(130, 20)
        Me.lblNacinDostave.Name = "lblNacinDostave"
        Me.lblNacinDostave.Text = "Način dostave"
        Me.lblNacinDostave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudNacinDostave
        '
        Me.nudNacinDostave.Location = New System.Drawing.Point(536, 424)
        Me.nudNacinDostave.Size = New System.Drawing.Size(100, 20)
        Me.nudNacinDostave.Name = "nudNacinDostave"
        Me.nudNacinDostave.Maximum = New Decimal(999999999)
        Me.nudNacinDostave.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNacinIsplate
        '
        Me.lblNacinIsplate.Location = New System.Drawing.Point(402, 452)
        Me.lblNacinIsplate.Size = New System.Drawing.Size(130, 20)
        Me.lblNacinIsplate.Name = "lblNacinIsplate"
        Me.lblNacinIsplate.Text = "Način isplate"
        Me.lblNacinIsplate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudNacinIsplate
        '
        Me.nudNacinIsplate.Location = New System.Drawing.Point(536, 452)
        Me.nudNacinIsplate.Size = New System.Drawing.Size(100, 20)
        Me.nudNacinIsplate.Name = "nudNacinIsplate"
        Me.nudNacinIsplate.Maximum = New Decimal(999999999)
        Me.nudNacinIsplate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIsplata
        '
        Me.lblIsplata.Location = New System.Drawing.Point(402, 480)
        Me.lblIsplata.Size = New System.Drawing.Size(130, 20)
        Me.lblIsplata.Name = "lblIsplata"
        Me.lblIsplata.Text = "Isplata"
        Me.lblIsplata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudIsplata
        '
        Me.nudIsplata.Location = New System.Drawing.Point(536, 480)
        Me.nudIsplata.Size = New System.Drawing.Size(120, 20)
        Me.nudIsplata.Name = "nudIsplata"
        Me.nudIsplata.Maximum = New Decimal(999999999)
        Me.nudIsplata.DecimalPlaces = 2
        Me.nudIsplata.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 520)
        Me.btnNoviUnos.Size = New System.Drawing.Size(110, 32)
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.Text = "Novi unos"
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(130, 520)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(248, 520)
        Me.btnBrisi.Size = New System.Drawing.Size(110, 32)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Text = "Briši"
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(682, 520)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmDostavljaci
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 568)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.nudIsplata)
        Me.Controls.Add(Me.lblIsplata)
        Me.Controls.Add(Me.nudNacinIsplate)
        Me.Controls.Add(Me.lblNacinIsplate)
        Me.Controls.Add(Me.nudNacinDostave)
        Me.Controls.Add(Me.lblNacinDostave)
        Me.Controls.Add(Me.txtJMBG)
        Me.Controls.Add(Me.lblJMBG)
        Me.Controls.Add(Me.txtOIB)
        Me.Controls.Add(Me.lblOIB)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtTel2)
        Me.Controls.Add(Me.lblTel2)
        Me.Controls.Add(Me.txtTel1)
        Me.Controls.Add(Me.lblTel1)
        Me.Controls.Add(Me.chkAktivan)
        Me.Controls.Add(Me.dtpDatumRodjenja)
        Me.Controls.Add(Me.lblDatumRodjenja)
        Me.Controls.Add(Me.txtDrzava)
        Me.Controls.Add(Me.lblDrzava)
        Me.Controls.Add(Me.txtGrad)
        Me.Controls.Add(Me.lblGrad)
        Me.Controls.Add(Me.nudPTT)
        Me.Controls.Add(Me.lblPTT)
        Me.Controls.Add(Me.txtAdresa)
        Me.Controls.Add(Me.lblAdresa)
        Me.Controls.Add(Me.txtIme)
        Me.Controls.Add(Me.lblIme)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmDostavljaci"
        Me.Text = "Dostavljači"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNacinDostave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNacinIsplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIsplata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIme As System.Windows.Forms.Label
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents lblAdresa As System.Windows.Forms.Label
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblPTT As System.Windows.Forms.Label
    Friend WithEvents nudPTT As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGrad As System.Windows.Forms.Label
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents lblDrzava As System.Windows.Forms.Label
    Friend WithEvents txtDrzava As System.Windows.Forms.TextBox
    Friend WithEvents lblDatumRodjenja As System.Windows.Forms.Label
    Friend WithEvents dtpDatumRodjenja As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAktivan As System.Windows.Forms.CheckBox
    Friend WithEvents lblTel1 As System.Windows.Forms.Label
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTel2 As System.Windows.Forms.Label
    Friend WithEvents txtTel2 As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblOIB As System.Windows.Forms.Label
    Friend WithEvents txtOIB As System.Windows.Forms.TextBox
    Friend WithEvents lblJMBG As System.Windows.Forms.Label
    Friend WithEvents txtJMBG As System.Windows.Forms.TextBox
    Friend WithEvents lblNacinDostave As System.Windows.Forms.Label
    Friend WithEvents nudNacinDostave As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNacinIsplate As System.Windows.Forms.Label
    Friend WithEvents nudNacinIsplate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIsplata As System.Windows.Forms.Label
    Friend WithEvents nudIsplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
