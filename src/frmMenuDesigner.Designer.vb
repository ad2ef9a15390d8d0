<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuDesigner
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
        Me.txtEANMenu = New System.Windows.Forms.TextBox
        Me.lblNazivArtiklaMenu = New System.Windows.Forms.Label
        Me.dgvMenuArtikli = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboGrupaOpcije = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudMin = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudMax = New System.Windows.Forms.NumericUpDown
        Me.dgvMenu = New System.Windows.Forms.DataGridView
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Menu (EAN):"
        '
        'txtEANMenu
        '
        Me.txtEANMenu.Location = New System.Drawing.Point(110, 12)
        Me.txtEANMenu.Name = "txtEANMenu"
        Me.txtEANMenu.Size = New System.Drawing.Size(150, 20)
        Me.txtEANMenu.TabIndex = 1
        '
        'lblNazivArtiklaMenu
        '
        Me.lblNazivArtiklaMenu.Location = New System.Drawing.Point(270, 15)
        Me.lblNazivArtiklaMenu.Name = "lblNazivArtiklaMenu"
        Me.lblNazivArtiklaMenu.Size = New System.Drawing.Size(400, 13)
        Me.lblNazivArtiklaMenu.TabIndex = 2
        Me.lblNazivArtiklaMenu.AutoSize = True
        '
        'dgvMenuArtikli
        '
        Me.dgvMenuArtikli.Location = New System.Drawing.Point(12, 40)
        Me.dgvMenuArtikli.Name = "dgvMenuArtikli"
        Me.dgvMenuArtikli.Size = New System.Drawing.Size(250, 450)
        Me.dgvMenuArtikli.TabIndex = 3
        Me.dgvMenuArtikli.AllowUserToAddRows = False
        Me.dgvMenuArtikli.AllowUserToDeleteRows = False
        Me.dgvMenuArtikli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMenuArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenuArtikli.ReadOnly = True
        Me.dgvMenuArtikli.MultiSelect = False
        Me.dgvMenuArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(275, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Sastojak (EAN):"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(365, 42)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.TabIndex = 5
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(525, 45)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Size = New System.Drawing.Size(260, 13)
        Me.lblNazivArtikla.TabIndex = 6
        Me.lblNazivArtikla.AutoSize = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(275, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Količina:"
        '
        'nudKolicina
        '
        Me.nudKolicina.Location = New System.Drawing.Point(365, 70)
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Size = New System.Drawing.Size(90, 20)
        Me.nudKolicina.TabIndex = 8
        Me.nudKolicina.DecimalPlaces = 5
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(465, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Grupa:"
        '
        'cboGrupaOpcije
        '
        Me.cboGrupaOpcije.Location = New System.Drawing.Point(510, 69)
        Me.cboGrupaOpcije.Name = "cboGrupaOpcije"
        Me.cboGrupaOpcije.Size = New System.Drawing.Size(120, 21)
        Me.cboGrupaOpcije.TabIndex = 10
        Me.cboGrupaOpcije.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(640, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Min:"
        '
        'nudMin
        '
        Me.nudMin.Location = New System.Drawing.Point(670, 70)
        Me.nudMin.Name = "nudMin"
        Me.nudMin.Size = New System.Drawing.Size(45, 20)
        Me.nudMin.TabIndex = 12
        Me.nudMin.DecimalPlaces = 0
        Me.nudMin.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMin.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(720, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Max:"
        '
        'nudMax
        '
        Me.nudMax.Location = New System.Drawing.Point(745, 70)
        Me.nudMax.Name = "nudMax"
        Me.nudMax.Size = New System.Drawing.Size(45, 20)
        Me.nudMax.TabIndex = 14
        Me.nudMax.DecimalPlaces = 0
        Me.nudMax.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMax.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgvMenu
        '
        Me.dgvMenu.Location = New System.Drawing.Point(275, 100)
        Me.dgvMenu.Name = "dgvMenu"
        Me.dgvMenu.Size = New System.Drawing.Size(513, 390)
        Me.dgvMenu.TabIndex = 15
        Me.dgvMenu.AllowUserToAddRows = False
        Me.dgvMenu.AllowUserToDeleteRows = False
        Me.dgvMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenu.ReadOnly = True
        Me.dgvMenu.MultiSelect = False
        Me.dgvMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(275, 505)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 40)
        Me.btnSpremi.TabIndex = 16
        Me.btnSpremi.Text = "Spremi"
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(381, 505)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Size = New System.Drawing.Size(100, 40)
        Me.btnBrisi.TabIndex = 17
        Me.btnBrisi.Text = "Briši"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 505)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 18
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtEANMenu)
        Me.Controls.Add(Me.lblNazivArtiklaMenu)
        Me.Controls.Add(Me.dgvMenuArtikli)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudKolicina)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboGrupaOpcije)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudMin)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudMax)
        Me.Controls.Add(Me.dgvMenu)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmMenuDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmMenuDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MENU DESIGNER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEANMenu As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtiklaMenu As System.Windows.Forms.Label
    Friend WithEvents dgvMenuArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboGrupaOpcije As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvMenu As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
