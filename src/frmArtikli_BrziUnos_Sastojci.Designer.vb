<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikli_BrziUnos_Sastojci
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
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.dgvArtikli = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNazivArtikla = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSifra = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboJMJ = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboOdjel = New System.Windows.Forms.ComboBox
        Me.btnNoviOdjel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboPorez = New System.Windows.Forms.ComboBox
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.btnNovi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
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
        Me.Label1.Text = "Traži:"
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(80, 12)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(250, 20)
        Me.txtInput.TabIndex = 1
        '
        'dgvArtikli
        '
        Me.dgvArtikli.Location = New System.Drawing.Point(12, 40)
        Me.dgvArtikli.Name = "dgvArtikli"
        Me.dgvArtikli.Size = New System.Drawing.Size(318, 400)
        Me.dgvArtikli.TabIndex = 2
        Me.dgvArtikli.AllowUserToAddRows = False
        Me.dgvArtikli.AllowUserToDeleteRows = False
        Me.dgvArtikli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikli.ReadOnly = True
        Me.dgvArtikli.MultiSelect = False
        Me.dgvArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(350, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Naziv:"
        '
        'txtNazivArtikla
        '
        Me.txtNazivArtikla.Location = New System.Drawing.Point(450, 12)
        Me.txtNazivArtikla.Name = "txtNazivArtikla"
        Me.txtNazivArtikla.Size = New System.Drawing.Size(330, 20)
        Me.txtNazivArtikla.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(350, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Šifra / EAN:"
        '
        'txtSifra
        '
        Me.txtSifra.Location = New System.Drawing.Point(450, 39)
        Me.txtSifra.Name = "txtSifra"
        Me.txtSifra.Size = New System.Drawing.Size(150, 20)
        Me.txtSifra.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(350, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.AutoSize = True
        Me.Label4.Text = "JMJ:"
        '
        'cboJMJ
        '
        Me.cboJMJ.Location = New System.Drawing.Point(450, 66)
        Me.cboJMJ.Name = "cboJMJ"
        Me.cboJMJ.Size = New System.Drawing.Size(150, 21)
        Me.cboJMJ.TabIndex = 8
        Me.cboJMJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(350, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Odjel:"
        '
        'cboOdjel
        '
        Me.cboOdjel.Location = New System.Drawing.Point(450, 93)
        Me.cboOdjel.Name = "cboOdjel"
        Me.cboOdjel.Size = New System.Drawing.Size(250, 21)
        Me.cboOdjel.TabIndex = 10
        Me.cboOdjel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnNoviOdjel
        '
        Me.btnNoviOdjel.Location = New System.Drawing.Point(710, 92)
        Me.btnNoviOdjel.Name = "btnNoviOdjel"
        Me.btnNoviOdjel.Size = New System.Drawing.Size(70, 23)
        Me.btnNoviOdjel.TabIndex = 11
        Me.btnNoviOdjel.Text = "Novi"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(350, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Porez:"
        '
        'cboPorez
        '
        Me.cboPorez.Location = New System.Drawing.Point(450, 120)
        Me.cboPorez.Name = "cboPorez"
        Me.cboPorez.Size = New System.Drawing.Size(250, 21)
        Me.cboPorez.TabIndex = 13
        Me.cboPorez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Location = New System.Drawing.Point(760, 150)
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.Size = New System.Drawing.Size(20, 20)
        Me.nudIDArtikla.TabIndex = 14
        Me.nudIDArtikla.DecimalPlaces = 0
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIDArtikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudIDArtikla.Visible = False
        '
        'btnNovi
        '
        Me.btnNovi.Location = New System.Drawing.Point(350, 180)
        Me.btnNovi.Name = "btnNovi"
        Me.btnNovi.Size = New System.Drawing.Size(100, 40)
        Me.btnNovi.TabIndex = 15
        Me.btnNovi.Text = "Novi"
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(456, 180)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(100, 40)
        Me.btnSpremi.TabIndex = 16
        Me.btnSpremi.Text = "Spremi"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(680, 450)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 17
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.dgvArtikli)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNazivArtikla)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSifra)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboJMJ)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboOdjel)
        Me.Controls.Add(Me.btnNoviOdjel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboPorez)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.btnNovi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmArtikli_BrziUnos_Sastojci
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.KeyPreview = True
        Me.Name = "frmArtikli_BrziUnos_Sastojci"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BRZI UNOS SASTOJAKA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents dgvArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNazivArtikla As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboJMJ As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboOdjel As System.Windows.Forms.ComboBox
    Friend WithEvents btnNoviOdjel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPorez As System.Windows.Forms.ComboBox
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNovi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
