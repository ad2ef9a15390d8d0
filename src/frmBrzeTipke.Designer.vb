<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrzeTipke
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
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudLayer = New System.Windows.Forms.NumericUpDown
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudPozicija = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTekst = New System.Windows.Forms.TextBox
        Me.btnBoja = New System.Windows.Forms.Button
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnBriši = New System.Windows.Forms.Button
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
        Me.cboMT.Size = New System.Drawing.Size(220, 21)
        Me.cboMT.TabIndex = 1
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(345, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Naplatno mjesto:"
        '
        'cboKasa
        '
        Me.cboKasa.Location = New System.Drawing.Point(440, 12)
        Me.cboKasa.Name = "cboKasa"
        Me.cboKasa.Size = New System.Drawing.Size(220, 21)
        Me.cboKasa.TabIndex = 3
        Me.cboKasa.FormattingEnabled = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Layer:"
        '
        'nudLayer
        '
        Me.nudLayer.Location = New System.Drawing.Point(110, 43)
        Me.nudLayer.Name = "nudLayer"
        Me.nudLayer.Size = New System.Drawing.Size(60, 20)
        Me.nudLayer.TabIndex = 5
        Me.nudLayer.DecimalPlaces = 0
        Me.nudLayer.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudLayer.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudLayer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 70)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(450, 430)
        Me.dgv.TabIndex = 6
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(480, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Pozicija:"
        '
        'nudPozicija
        '
        Me.nudPozicija.Location = New System.Drawing.Point(560, 73)
        Me.nudPozicija.Name = "nudPozicija"
        Me.nudPozicija.Size = New System.Drawing.Size(80, 20)
        Me.nudPozicija.TabIndex = 8
        Me.nudPozicija.DecimalPlaces = 0
        Me.nudPozicija.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPozicija.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPozicija.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(480, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Šifra / EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(560, 100)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 10
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(480, 128)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(300, 13)
        Me.lblNazivArtikla.TabIndex = 11
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(480, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Tekst:"
        '
        'txtTekst
        '
        Me.txtTekst.Location = New System.Drawing.Point(560, 150)
        Me.txtTekst.Name = "txtTekst"
        Me.txtTekst.Size = New System.Drawing.Size(220, 20)
        Me.txtTekst.TabIndex = 13
        '
        'btnBoja
        '
        Me.btnBoja.Location = New System.Drawing.Point(560, 178)
        Me.btnBoja.Name = "btnBoja"
        Me.btnBoja.Size = New System.Drawing.Size(120, 30)
        Me.btnBoja.TabIndex = 14
        Me.btnBoja.Text = "Boja tipke"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(760, 73)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 15
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(480, 220)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 40)
        Me.btnSpremi.TabIndex = 16
        Me.btnSpremi.Text = "Spremi"
        '
        'btnBriši
        '
        Me.btnBriši.Location = New System.Drawing.Point(590, 220)
        Me.btnBriši.Name = "btnBriši"
        Me.btnBriši.Size = New System.Drawing.Size(100, 40)
        Me.btnBriši.TabIndex = 17
        Me.btnBriši.Text = "Briši"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 510)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 18
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudLayer)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudPozicija)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTekst)
        Me.Controls.Add(Me.btnBoja)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnBriši)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmBrzeTipke
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmBrzeTipke"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRZE TIPKE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLayer As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudPozicija As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTekst As System.Windows.Forms.TextBox
    Friend WithEvents btnBoja As System.Windows.Forms.Button
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
