<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAzurirajNC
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAzurirajNC))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblCount = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.pbAzuriranje = New System.Windows.Forms.ProgressBar
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkKoristiInternuVPC = New System.Windows.Forms.CheckBox
        Me.chkSviArtikli = New System.Windows.Forms.CheckBox
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.lblNaziv = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.chkGledajLock = New System.Windows.Forms.CheckBox
        Me.chkSamoOdabranoMT = New System.Windows.Forms.CheckBox
        Me.nudBrojAzuriranja = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.rbSve = New System.Windows.Forms.RadioButton
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAzurirajVPC = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbTrgovina = New System.Windows.Forms.RadioButton
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.rbUgostiteljstvo = New System.Windows.Forms.RadioButton
        Me.btnAzuriraj = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btn_msu_po_msi = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrojAzuriranja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblCount)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.pbAzuriranje)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.Name = "lblCount"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Name = "lblStatus"
        '
        'lblNazivArtikla
        '
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.White
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'pbAzuriranje
        '
        resources.ApplyResources(Me.pbAzuriranje, "pbAzuriranje")
        Me.pbAzuriranje.Name = "pbAzuriranje"
        Me.pbAzuriranje.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btn_msu_po_msi)
        Me.GroupBox3.Controls.Add(Me.chkKoristiInternuVPC)
        Me.GroupBox3.Controls.Add(Me.chkSviArtikli)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.lblNaziv)
        Me.GroupBox3.Controls.Add(Me.txtEAN)
        Me.GroupBox3.Controls.Add(Me.chkGledajLock)
        Me.GroupBox3.Controls.Add(Me.chkSamoOdabranoMT)
        Me.GroupBox3.Controls.Add(Me.nudBrojAzuriranja)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.rbSve)
        Me.GroupBox3.Controls.Add(Me.dtpOd)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.btnAzurirajVPC)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.rbTrgovina)
        Me.GroupBox3.Controls.Add(Me.dtpDo)
        Me.GroupBox3.Controls.Add(Me.rbUgostiteljstvo)
        Me.GroupBox3.Controls.Add(Me.btnAzuriraj)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkKoristiInternuVPC
        '
        resources.ApplyResources(Me.chkKoristiInternuVPC, "chkKoristiInternuVPC")
        Me.chkKoristiInternuVPC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKoristiInternuVPC.Name = "chkKoristiInternuVPC"
        Me.chkKoristiInternuVPC.UseVisualStyleBackColor = True
        '
        'chkSviArtikli
        '
        resources.ApplyResources(Me.chkSviArtikli, "chkSviArtikli")
        Me.chkSviArtikli.Checked = True
        Me.chkSviArtikli.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSviArtikli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSviArtikli.Name = "chkSviArtikli"
        Me.chkSviArtikli.UseVisualStyleBackColor = True
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'lblNaziv
        '
        Me.lblNaziv.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNaziv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNaziv, "lblNaziv")
        Me.lblNaziv.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNaziv.Name = "lblNaziv"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'chkGledajLock
        '
        resources.ApplyResources(Me.chkGledajLock, "chkGledajLock")
        Me.chkGledajLock.Checked = True
        Me.chkGledajLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGledajLock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGledajLock.Name = "chkGledajLock"
        Me.chkGledajLock.UseVisualStyleBackColor = True
        '
        'chkSamoOdabranoMT
        '
        resources.ApplyResources(Me.chkSamoOdabranoMT, "chkSamoOdabranoMT")
        Me.chkSamoOdabranoMT.Checked = True
        Me.chkSamoOdabranoMT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSamoOdabranoMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSamoOdabranoMT.Name = "chkSamoOdabranoMT"
        Me.chkSamoOdabranoMT.UseVisualStyleBackColor = True
        '
        'nudBrojAzuriranja
        '
        resources.ApplyResources(Me.nudBrojAzuriranja, "nudBrojAzuriranja")
        Me.nudBrojAzuriranja.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudBrojAzuriranja.Name = "nudBrojAzuriranja"
        Me.nudBrojAzuriranja.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'rbSve
        '
        resources.ApplyResources(Me.rbSve, "rbSve")
        Me.rbSve.Checked = True
        Me.rbSve.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSve.Name = "rbSve"
        Me.rbSve.TabStop = True
        Me.rbSve.UseVisualStyleBackColor = True
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'btnAzurirajVPC
        '
        Me.btnAzurirajVPC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAzurirajVPC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzurirajVPC.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAzurirajVPC.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnAzurirajVPC, "btnAzurirajVPC")
        Me.btnAzurirajVPC.Name = "btnAzurirajVPC"
        Me.btnAzurirajVPC.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'rbTrgovina
        '
        resources.ApplyResources(Me.rbTrgovina, "rbTrgovina")
        Me.rbTrgovina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTrgovina.Name = "rbTrgovina"
        Me.rbTrgovina.UseVisualStyleBackColor = True
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'rbUgostiteljstvo
        '
        resources.ApplyResources(Me.rbUgostiteljstvo, "rbUgostiteljstvo")
        Me.rbUgostiteljstvo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbUgostiteljstvo.Name = "rbUgostiteljstvo"
        Me.rbUgostiteljstvo.UseVisualStyleBackColor = True
        '
        'btnAzuriraj
        '
        Me.btnAzuriraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAzuriraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzuriraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAzuriraj.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnAzuriraj, "btnAzuriraj")
        Me.btnAzuriraj.Name = "btnAzuriraj"
        Me.btnAzuriraj.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btn_msu_po_msi
        '
        Me.btn_msu_po_msi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_msu_po_msi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_msu_po_msi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_msu_po_msi.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btn_msu_po_msi, "btn_msu_po_msi")
        Me.btn_msu_po_msi.Name = "btn_msu_po_msi"
        Me.btn_msu_po_msi.UseVisualStyleBackColor = True
        '
        'frmAzurirajNC
        '
        Me.Appearance.ForeColor = CType(resources.GetObject("frmAzurirajNC.Appearance.ForeColor"), System.Drawing.Color)
        Me.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAzurirajNC"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrojAzuriranja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents pbAzuriranje As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAzuriraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents rbTrgovina As System.Windows.Forms.RadioButton
    Friend WithEvents rbUgostiteljstvo As System.Windows.Forms.RadioButton
    Friend WithEvents btnAzurirajVPC As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbSve As System.Windows.Forms.RadioButton
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudBrojAzuriranja As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSamoOdabranoMT As System.Windows.Forms.CheckBox
    Friend WithEvents chkGledajLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkSviArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNaziv As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents chkKoristiInternuVPC As System.Windows.Forms.CheckBox
    Friend WithEvents btn_msu_po_msi As System.Windows.Forms.Button
End Class
