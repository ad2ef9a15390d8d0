<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraUnosUGO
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPriprema = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown
        Me.chkPrikaziNulu = New System.Windows.Forms.CheckBox
        Me.dgvUnosInv = New System.Windows.Forms.DataGridView
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBriši = New System.Windows.Forms.Button
        Me.btnUčitajSKasa = New System.Windows.Forms.Button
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
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(380, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Priprema:"
        '
        'cboPriprema
        '
        Me.cboPriprema.Location = New System.Drawing.Point(450, 12)
        Me.cboPriprema.Name = "cboPriprema"
        Me.cboPriprema.Size = New System.Drawing.Size(200, 21)
        Me.cboPriprema.TabIndex = 3
        Me.cboPriprema.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Broj:"
        '
        'nudBroj
        '
        Me.nudBroj.Location = New System.Drawing.Point(110, 40)
        Me.nudBroj.Name = "nudBroj"
        Me.nudBroj.Size = New System.Drawing.Size(80, 20)
        Me.nudBroj.TabIndex = 5
        Me.nudBroj.DecimalPlaces = 0
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudBroj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Godina:"
        '
        'nudGodina
        '
        Me.nudGodina.Location = New System.Drawing.Point(250, 40)
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Size = New System.Drawing.Size(70, 20)
        Me.nudGodina.TabIndex = 7
        Me.nudGodina.DecimalPlaces = 0
        Me.nudGodina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudGodina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(330, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(380, 40)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(150, 20)
        Me.dtpDatum.TabIndex = 9
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatum.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Napomena:"
        '
        'txtNapomena
        '
        Me.txtNapomena.Location = New System.Drawing.Point(110, 66)
        Me.txtNapomena.Name = "txtNapomena"
        Me.txtNapomena.Size = New System.Drawing.Size(420, 20)
        Me.txtNapomena.TabIndex = 11
        '
        'lblStatusDok
        '
        Me.lblStatusDok.Location = New System.Drawing.Point(550, 44)
        Me.lblStatusDok.Name = "lblStatusDok"
        Me.lblStatusDok.Size = New System.Drawing.Size(200, 13)
        Me.lblStatusDok.TabIndex = 12
        Me.lblStatusDok.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Šifra / EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(110, 96)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 14
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(270, 99)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(250, 13)
        Me.lblNazivArtikla.TabIndex = 15
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(530, 98)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Količina:"
        '
        'nudKolicina
        '
        Me.nudKolicina.Location = New System.Drawing.Point(590, 96)
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Size = New System.Drawing.Size(100, 20)
        Me.nudKolicina.TabIndex = 17
        Me.nudKolicina.DecimalPlaces = 5
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(700, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Udio JMJ:"
        '
        'nudUdioJMJ
        '
        Me.nudUdioJMJ.Location = New System.Drawing.Point(755, 96)
        Me.nudUdioJMJ.Name = "nudUdioJMJ"
        Me.nudUdioJMJ.Size = New System.Drawing.Size(80, 20)
        Me.nudUdioJMJ.TabIndex = 19
        Me.nudUdioJMJ.DecimalPlaces = 5
        Me.nudUdioJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUdioJMJ.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUdioJMJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(840, 96)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 20
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'nudRB
        '
        Me.nudRB.Location = New System.Drawing.Point(860, 96)
        Me.nudRB.Name = "nudRB"
        Me.nudRB.Size = New System.Drawing.Size(20, 20)
        Me.nudRB.TabIndex = 21
        Me.nudRB.DecimalPlaces = 0
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRB.Visible = False
        '
        'nudGridIndex
        '
        Me.nudGridIndex.Location = New System.Drawing.Point(880, 96)
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Size = New System.Drawing.Size(20, 20)
        Me.nudGridIndex.TabIndex = 22
        Me.nudGridIndex.DecimalPlaces = 0
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudGridIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudGridIndex.Visible = False
        '
        'chkPrikaziNulu
        '
        Me.chkPrikaziNulu.Location = New System.Drawing.Point(110, 122)
        Me.chkPrikaziNulu.Name = "chkPrikaziNulu"
        Me.chkPrikaziNulu.Size = New System.Drawing.Size(250, 17)
        Me.chkPrikaziNulu.TabIndex = 23
        Me.chkPrikaziNulu.Text = "Prikaži artikle s količinom nula"
        '
        'dgvUnosInv
        '
        Me.dgvUnosInv.Location = New System.Drawing.Point(12, 145)
        Me.dgvUnosInv.Name = "dgvUnosInv"
        Me.dgvUnosInv.Size = New System.Drawing.Size(876, 390)
        Me.dgvUnosInv.TabIndex = 24
        Me.dgvUnosInv.AllowUserToAddRows = False
        Me.dgvUnosInv.AllowUserToDeleteRows = False
        Me.dgvUnosInv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUnosInv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUnosInv.ReadOnly = True
        Me.dgvUnosInv.MultiSelect = False
        Me.dgvUnosInv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 550)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 35)
        Me.btnSpremi.TabIndex = 25
        Me.btnSpremi.Text = "Spremi"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.Location = New System.Drawing.Point(118, 550)
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.Size = New System.Drawing.Size(100, 35)
        Me.btnZakljuci.TabIndex = 26
        Me.btnZakljuci.Text = "Zaključi"
        '
        'btnBriši
        '
        Me.btnBriši.Location = New System.Drawing.Point(224, 550)
        Me.btnBriši.Name = "btnBriši"
        Me.btnBriši.Size = New System.Drawing.Size(100, 35)
        Me.btnBriši.TabIndex = 27
        Me.btnBriši.Text = "Briši"
        '
        'btnUčitajSKasa
        '
        Me.btnUčitajSKasa.Location = New System.Drawing.Point(330, 550)
        Me.btnUčitajSKasa.Name = "btnUčitajSKasa"
        Me.btnUčitajSKasa.Size = New System.Drawing.Size(120, 35)
        Me.btnUčitajSKasa.TabIndex = 28
        Me.btnUčitajSKasa.Text = "Učitaj s kasa"
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(456, 550)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(100, 35)
        Me.btnIspis.TabIndex = 29
        Me.btnIspis.Text = "Ispis"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(788, 550)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 35)
        Me.btnOdustani.TabIndex = 30
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboPriprema)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudBroj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudGodina)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNapomena)
        Me.Controls.Add(Me.lblStatusDok)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudKolicina)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nudUdioJMJ)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.nudRB)
        Me.Controls.Add(Me.nudGridIndex)
        Me.Controls.Add(Me.chkPrikaziNulu)
        Me.Controls.Add(Me.dgvUnosInv)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnZakljuci)
        Me.Controls.Add(Me.btnBriši)
        Me.Controls.Add(Me.btnUčitajSKasa)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmInventuraUnosUGO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.KeyPreview = True
        Me.Name = "frmInventuraUnosUGO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "INVENTURA UGO - UNOS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPriprema As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkPrikaziNulu As System.Windows.Forms.CheckBox
    Friend WithEvents dgvUnosInv As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnUčitajSKasa As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
