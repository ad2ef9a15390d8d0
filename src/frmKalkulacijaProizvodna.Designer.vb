<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKalkulacijaProizvodna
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkUgo = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.nudIDKalk = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudNC = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudTrosak = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudVPCInterna = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudVPC = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudMPC = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.dgvKalk = New System.Windows.Forms.DataGridView
        Me.btnNovi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkUgo
        '
        Me.chkUgo.Location = New System.Drawing.Point(700, 14)
        Me.chkUgo.Name = "chkUgo"
        Me.chkUgo.Size = New System.Drawing.Size(200, 17)
        Me.chkUgo.TabIndex = 0
        Me.chkUgo.Text = "Ugostiteljsko skladište"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Mjesto troška:"
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(110, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.TabIndex = 2
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Broj:"
        '
        'nudBroj
        '
        Me.nudBroj.Location = New System.Drawing.Point(430, 12)
        Me.nudBroj.Name = "nudBroj"
        Me.nudBroj.Size = New System.Drawing.Size(80, 20)
        Me.nudBroj.TabIndex = 4
        Me.nudBroj.DecimalPlaces = 0
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudBroj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(520, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Godina:"
        '
        'nudGodina
        '
        Me.nudGodina.Location = New System.Drawing.Point(570, 12)
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Size = New System.Drawing.Size(70, 20)
        Me.nudGodina.TabIndex = 6
        Me.nudGodina.DecimalPlaces = 0
        Me.nudGodina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudGodina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(110, 40)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(150, 20)
        Me.dtpDatum.TabIndex = 8
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Napomena:"
        '
        'txtNapomena
        '
        Me.txtNapomena.Location = New System.Drawing.Point(340, 40)
        Me.txtNapomena.Name = "txtNapomena"
        Me.txtNapomena.Size = New System.Drawing.Size(300, 20)
        Me.txtNapomena.TabIndex = 10
        '
        'lblStatusDok
        '
        Me.lblStatusDok.Location = New System.Drawing.Point(660, 44)
        Me.lblStatusDok.Name = "lblStatusDok"
        Me.lblStatusDok.Size = New System.Drawing.Size(250, 13)
        Me.lblStatusDok.TabIndex = 11
        Me.lblStatusDok.AutoSize = True
        '
        'nudIDKalk
        '
        Me.nudIDKalk.Location = New System.Drawing.Point(930, 12)
        Me.nudIDKalk.Name = "nudIDKalk"
        Me.nudIDKalk.Size = New System.Drawing.Size(20, 20)
        Me.nudIDKalk.TabIndex = 12
        Me.nudIDKalk.DecimalPlaces = 0
        Me.nudIDKalk.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKalk.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDKalk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDKalk.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Šifra / EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(110, 77)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 14
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(270, 80)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(300, 13)
        Me.lblNazivArtikla.TabIndex = 15
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.AutoSize = True
        Me.Label7.Text = "NC:"
        '
        'nudNC
        '
        Me.nudNC.Location = New System.Drawing.Point(45, 104)
        Me.nudNC.Name = "nudNC"
        Me.nudNC.Size = New System.Drawing.Size(90, 20)
        Me.nudNC.TabIndex = 17
        Me.nudNC.DecimalPlaces = 5
        Me.nudNC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(145, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Marža %:"
        '
        'nudMarzaP
        '
        Me.nudMarzaP.Location = New System.Drawing.Point(200, 104)
        Me.nudMarzaP.Name = "nudMarzaP"
        Me.nudMarzaP.Size = New System.Drawing.Size(70, 20)
        Me.nudMarzaP.TabIndex = 19
        Me.nudMarzaP.DecimalPlaces = 2
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarzaP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(280, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Trošak:"
        '
        'nudTrosak
        '
        Me.nudTrosak.Location = New System.Drawing.Point(330, 104)
        Me.nudTrosak.Name = "nudTrosak"
        Me.nudTrosak.Size = New System.Drawing.Size(80, 20)
        Me.nudTrosak.TabIndex = 21
        Me.nudTrosak.DecimalPlaces = 2
        Me.nudTrosak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(420, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.AutoSize = True
        Me.Label10.Text = "VPC interna:"
        '
        'nudVPCInterna
        '
        Me.nudVPCInterna.Location = New System.Drawing.Point(500, 104)
        Me.nudVPCInterna.Name = "nudVPCInterna"
        Me.nudVPCInterna.Size = New System.Drawing.Size(80, 20)
        Me.nudVPCInterna.TabIndex = 23
        Me.nudVPCInterna.DecimalPlaces = 2
        Me.nudVPCInterna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVPCInterna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudVPCInterna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(590, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.AutoSize = True
        Me.Label11.Text = "VPC:"
        '
        'nudVPC
        '
        Me.nudVPC.Location = New System.Drawing.Point(625, 104)
        Me.nudVPC.Name = "nudVPC"
        Me.nudVPC.Size = New System.Drawing.Size(80, 20)
        Me.nudVPC.TabIndex = 25
        Me.nudVPC.DecimalPlaces = 2
        Me.nudVPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudVPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(715, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.AutoSize = True
        Me.Label12.Text = "MPC:"
        '
        'nudMPC
        '
        Me.nudMPC.Location = New System.Drawing.Point(750, 104)
        Me.nudMPC.Name = "nudMPC"
        Me.nudMPC.Size = New System.Drawing.Size(80, 20)
        Me.nudMPC.TabIndex = 27
        Me.nudMPC.DecimalPlaces = 2
        Me.nudMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(900, 104)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 28
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'nudRB
        '
        Me.nudRB.Location = New System.Drawing.Point(920, 104)
        Me.nudRB.Name = "nudRB"
        Me.nudRB.Size = New System.Drawing.Size(20, 20)
        Me.nudRB.TabIndex = 29
        Me.nudRB.DecimalPlaces = 0
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRB.Visible = False
        '
        'dgvKalk
        '
        Me.dgvKalk.Location = New System.Drawing.Point(12, 135)
        Me.dgvKalk.Name = "dgvKalk"
        Me.dgvKalk.Size = New System.Drawing.Size(936, 395)
        Me.dgvKalk.TabIndex = 30
        Me.dgvKalk.AllowUserToAddRows = False
        Me.dgvKalk.AllowUserToDeleteRows = False
        Me.dgvKalk.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKalk.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKalk.ReadOnly = True
        Me.dgvKalk.MultiSelect = False
        Me.dgvKalk.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnNovi
        '
        Me.btnNovi.Location = New System.Drawing.Point(12, 545)
        Me.btnNovi.Name = "btnNovi"
        Me.btnNovi.Size = New System.Drawing.Size(100, 35)
        Me.btnNovi.TabIndex = 31
        Me.btnNovi.Text = "Novi"
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(118, 545)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 35)
        Me.btnSpremi.TabIndex = 32
        Me.btnSpremi.Text = "Spremi"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.Location = New System.Drawing.Point(224, 545)
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.Size = New System.Drawing.Size(100, 35)
        Me.btnZakljuci.TabIndex = 33
        Me.btnZakljuci.Text = "Zaključi"
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(330, 545)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Size = New System.Drawing.Size(100, 35)
        Me.btnBrisi.TabIndex = 34
        Me.btnBrisi.Text = "Briši"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(848, 545)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 35)
        Me.btnOdustani.TabIndex = 35
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.chkUgo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudBroj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudGodina)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNapomena)
        Me.Controls.Add(Me.lblStatusDok)
        Me.Controls.Add(Me.nudIDKalk)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudNC)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudMarzaP)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nudTrosak)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nudVPCInterna)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.nudVPC)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.nudMPC)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.nudRB)
        Me.Controls.Add(Me.dgvKalk)
        Me.Controls.Add(Me.btnNovi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnZakljuci)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmKalkulacijaProizvodna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 600)
        Me.KeyPreview = True
        Me.Name = "frmKalkulacijaProizvodna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PROIZVODNA KALKULACIJA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkUgo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents nudIDKalk As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudMarzaP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudTrosak As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudVPCInterna As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudVPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvKalk As System.Windows.Forms.DataGridView
    Friend WithEvents btnNovi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
