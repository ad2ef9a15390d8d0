<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraLorraren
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
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.nudIDInv = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.dgvInventura = New System.Windows.Forms.DataGridView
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
        Me.Label1.Size = New System.Drawing.Size(90, 13)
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
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(270, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Napomena:"
        '
        'txtNapomena
        '
        Me.txtNapomena.Location = New System.Drawing.Point(340, 40)
        Me.txtNapomena.Name = "txtNapomena"
        Me.txtNapomena.Size = New System.Drawing.Size(300, 20)
        Me.txtNapomena.TabIndex = 9
        '
        'lblStatusDok
        '
        Me.lblStatusDok.Location = New System.Drawing.Point(12, 66)
        Me.lblStatusDok.Name = "lblStatusDok"
        Me.lblStatusDok.Size = New System.Drawing.Size(400, 13)
        Me.lblStatusDok.TabIndex = 10
        Me.lblStatusDok.AutoSize = True
        '
        'nudIDInv
        '
        Me.nudIDInv.Location = New System.Drawing.Point(760, 12)
        Me.nudIDInv.Name = "nudIDInv"
        Me.nudIDInv.Size = New System.Drawing.Size(20, 20)
        Me.nudIDInv.TabIndex = 11
        Me.nudIDInv.DecimalPlaces = 0
        Me.nudIDInv.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDInv.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDInv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDInv.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Šifra / EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(110, 90)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 13
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(270, 93)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(250, 13)
        Me.lblNazivArtikla.TabIndex = 14
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(530, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Količina:"
        '
        'nudKolicina
        '
        Me.nudKolicina.Location = New System.Drawing.Point(590, 90)
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Size = New System.Drawing.Size(100, 20)
        Me.nudKolicina.TabIndex = 16
        Me.nudKolicina.DecimalPlaces = 5
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(740, 90)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 17
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'nudRB
        '
        Me.nudRB.Location = New System.Drawing.Point(760, 90)
        Me.nudRB.Name = "nudRB"
        Me.nudRB.Size = New System.Drawing.Size(20, 20)
        Me.nudRB.TabIndex = 18
        Me.nudRB.DecimalPlaces = 0
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudRB.Visible = False
        '
        'dgvInventura
        '
        Me.dgvInventura.Location = New System.Drawing.Point(12, 120)
        Me.dgvInventura.Name = "dgvInventura"
        Me.dgvInventura.Size = New System.Drawing.Size(776, 410)
        Me.dgvInventura.TabIndex = 19
        Me.dgvInventura.AllowUserToAddRows = False
        Me.dgvInventura.AllowUserToDeleteRows = False
        Me.dgvInventura.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInventura.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInventura.ReadOnly = True
        Me.dgvInventura.MultiSelect = False
        Me.dgvInventura.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnNovi
        '
        Me.btnNovi.Location = New System.Drawing.Point(12, 545)
        Me.btnNovi.Name = "btnNovi"
        Me.btnNovi.Size = New System.Drawing.Size(100, 35)
        Me.btnNovi.TabIndex = 20
        Me.btnNovi.Text = "Novi"
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(118, 545)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 35)
        Me.btnSpremi.TabIndex = 21
        Me.btnSpremi.Text = "Spremi"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.Location = New System.Drawing.Point(224, 545)
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.Size = New System.Drawing.Size(100, 35)
        Me.btnZakljuci.TabIndex = 22
        Me.btnZakljuci.Text = "Zaključi"
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(330, 545)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Size = New System.Drawing.Size(100, 35)
        Me.btnBrisi.TabIndex = 23
        Me.btnBrisi.Text = "Briši"
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(436, 545)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(100, 35)
        Me.btnIspis.TabIndex = 24
        Me.btnIspis.Text = "Ispis"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 545)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 35)
        Me.btnOdustani.TabIndex = 25
        Me.btnOdustani.Text = "Izlaz"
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
        Me.Controls.Add(Me.nudIDInv)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudKolicina)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.nudRB)
        Me.Controls.Add(Me.dgvInventura)
        Me.Controls.Add(Me.btnNovi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnZakljuci)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmInventuraLorraren
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.KeyPreview = True
        Me.Name = "frmInventuraLorraren"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "INVENTURA - UNOS"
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents nudIDInv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvInventura As System.Windows.Forms.DataGridView
    Friend WithEvents btnNovi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
