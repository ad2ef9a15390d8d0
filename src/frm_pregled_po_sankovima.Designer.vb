<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pregled_po_sankovima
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pregled_po_sankovima))
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSank = New System.Windows.Forms.NumericUpDown()
        Me.gbDatum = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mpv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stopa_pdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stopa_pp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.osnovica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hrana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbNezakljuceni = New System.Windows.Forms.RadioButton()
        Me.rbZakljuceni = New System.Windows.Forms.RadioButton()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.nudSank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDatum.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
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
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudSank
        '
        resources.ApplyResources(Me.nudSank, "nudSank")
        Me.nudSank.Name = "nudSank"
        '
        'gbDatum
        '
        Me.gbDatum.Controls.Add(Me.dtpDatumOd)
        Me.gbDatum.Controls.Add(Me.Label4)
        Me.gbDatum.Controls.Add(Me.dtpDatumDo)
        Me.gbDatum.Controls.Add(Me.Label5)
        Me.gbDatum.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbDatum, "gbDatum")
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivArtikla, Me.kolicina, Me.mpv, Me.stopa_pdv, Me.stopa_pp, Me.osnovica, Me.pdv, Me.pp, Me.hrana, Me.ambalaza})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'kolicina
        '
        Me.kolicina.DataPropertyName = "kolicina"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = Nothing
        Me.kolicina.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.kolicina, "kolicina")
        Me.kolicina.Name = "kolicina"
        Me.kolicina.ReadOnly = True
        '
        'mpv
        '
        Me.mpv.DataPropertyName = "mpv"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.mpv.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.mpv, "mpv")
        Me.mpv.Name = "mpv"
        Me.mpv.ReadOnly = True
        '
        'stopa_pdv
        '
        Me.stopa_pdv.DataPropertyName = "stopapdv"
        resources.ApplyResources(Me.stopa_pdv, "stopa_pdv")
        Me.stopa_pdv.Name = "stopa_pdv"
        Me.stopa_pdv.ReadOnly = True
        '
        'stopa_pp
        '
        Me.stopa_pp.DataPropertyName = "stopapp"
        resources.ApplyResources(Me.stopa_pp, "stopa_pp")
        Me.stopa_pp.Name = "stopa_pp"
        Me.stopa_pp.ReadOnly = True
        '
        'osnovica
        '
        Me.osnovica.DataPropertyName = "osnovica"
        resources.ApplyResources(Me.osnovica, "osnovica")
        Me.osnovica.Name = "osnovica"
        Me.osnovica.ReadOnly = True
        '
        'pdv
        '
        Me.pdv.DataPropertyName = "pdv"
        resources.ApplyResources(Me.pdv, "pdv")
        Me.pdv.Name = "pdv"
        Me.pdv.ReadOnly = True
        '
        'pp
        '
        Me.pp.DataPropertyName = "pp"
        resources.ApplyResources(Me.pp, "pp")
        Me.pp.Name = "pp"
        Me.pp.ReadOnly = True
        '
        'hrana
        '
        Me.hrana.DataPropertyName = "hrana"
        resources.ApplyResources(Me.hrana, "hrana")
        Me.hrana.Name = "hrana"
        Me.hrana.ReadOnly = True
        '
        'ambalaza
        '
        Me.ambalaza.DataPropertyName = "ambalaza"
        resources.ApplyResources(Me.ambalaza, "ambalaza")
        Me.ambalaza.Name = "ambalaza"
        Me.ambalaza.ReadOnly = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbNezakljuceni)
        Me.GroupBox1.Controls.Add(Me.rbZakljuceni)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbNezakljuceni
        '
        resources.ApplyResources(Me.rbNezakljuceni, "rbNezakljuceni")
        Me.rbNezakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNezakljuceni.ForeColor = System.Drawing.Color.White
        Me.rbNezakljuceni.Name = "rbNezakljuceni"
        Me.rbNezakljuceni.UseVisualStyleBackColor = True
        '
        'rbZakljuceni
        '
        resources.ApplyResources(Me.rbZakljuceni, "rbZakljuceni")
        Me.rbZakljuceni.Checked = True
        Me.rbZakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZakljuceni.ForeColor = System.Drawing.Color.White
        Me.rbZakljuceni.Name = "rbZakljuceni"
        Me.rbZakljuceni.TabStop = True
        Me.rbZakljuceni.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frm_pregled_po_sankovima
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.gbDatum)
        Me.Controls.Add(Me.nudSank)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_pregled_po_sankovima"
        CType(Me.nudSank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDatum.ResumeLayout(False)
        Me.gbDatum.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudSank As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNezakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents rbZakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mpv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stopa_pdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stopa_pp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents osnovica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hrana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
