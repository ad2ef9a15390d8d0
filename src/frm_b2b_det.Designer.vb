<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_b2b_det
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_b2b_det))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.lblPartner = New System.Windows.Forms.Label()
        Me.lblBrojDok = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.NazArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokumentiDetId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dokumentiglaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Robaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SifraRobe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FakCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NabCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JMJArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faktorArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sifra_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.jmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faktor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.moja_vrsta_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mpc_kalk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.btn_odustani = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'lblMT
        '
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMT.Name = "lblMT"
        '
        'lblPartner
        '
        resources.ApplyResources(Me.lblPartner, "lblPartner")
        Me.lblPartner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPartner.Name = "lblPartner"
        '
        'lblBrojDok
        '
        resources.ApplyResources(Me.lblBrojDok, "lblBrojDok")
        Me.lblBrojDok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrojDok.Name = "lblBrojDok"
        '
        'lblDatum
        '
        resources.ApplyResources(Me.lblDatum, "lblDatum")
        Me.lblDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDatum.Name = "lblDatum"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazArtikla, Me.DokumentiDetId, Me.Dokumentiglaid, Me.Robaid, Me.SifraRobe, Me.Kolicina, Me.FakCijena, Me.Rabat, Me.NabCijena, Me.JMJArtikla, Me.faktorArtikla, Me.id_artikla, Me.naziv_artikla, Me.sifra_artikla, Me.NazivArtikla, Me.jmj, Me.faktor, Me.moja_vrsta_artikla, Me.mpc_kalk})
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'NazArtikla
        '
        Me.NazArtikla.DataPropertyName = "NazArtikla"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazArtikla.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.NazArtikla, "NazArtikla")
        Me.NazArtikla.Name = "NazArtikla"
        Me.NazArtikla.ReadOnly = True
        '
        'DokumentiDetId
        '
        Me.DokumentiDetId.DataPropertyName = "DokumentiDetId"
        resources.ApplyResources(Me.DokumentiDetId, "DokumentiDetId")
        Me.DokumentiDetId.Name = "DokumentiDetId"
        Me.DokumentiDetId.ReadOnly = True
        '
        'Dokumentiglaid
        '
        Me.Dokumentiglaid.DataPropertyName = "Dokumentiglaid"
        resources.ApplyResources(Me.Dokumentiglaid, "Dokumentiglaid")
        Me.Dokumentiglaid.Name = "Dokumentiglaid"
        Me.Dokumentiglaid.ReadOnly = True
        '
        'Robaid
        '
        Me.Robaid.DataPropertyName = "Robaid"
        resources.ApplyResources(Me.Robaid, "Robaid")
        Me.Robaid.Name = "Robaid"
        Me.Robaid.ReadOnly = True
        '
        'SifraRobe
        '
        Me.SifraRobe.DataPropertyName = "SifraRobe"
        resources.ApplyResources(Me.SifraRobe, "SifraRobe")
        Me.SifraRobe.Name = "SifraRobe"
        Me.SifraRobe.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N3"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'FakCijena
        '
        Me.FakCijena.DataPropertyName = "FakCijena"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.FakCijena.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.FakCijena, "FakCijena")
        Me.FakCijena.Name = "FakCijena"
        Me.FakCijena.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'NabCijena
        '
        Me.NabCijena.DataPropertyName = "NabCijena"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.NabCijena.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NabCijena, "NabCijena")
        Me.NabCijena.Name = "NabCijena"
        Me.NabCijena.ReadOnly = True
        '
        'JMJArtikla
        '
        Me.JMJArtikla.DataPropertyName = "JMJArtikla"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.JMJArtikla.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.JMJArtikla, "JMJArtikla")
        Me.JMJArtikla.Name = "JMJArtikla"
        Me.JMJArtikla.ReadOnly = True
        '
        'faktorArtikla
        '
        Me.faktorArtikla.DataPropertyName = "faktorArtikla"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.faktorArtikla.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.faktorArtikla, "faktorArtikla")
        Me.faktorArtikla.Name = "faktorArtikla"
        Me.faktorArtikla.ReadOnly = True
        '
        'id_artikla
        '
        Me.id_artikla.DataPropertyName = "id_artikla"
        resources.ApplyResources(Me.id_artikla, "id_artikla")
        Me.id_artikla.Name = "id_artikla"
        Me.id_artikla.ReadOnly = True
        '
        'naziv_artikla
        '
        Me.naziv_artikla.DataPropertyName = "naziv_artikla"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_artikla.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.naziv_artikla, "naziv_artikla")
        Me.naziv_artikla.Name = "naziv_artikla"
        Me.naziv_artikla.ReadOnly = True
        '
        'sifra_artikla
        '
        Me.sifra_artikla.DataPropertyName = "sifra_artikla"
        resources.ApplyResources(Me.sifra_artikla, "sifra_artikla")
        Me.sifra_artikla.Name = "sifra_artikla"
        Me.sifra_artikla.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'jmj
        '
        Me.jmj.DataPropertyName = "jmj"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.jmj.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.jmj, "jmj")
        Me.jmj.Name = "jmj"
        Me.jmj.ReadOnly = True
        '
        'faktor
        '
        Me.faktor.DataPropertyName = "faktor"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.faktor.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.faktor, "faktor")
        Me.faktor.Name = "faktor"
        Me.faktor.ReadOnly = True
        '
        'moja_vrsta_artikla
        '
        Me.moja_vrsta_artikla.DataPropertyName = "moja_vrsta_artikla"
        resources.ApplyResources(Me.moja_vrsta_artikla, "moja_vrsta_artikla")
        Me.moja_vrsta_artikla.Name = "moja_vrsta_artikla"
        Me.moja_vrsta_artikla.ReadOnly = True
        '
        'mpc_kalk
        '
        Me.mpc_kalk.DataPropertyName = "mpc_kalk"
        resources.ApplyResources(Me.mpc_kalk, "mpc_kalk")
        Me.mpc_kalk.Name = "mpc_kalk"
        Me.mpc_kalk.ReadOnly = True
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'btn_odustani
        '
        Me.btn_odustani.Image = My.Resources.Resources.cancel_32
        Me.btn_odustani.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btn_odustani, "btn_odustani")
        Me.btn_odustani.Name = "btn_odustani"
        '
        'frm_b2b_det
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_odustani)
        Me.Controls.Add(Me.prog)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.lblBrojDok)
        Me.Controls.Add(Me.lblPartner)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_b2b_det"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents lblBrojDok As System.Windows.Forms.Label
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents btn_odustani As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NazArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DokumentiDetId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dokumentiglaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Robaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SifraRobe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NabCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JMJArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faktorArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sifra_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents jmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faktor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents moja_vrsta_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mpc_kalk As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
