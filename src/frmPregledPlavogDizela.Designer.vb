<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledPlavogDizela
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledPlavogDizela))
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudUkupno = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbLozUlje = New System.Windows.Forms.RadioButton()
        Me.rbPlaviDizel = New System.Windows.Forms.RadioButton()
        Me.cboKupci = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Adresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IzdavateljKnjiziceVozila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerijskiBrojKnjiziceVozila = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudUkupno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.nudUkupno)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'nudUkupno
        '
        Me.nudUkupno.DecimalPlaces = 3
        resources.ApplyResources(Me.nudUkupno, "nudUkupno")
        Me.nudUkupno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupno.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudUkupno.Name = "nudUkupno"
        Me.nudUkupno.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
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
        Me.GroupBox1.Controls.Add(Me.rbLozUlje)
        Me.GroupBox1.Controls.Add(Me.rbPlaviDizel)
        Me.GroupBox1.Controls.Add(Me.cboKupci)
        Me.GroupBox1.Controls.Add(Me.Label12)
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
        'rbLozUlje
        '
        resources.ApplyResources(Me.rbLozUlje, "rbLozUlje")
        Me.rbLozUlje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbLozUlje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbLozUlje.Name = "rbLozUlje"
        Me.rbLozUlje.UseVisualStyleBackColor = True
        '
        'rbPlaviDizel
        '
        resources.ApplyResources(Me.rbPlaviDizel, "rbPlaviDizel")
        Me.rbPlaviDizel.Checked = True
        Me.rbPlaviDizel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPlaviDizel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPlaviDizel.Name = "rbPlaviDizel"
        Me.rbPlaviDizel.TabStop = True
        Me.rbPlaviDizel.UseVisualStyleBackColor = True
        '
        'cboKupci
        '
        Me.cboKupci.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKupci.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKupci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKupci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKupci, "cboKupci")
        Me.cboKupci.FormattingEnabled = True
        Me.cboKupci.Name = "cboKupci"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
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
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.PB, Me.Adresa, Me.PTT, Me.Grad, Me.IzdavateljKnjiziceVozila, Me.SerijskiBrojKnjiziceVozila, Me.Kolicina})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'PB
        '
        Me.PB.DataPropertyName = "PB"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PB.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.PB, "PB")
        Me.PB.Name = "PB"
        Me.PB.ReadOnly = True
        '
        'Adresa
        '
        Me.Adresa.DataPropertyName = "Adresa"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Adresa.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Adresa, "Adresa")
        Me.Adresa.Name = "Adresa"
        Me.Adresa.ReadOnly = True
        '
        'PTT
        '
        Me.PTT.DataPropertyName = "PTT"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PTT.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.PTT, "PTT")
        Me.PTT.Name = "PTT"
        Me.PTT.ReadOnly = True
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Grad.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        '
        'IzdavateljKnjiziceVozila
        '
        Me.IzdavateljKnjiziceVozila.DataPropertyName = "IzdavateljKnjiziceVozila"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.IzdavateljKnjiziceVozila.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.IzdavateljKnjiziceVozila, "IzdavateljKnjiziceVozila")
        Me.IzdavateljKnjiziceVozila.Name = "IzdavateljKnjiziceVozila"
        Me.IzdavateljKnjiziceVozila.ReadOnly = True
        '
        'SerijskiBrojKnjiziceVozila
        '
        Me.SerijskiBrojKnjiziceVozila.DataPropertyName = "SerijskiBrojKnjiziceVozila"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerijskiBrojKnjiziceVozila.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.SerijskiBrojKnjiziceVozila, "SerijskiBrojKnjiziceVozila")
        Me.SerijskiBrojKnjiziceVozila.Name = "SerijskiBrojKnjiziceVozila"
        Me.SerijskiBrojKnjiziceVozila.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N3"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'frmPregledPlavogDizela
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledPlavogDizela"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudUkupno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudUkupno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPlaviDizel As System.Windows.Forms.RadioButton
    Friend WithEvents rbLozUlje As System.Windows.Forms.RadioButton
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboKupci As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Adresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IzdavateljKnjiziceVozila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerijskiBrojKnjiziceVozila As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
