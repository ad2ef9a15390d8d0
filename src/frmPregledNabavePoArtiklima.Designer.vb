<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledNabavePoArtiklima
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblOdjel = New System.Windows.Forms.Label()
        Me.cboOdjeli = New System.Windows.Forms.ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.lblEAN = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.chkSviArtikli = New System.Windows.Forms.CheckBox()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 15)
        Me.lblMT.Size = New System.Drawing.Size(110, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška:"
        Me.lblMT.AutoSize = False
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(125, 12)
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblOdjel
        '
        Me.lblOdjel.Location = New System.Drawing.Point(12, 42)
        Me.lblOdjel.Size = New System.Drawing.Size(110, 20)
        Me.lblOdjel.Name = "lblOdjel"
        Me.lblOdjel.Text = "Odjel:"
        Me.lblOdjel.AutoSize = False
        '
        'cboOdjeli
        '
        Me.cboOdjeli.Location = New System.Drawing.Point(125, 39)
        Me.cboOdjeli.Size = New System.Drawing.Size(250, 21)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(390, 15)
        Me.lblPeriod.Size = New System.Drawing.Size(60, 20)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Text = "Period:"
        Me.lblPeriod.AutoSize = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Location = New System.Drawing.Point(450, 12)
        Me.dtpDatumOd.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Location = New System.Drawing.Point(565, 12)
        Me.dtpDatumDo.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblEAN
        '
        Me.lblEAN.Location = New System.Drawing.Point(390, 42)
        Me.lblEAN.Size = New System.Drawing.Size(60, 20)
        Me.lblEAN.Name = "lblEAN"
        Me.lblEAN.Text = "EAN:"
        Me.lblEAN.AutoSize = False
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(450, 39)
        Me.txtEAN.Size = New System.Drawing.Size(110, 20)
        Me.txtEAN.Name = "txtEAN"
        '
        'chkSviArtikli
        '
        Me.chkSviArtikli.Location = New System.Drawing.Point(565, 40)
        Me.chkSviArtikli.Size = New System.Drawing.Size(120, 20)
        Me.chkSviArtikli.Name = "chkSviArtikli"
        Me.chkSviArtikli.Text = "Svi artikli"
        Me.chkSviArtikli.UseVisualStyleBackColor = True
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(450, 62)
        Me.lblNazivArtikla.Size = New System.Drawing.Size(235, 16)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Text = ""
        Me.lblNazivArtikla.AutoSize = False
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(690, 10)
        Me.btnPrikazi.Size = New System.Drawing.Size(95, 28)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(790, 10)
        Me.btnIspis.Size = New System.Drawing.Size(95, 28)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Text = "Ispis"
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(790, 42)
        Me.btnOdustani.Size = New System.Drawing.Size(95, 28)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 82)
        Me.dgv.Size = New System.Drawing.Size(876, 466)
        Me.dgv.Name = "dgv"
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        '
        'frmPregledNabavePoArtiklima
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.chkSviArtikli)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblEAN)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.cboOdjeli)
        Me.Controls.Add(Me.lblOdjel)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Name = "frmPregledNabavePoArtiklima"
        Me.Text = "PREGLED NABAVE PO ARTIKLIMA"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblOdjel As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEAN As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents chkSviArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
