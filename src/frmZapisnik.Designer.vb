<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZapisnik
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.nudIDZapisnika = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudZaliha = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudStaraMPC = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudNovaMPC = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.dgvZapisnik = New System.Windows.Forms.DataGridView
        Me.btnNovi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Mjesto troška:"
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(110, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.TabIndex = 1
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Broj:"
        '
        'nudBroj
        '
        Me.nudBroj.Location = New System.Drawing.Point(430, 12)
        Me.nudBroj.Name = "nudBroj"
        Me.nudBroj.Size = New System.Drawing.Size(80, 20)
        Me.nudBroj.TabIndex = 3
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
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Godina:"
        '
        'nudGodina
        '
        Me.nudGodina.Location = New System.Drawing.Point(570, 12)
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Size = New System.Drawing.Size(70, 20)
        Me.nudGodina.TabIndex = 5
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
        Me.Label4.TabIndex = 6
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(110, 40)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(150, 20)
        Me.dtpDatum.TabIndex = 7
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblStatusDok
        '
        Me.lblStatusDok.Location = New System.Drawing.Point(380, 44)
        Me.lblStatusDok.Name = "lblStatusDok"
        Me.lblStatusDok.Size = New System.Drawing.Size(250, 13)
        Me.lblStatusDok.TabIndex = 8
        Me.lblStatusDok.AutoSize = True
        '
        'nudIDZapisnika
        '
        Me.nudIDZapisnika.Location = New System.Drawing.Point(860, 12)
        Me.nudIDZapisnika.Name = "nudIDZapisnika"
        Me.nudIDZapisnika.Size = New System.Drawing.Size(20, 20)
        Me.nudIDZapisnika.TabIndex = 9
        Me.nudIDZapisnika.DecimalPlaces = 0
        Me.nudIDZapisnika.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDZapisnika.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDZapisnika.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDZapisnika.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Šifra / EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(110, 77)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 11
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(270, 80)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(250, 13)
        Me.lblNazivArtikla.TabIndex = 12
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Zaliha:"
        '
        'nudZaliha
        '
        Me.nudZaliha.Location = New System.Drawing.Point(110, 104)
        Me.nudZaliha.Name = "nudZaliha"
        Me.nudZaliha.Size = New System.Drawing.Size(100, 20)
        Me.nudZaliha.TabIndex = 14
        Me.nudZaliha.DecimalPlaces = 5
        Me.nudZaliha.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZaliha.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZaliha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(220, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Stara MPC:"
        '
        'nudStaraMPC
        '
        Me.nudStaraMPC.Location = New System.Drawing.Point(290, 104)
        Me.nudStaraMPC.Name = "nudStaraMPC"
        Me.nudStaraMPC.Size = New System.Drawing.Size(100, 20)
        Me.nudStaraMPC.TabIndex = 16
        Me.nudStaraMPC.DecimalPlaces = 2
        Me.nudStaraMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudStaraMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudStaraMPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(400, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Nova MPC:"
        '
        'nudNovaMPC
        '
        Me.nudNovaMPC.Location = New System.Drawing.Point(470, 104)
        Me.nudNovaMPC.Name = "nudNovaMPC"
        Me.nudNovaMPC.Size = New System.Drawing.Size(100, 20)
        Me.nudNovaMPC.TabIndex = 18
        Me.nudNovaMPC.DecimalPlaces = 2
        Me.nudNovaMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNovaMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNovaMPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(840, 104)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 19
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'nudRB
        '
        Me.nudRB.Location = New System.Drawing.Point(860, 104)
        Me.nudRB.Name = "nudRB"
        Me.nudRB.Size = New System.Drawing.Size(20, 20)
        Me.nudRB.TabIndex = 20
        Me.nudRB.DecimalPlaces = 0
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRB.Visible = False
        '
        'dgvZapisnik
        '
        Me.dgvZapisnik.Location = New System.Drawing.Point(12, 135)
        Me.dgvZapisnik.Name = "dgvZapisnik"
        Me.dgvZapisnik.Size = New System.Drawing.Size(876, 395)
        Me.dgvZapisnik.TabIndex = 21
        Me.dgvZapisnik.AllowUserToAddRows = False
        Me.dgvZapisnik.AllowUserToDeleteRows = False
        Me.dgvZapisnik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvZapisnik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZapisnik.ReadOnly = True
        Me.dgvZapisnik.MultiSelect = False
        Me.dgvZapisnik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnNovi
        '
        Me.btnNovi.Location = New System.Drawing.Point(12, 545)
        Me.btnNovi.Name = "btnNovi"
        Me.btnNovi.Size = New System.Drawing.Size(100, 35)
        Me.btnNovi.TabIndex = 22
        Me.btnNovi.Text = "Novi"
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(118, 545)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 35)
        Me.btnSpremi.TabIndex = 23
        Me.btnSpremi.Text = "Spremi"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.Location = New System.Drawing.Point(224, 545)
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.Size = New System.Drawing.Size(100, 35)
        Me.btnZakljuci.TabIndex = 24
        Me.btnZakljuci.Text = "Zaključi"
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(330, 545)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Size = New System.Drawing.Size(100, 35)
        Me.btnBrisi.TabIndex = 25
        Me.btnBrisi.Text = "Briši"
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(436, 545)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(100, 35)
        Me.btnIspis.TabIndex = 26
        Me.btnIspis.Text = "Ispis"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(788, 545)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 35)
        Me.btnOdustani.TabIndex = 27
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudBroj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudGodina)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.lblStatusDok)
        Me.Controls.Add(Me.nudIDZapisnika)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudZaliha)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudStaraMPC)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudNovaMPC)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.nudRB)
        Me.Controls.Add(Me.dgvZapisnik)
        Me.Controls.Add(Me.btnNovi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnZakljuci)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmZapisnik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.KeyPreview = True
        Me.Name = "frmZapisnik"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZAPISNIK O PROMJENI CIJENA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents nudIDZapisnika As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudZaliha As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudStaraMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudNovaMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvZapisnik As System.Windows.Forms.DataGridView
    Friend WithEvents btnNovi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
