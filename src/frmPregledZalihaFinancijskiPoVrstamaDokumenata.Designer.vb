<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledZalihaFinancijskiPoVrstamaDokumenata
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledZalihaFinancijskiPoVrstamaDokumenata))
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPocetakDana = New System.Windows.Forms.CheckBox()
        Me.rbTrgovina = New System.Windows.Forms.RadioButton()
        Me.rbUgostiteljstvo = New System.Windows.Forms.RadioButton()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPostotak = New System.Windows.Forms.Label()
        Me.nudPostoAzuriraj = New System.Windows.Forms.NumericUpDown()
        Me.lblRacuni = New System.Windows.Forms.Label()
        Me.nudRacuni = New System.Windows.Forms.NumericUpDown()
        Me.lblStanje = New System.Windows.Forms.Label()
        Me.nudStanje = New System.Windows.Forms.NumericUpDown()
        Me.btnAzuriraj = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvPregledZalihaFin = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudPostoAzuriraj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStanje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPregledZalihaFin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkPocetakDana)
        Me.GroupBox1.Controls.Add(Me.rbTrgovina)
        Me.GroupBox1.Controls.Add(Me.rbUgostiteljstvo)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'chkPocetakDana
        '
        resources.ApplyResources(Me.chkPocetakDana, "chkPocetakDana")
        Me.chkPocetakDana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPocetakDana.ForeColor = System.Drawing.Color.White
        Me.chkPocetakDana.Name = "chkPocetakDana"
        Me.chkPocetakDana.UseVisualStyleBackColor = True
        '
        'rbTrgovina
        '
        resources.ApplyResources(Me.rbTrgovina, "rbTrgovina")
        Me.rbTrgovina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbTrgovina.ForeColor = System.Drawing.Color.White
        Me.rbTrgovina.Name = "rbTrgovina"
        Me.rbTrgovina.UseVisualStyleBackColor = True
        '
        'rbUgostiteljstvo
        '
        resources.ApplyResources(Me.rbUgostiteljstvo, "rbUgostiteljstvo")
        Me.rbUgostiteljstvo.Checked = True
        Me.rbUgostiteljstvo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUgostiteljstvo.ForeColor = System.Drawing.Color.White
        Me.rbUgostiteljstvo.Name = "rbUgostiteljstvo"
        Me.rbUgostiteljstvo.TabStop = True
        Me.rbUgostiteljstvo.UseVisualStyleBackColor = True
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblPostotak)
        Me.GroupBox2.Controls.Add(Me.nudPostoAzuriraj)
        Me.GroupBox2.Controls.Add(Me.lblRacuni)
        Me.GroupBox2.Controls.Add(Me.nudRacuni)
        Me.GroupBox2.Controls.Add(Me.lblStanje)
        Me.GroupBox2.Controls.Add(Me.nudStanje)
        Me.GroupBox2.Controls.Add(Me.btnAzuriraj)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblPostotak
        '
        resources.ApplyResources(Me.lblPostotak, "lblPostotak")
        Me.lblPostotak.ForeColor = System.Drawing.Color.White
        Me.lblPostotak.Name = "lblPostotak"
        '
        'nudPostoAzuriraj
        '
        Me.nudPostoAzuriraj.DecimalPlaces = 6
        resources.ApplyResources(Me.nudPostoAzuriraj, "nudPostoAzuriraj")
        Me.nudPostoAzuriraj.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudPostoAzuriraj.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudPostoAzuriraj.Name = "nudPostoAzuriraj"
        '
        'lblRacuni
        '
        resources.ApplyResources(Me.lblRacuni, "lblRacuni")
        Me.lblRacuni.ForeColor = System.Drawing.Color.White
        Me.lblRacuni.Name = "lblRacuni"
        '
        'nudRacuni
        '
        Me.nudRacuni.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRacuni, "nudRacuni")
        Me.nudRacuni.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudRacuni.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudRacuni.Name = "nudRacuni"
        '
        'lblStanje
        '
        resources.ApplyResources(Me.lblStanje, "lblStanje")
        Me.lblStanje.ForeColor = System.Drawing.Color.White
        Me.lblStanje.Name = "lblStanje"
        '
        'nudStanje
        '
        Me.nudStanje.DecimalPlaces = 2
        resources.ApplyResources(Me.nudStanje, "nudStanje")
        Me.nudStanje.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudStanje.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudStanje.Name = "nudStanje"
        '
        'btnAzuriraj
        '
        Me.btnAzuriraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAzuriraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzuriraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAzuriraj.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnAzuriraj, "btnAzuriraj")
        Me.btnAzuriraj.Name = "btnAzuriraj"
        Me.btnAzuriraj.UseVisualStyleBackColor = True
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
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPregledZalihaFin)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPregledZalihaFin
        '
        Me.dgvPregledZalihaFin.AllowUserToAddRows = False
        Me.dgvPregledZalihaFin.AllowUserToDeleteRows = False
        Me.dgvPregledZalihaFin.AllowUserToResizeColumns = False
        Me.dgvPregledZalihaFin.AllowUserToResizeRows = False
        Me.dgvPregledZalihaFin.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledZalihaFin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvPregledZalihaFin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledZalihaFin.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle38.Format = "N2"
        DataGridViewCellStyle38.NullValue = "0"
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledZalihaFin.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.dgvPregledZalihaFin, "dgvPregledZalihaFin")
        Me.dgvPregledZalihaFin.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledZalihaFin.MultiSelect = False
        Me.dgvPregledZalihaFin.Name = "dgvPregledZalihaFin"
        Me.dgvPregledZalihaFin.ReadOnly = True
        Me.dgvPregledZalihaFin.RowHeadersVisible = False
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledZalihaFin.RowsDefaultCellStyle = DataGridViewCellStyle39
        Me.dgvPregledZalihaFin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledZalihaFin.TabStop = False
        '
        'frmPregledZalihaFinancijskiPoVrstamaDokumenata
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledZalihaFinancijskiPoVrstamaDokumenata"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudPostoAzuriraj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStanje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPregledZalihaFin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregledZalihaFin As System.Windows.Forms.DataGridView
    Friend WithEvents rbTrgovina As System.Windows.Forms.RadioButton
    Friend WithEvents rbUgostiteljstvo As System.Windows.Forms.RadioButton
    Friend WithEvents chkPocetakDana As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAzuriraj As System.Windows.Forms.Button
    Friend WithEvents lblStanje As System.Windows.Forms.Label
    Friend WithEvents nudStanje As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPostotak As System.Windows.Forms.Label
    Friend WithEvents nudPostoAzuriraj As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRacuni As System.Windows.Forms.Label
    Friend WithEvents nudRacuni As System.Windows.Forms.NumericUpDown

End Class
