<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledObracunaBlagajne_BIH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledObracunaBlagajne_BIH))
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbBezRepke = New System.Windows.Forms.RadioButton()
        Me.rbSrepkom = New System.Windows.Forms.RadioButton()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvPregledObracunaBlagajne = New System.Windows.Forms.DataGridView()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPregledObracunaBlagajne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbBezRepke)
        Me.GroupBox1.Controls.Add(Me.rbSrepkom)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbBezRepke
        '
        resources.ApplyResources(Me.rbBezRepke, "rbBezRepke")
        Me.rbBezRepke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbBezRepke.ForeColor = System.Drawing.Color.White
        Me.rbBezRepke.Name = "rbBezRepke"
        Me.rbBezRepke.UseVisualStyleBackColor = True
        '
        'rbSrepkom
        '
        resources.ApplyResources(Me.rbSrepkom, "rbSrepkom")
        Me.rbSrepkom.Checked = True
        Me.rbSrepkom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSrepkom.ForeColor = System.Drawing.Color.White
        Me.rbSrepkom.Name = "rbSrepkom"
        Me.rbSrepkom.TabStop = True
        Me.rbSrepkom.UseVisualStyleBackColor = True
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPregledObracunaBlagajne)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPregledObracunaBlagajne
        '
        Me.dgvPregledObracunaBlagajne.AllowUserToAddRows = False
        Me.dgvPregledObracunaBlagajne.AllowUserToDeleteRows = False
        Me.dgvPregledObracunaBlagajne.AllowUserToResizeColumns = False
        Me.dgvPregledObracunaBlagajne.AllowUserToResizeRows = False
        Me.dgvPregledObracunaBlagajne.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledObracunaBlagajne.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvPregledObracunaBlagajne.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledObracunaBlagajne.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Z, Me.Datum, Me.OsnPDV0, Me.PDV0, Me.OsnPDV17, Me.PDV17, Me.Iznos})
        Me.dgvPregledObracunaBlagajne.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledObracunaBlagajne.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.dgvPregledObracunaBlagajne, "dgvPregledObracunaBlagajne")
        Me.dgvPregledObracunaBlagajne.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledObracunaBlagajne.MultiSelect = False
        Me.dgvPregledObracunaBlagajne.Name = "dgvPregledObracunaBlagajne"
        Me.dgvPregledObracunaBlagajne.ReadOnly = True
        Me.dgvPregledObracunaBlagajne.RowHeadersVisible = False
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledObracunaBlagajne.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvPregledObracunaBlagajne.RowTemplate.Height = 18
        Me.dgvPregledObracunaBlagajne.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledObracunaBlagajne.TabStop = False
        '
        'Z
        '
        Me.Z.DataPropertyName = "Z"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.Format = "0"
        DataGridViewCellStyle35.NullValue = "0"
        Me.Z.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.Z, "Z")
        Me.Z.Name = "Z"
        Me.Z.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.Format = "d"
        DataGridViewCellStyle36.NullValue = "0"
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'OsnPDV0
        '
        Me.OsnPDV0.DataPropertyName = "OsnPDV0"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OsnPDV0.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.OsnPDV0, "OsnPDV0")
        Me.OsnPDV0.Name = "OsnPDV0"
        Me.OsnPDV0.ReadOnly = True
        '
        'PDV0
        '
        Me.PDV0.DataPropertyName = "PDV0"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.NullValue = "0"
        Me.PDV0.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.PDV0, "PDV0")
        Me.PDV0.Name = "PDV0"
        Me.PDV0.ReadOnly = True
        '
        'OsnPDV17
        '
        Me.OsnPDV17.DataPropertyName = "OsnPDV17"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.NullValue = "0"
        Me.OsnPDV17.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.OsnPDV17, "OsnPDV17")
        Me.OsnPDV17.Name = "OsnPDV17"
        Me.OsnPDV17.ReadOnly = True
        '
        'PDV17
        '
        Me.PDV17.DataPropertyName = "PDV17"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.NullValue = "0"
        Me.PDV17.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.PDV17, "PDV17")
        Me.PDV17.Name = "PDV17"
        Me.PDV17.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        DataGridViewCellStyle41.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'frmPregledObracunaBlagajne_BIH
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledObracunaBlagajne_BIH"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPregledObracunaBlagajne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBezRepke As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrepkom As System.Windows.Forms.RadioButton
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregledObracunaBlagajne As System.Windows.Forms.DataGridView
    Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
