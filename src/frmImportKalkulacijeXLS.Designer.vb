<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportKalkulacijeXLS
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
        Me.cboDobavljac = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.lblValuta = New System.Windows.Forms.Label
        Me.txtValuta = New System.Windows.Forms.TextBox
        Me.lblTecaj = New System.Windows.Forms.Label
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown
        Me.lblIznosRn = New System.Windows.Forms.Label
        Me.nudIznosRn = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.dgvStavke = New System.Windows.Forms.DataGridView
        Me.btnSpremi = New System.Windows.Forms.Button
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
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Dobavljač:"
        '
        'cboDobavljac
        '
        Me.cboDobavljac.Location = New System.Drawing.Point(450, 12)
        Me.cboDobavljac.Name = "cboDobavljac"
        Me.cboDobavljac.Size = New System.Drawing.Size(300, 21)
        Me.cboDobavljac.TabIndex = 3
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(110, 39)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatum.TabIndex = 5
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(240, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Napomena:"
        '
        'txtNapomena
        '
        Me.txtNapomena.Location = New System.Drawing.Point(310, 39)
        Me.txtNapomena.Name = "txtNapomena"
        Me.txtNapomena.Size = New System.Drawing.Size(440, 20)
        Me.txtNapomena.TabIndex = 7
        '
        'lblValuta
        '
        Me.lblValuta.Location = New System.Drawing.Point(12, 69)
        Me.lblValuta.Name = "lblValuta"
        Me.lblValuta.Size = New System.Drawing.Size(60, 13)
        Me.lblValuta.TabIndex = 8
        Me.lblValuta.AutoSize = True
        Me.lblValuta.Text = "Valuta:"
        '
        'txtValuta
        '
        Me.txtValuta.Location = New System.Drawing.Point(110, 66)
        Me.txtValuta.Name = "txtValuta"
        Me.txtValuta.Size = New System.Drawing.Size(60, 20)
        Me.txtValuta.TabIndex = 9
        '
        'lblTecaj
        '
        Me.lblTecaj.Location = New System.Drawing.Point(180, 69)
        Me.lblTecaj.Name = "lblTecaj"
        Me.lblTecaj.Size = New System.Drawing.Size(40, 13)
        Me.lblTecaj.TabIndex = 10
        Me.lblTecaj.AutoSize = True
        Me.lblTecaj.Text = "Tečaj:"
        '
        'nudTecaj
        '
        Me.nudTecaj.Location = New System.Drawing.Point(225, 66)
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Size = New System.Drawing.Size(100, 20)
        Me.nudTecaj.TabIndex = 11
        Me.nudTecaj.DecimalPlaces = 5
        Me.nudTecaj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTecaj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTecaj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblIznosRn
        '
        Me.lblIznosRn.Location = New System.Drawing.Point(335, 69)
        Me.lblIznosRn.Name = "lblIznosRn"
        Me.lblIznosRn.Size = New System.Drawing.Size(80, 13)
        Me.lblIznosRn.TabIndex = 12
        Me.lblIznosRn.AutoSize = True
        Me.lblIznosRn.Text = "Iznos računa:"
        '
        'nudIznosRn
        '
        Me.nudIznosRn.Location = New System.Drawing.Point(420, 66)
        Me.nudIznosRn.Name = "nudIznosRn"
        Me.nudIznosRn.Size = New System.Drawing.Size(120, 20)
        Me.nudIznosRn.TabIndex = 13
        Me.nudIznosRn.DecimalPlaces = 2
        Me.nudIznosRn.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosRn.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosRn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(700, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Stupci u Excelu: ean, fc (fakturna cijena), rabat (%), mpc"
        '
        'btnUcitaj
        '
        Me.btnUcitaj.Location = New System.Drawing.Point(770, 10)
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.Size = New System.Drawing.Size(118, 50)
        Me.btnUcitaj.TabIndex = 15
        Me.btnUcitaj.Text = "Učitaj Excel"
        '
        'dgvStavke
        '
        Me.dgvStavke.Location = New System.Drawing.Point(12, 115)
        Me.dgvStavke.Name = "dgvStavke"
        Me.dgvStavke.Size = New System.Drawing.Size(876, 380)
        Me.dgvStavke.TabIndex = 16
        Me.dgvStavke.AllowUserToAddRows = False
        Me.dgvStavke.AllowUserToDeleteRows = False
        Me.dgvStavke.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStavke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStavke.ReadOnly = True
        Me.dgvStavke.MultiSelect = False
        Me.dgvStavke.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 505)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(200, 40)
        Me.btnSpremi.TabIndex = 17
        Me.btnSpremi.Text = "Kreiraj kalkulaciju"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(788, 505)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 18
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDobavljac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNapomena)
        Me.Controls.Add(Me.lblValuta)
        Me.Controls.Add(Me.txtValuta)
        Me.Controls.Add(Me.lblTecaj)
        Me.Controls.Add(Me.nudTecaj)
        Me.Controls.Add(Me.lblIznosRn)
        Me.Controls.Add(Me.nudIznosRn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnUcitaj)
        Me.Controls.Add(Me.dgvStavke)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmImportKalkulacijeXLS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.KeyPreview = True
        Me.Name = "frmImportKalkulacijeXLS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UČITAVANJE KALKULACIJE IZ EXCELA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents lblValuta As System.Windows.Forms.Label
    Friend WithEvents txtValuta As System.Windows.Forms.TextBox
    Friend WithEvents lblTecaj As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIznosRn As System.Windows.Forms.Label
    Friend WithEvents nudIznosRn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents dgvStavke As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
