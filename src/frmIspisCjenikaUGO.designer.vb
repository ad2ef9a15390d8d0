<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIspisCjenikaUGO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIspisCjenikaUGO))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbCjenikAktivni = New System.Windows.Forms.RadioButton()
        Me.rbCjenikPrpirema = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbSortDefinirano = New System.Windows.Forms.RadioButton()
        Me.rbSortBrojOdjela = New System.Windows.Forms.RadioButton()
        Me.rbSortNazivOdjela = New System.Windows.Forms.RadioButton()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbMPC5 = New System.Windows.Forms.RadioButton()
        Me.rbMPC4 = New System.Windows.Forms.RadioButton()
        Me.rbMPC3 = New System.Windows.Forms.RadioButton()
        Me.rbMPC2 = New System.Windows.Forms.RadioButton()
        Me.rbMPC1 = New System.Windows.Forms.RadioButton()
        Me.gbVrsta = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.rbA6 = New System.Windows.Forms.RadioButton()
        Me.rbA5v = New System.Windows.Forms.RadioButton()
        Me.rbA5m = New System.Windows.Forms.RadioButton()
        Me.rbA4 = New System.Windows.Forms.RadioButton()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOdznaciSve = New System.Windows.Forms.Button()
        Me.btnOznaciSve = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDolje = New System.Windows.Forms.Button()
        Me.btnGore = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbVrsta.SuspendLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.btnIspis)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.gbVrsta)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox5.Controls.Add(Me.rbCjenikAktivni)
        Me.GroupBox5.Controls.Add(Me.rbCjenikPrpirema)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbCjenikAktivni
        '
        resources.ApplyResources(Me.rbCjenikAktivni, "rbCjenikAktivni")
        Me.rbCjenikAktivni.Checked = True
        Me.rbCjenikAktivni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikAktivni.ForeColor = System.Drawing.Color.White
        Me.rbCjenikAktivni.Name = "rbCjenikAktivni"
        Me.rbCjenikAktivni.TabStop = True
        Me.rbCjenikAktivni.UseVisualStyleBackColor = True
        '
        'rbCjenikPrpirema
        '
        resources.ApplyResources(Me.rbCjenikPrpirema, "rbCjenikPrpirema")
        Me.rbCjenikPrpirema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikPrpirema.ForeColor = System.Drawing.Color.White
        Me.rbCjenikPrpirema.Name = "rbCjenikPrpirema"
        Me.rbCjenikPrpirema.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbSortDefinirano)
        Me.GroupBox4.Controls.Add(Me.rbSortBrojOdjela)
        Me.GroupBox4.Controls.Add(Me.rbSortNazivOdjela)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rbSortDefinirano
        '
        resources.ApplyResources(Me.rbSortDefinirano, "rbSortDefinirano")
        Me.rbSortDefinirano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortDefinirano.ForeColor = System.Drawing.Color.White
        Me.rbSortDefinirano.Name = "rbSortDefinirano"
        Me.rbSortDefinirano.UseVisualStyleBackColor = True
        '
        'rbSortBrojOdjela
        '
        resources.ApplyResources(Me.rbSortBrojOdjela, "rbSortBrojOdjela")
        Me.rbSortBrojOdjela.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortBrojOdjela.ForeColor = System.Drawing.Color.White
        Me.rbSortBrojOdjela.Name = "rbSortBrojOdjela"
        Me.rbSortBrojOdjela.UseVisualStyleBackColor = True
        '
        'rbSortNazivOdjela
        '
        resources.ApplyResources(Me.rbSortNazivOdjela, "rbSortNazivOdjela")
        Me.rbSortNazivOdjela.Checked = True
        Me.rbSortNazivOdjela.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortNazivOdjela.ForeColor = System.Drawing.Color.White
        Me.rbSortNazivOdjela.Name = "rbSortNazivOdjela"
        Me.rbSortNazivOdjela.TabStop = True
        Me.rbSortNazivOdjela.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbMPC5)
        Me.GroupBox3.Controls.Add(Me.rbMPC4)
        Me.GroupBox3.Controls.Add(Me.rbMPC3)
        Me.GroupBox3.Controls.Add(Me.rbMPC2)
        Me.GroupBox3.Controls.Add(Me.rbMPC1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rbMPC5
        '
        resources.ApplyResources(Me.rbMPC5, "rbMPC5")
        Me.rbMPC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMPC5.ForeColor = System.Drawing.Color.White
        Me.rbMPC5.Name = "rbMPC5"
        Me.rbMPC5.UseVisualStyleBackColor = True
        '
        'rbMPC4
        '
        resources.ApplyResources(Me.rbMPC4, "rbMPC4")
        Me.rbMPC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMPC4.ForeColor = System.Drawing.Color.White
        Me.rbMPC4.Name = "rbMPC4"
        Me.rbMPC4.UseVisualStyleBackColor = True
        '
        'rbMPC3
        '
        resources.ApplyResources(Me.rbMPC3, "rbMPC3")
        Me.rbMPC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMPC3.ForeColor = System.Drawing.Color.White
        Me.rbMPC3.Name = "rbMPC3"
        Me.rbMPC3.UseVisualStyleBackColor = True
        '
        'rbMPC2
        '
        resources.ApplyResources(Me.rbMPC2, "rbMPC2")
        Me.rbMPC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMPC2.ForeColor = System.Drawing.Color.White
        Me.rbMPC2.Name = "rbMPC2"
        Me.rbMPC2.UseVisualStyleBackColor = True
        '
        'rbMPC1
        '
        resources.ApplyResources(Me.rbMPC1, "rbMPC1")
        Me.rbMPC1.Checked = True
        Me.rbMPC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMPC1.ForeColor = System.Drawing.Color.White
        Me.rbMPC1.Name = "rbMPC1"
        Me.rbMPC1.TabStop = True
        Me.rbMPC1.UseVisualStyleBackColor = True
        '
        'gbVrsta
        '
        Me.gbVrsta.Controls.Add(Me.Label3)
        Me.gbVrsta.Controls.Add(Me.nudFontSize)
        Me.gbVrsta.Controls.Add(Me.rbA6)
        Me.gbVrsta.Controls.Add(Me.rbA5v)
        Me.gbVrsta.Controls.Add(Me.rbA5m)
        Me.gbVrsta.Controls.Add(Me.rbA4)
        Me.gbVrsta.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbVrsta, "gbVrsta")
        Me.gbVrsta.Name = "gbVrsta"
        Me.gbVrsta.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'nudFontSize
        '
        Me.nudFontSize.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudFontSize, "nudFontSize")
        Me.nudFontSize.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFontSize.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'rbA6
        '
        resources.ApplyResources(Me.rbA6, "rbA6")
        Me.rbA6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbA6.ForeColor = System.Drawing.Color.White
        Me.rbA6.Name = "rbA6"
        Me.rbA6.UseVisualStyleBackColor = True
        '
        'rbA5v
        '
        resources.ApplyResources(Me.rbA5v, "rbA5v")
        Me.rbA5v.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbA5v.ForeColor = System.Drawing.Color.White
        Me.rbA5v.Name = "rbA5v"
        Me.rbA5v.UseVisualStyleBackColor = True
        '
        'rbA5m
        '
        resources.ApplyResources(Me.rbA5m, "rbA5m")
        Me.rbA5m.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbA5m.ForeColor = System.Drawing.Color.White
        Me.rbA5m.Name = "rbA5m"
        Me.rbA5m.UseVisualStyleBackColor = True
        '
        'rbA4
        '
        resources.ApplyResources(Me.rbA4, "rbA4")
        Me.rbA4.Checked = True
        Me.rbA4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbA4.ForeColor = System.Drawing.Color.White
        Me.rbA4.Name = "rbA4"
        Me.rbA4.TabStop = True
        Me.rbA4.UseVisualStyleBackColor = True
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
        'btnOdznaciSve
        '
        Me.btnOdznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdznaciSve.Image = My.Resources.Resources.remove_file
        resources.ApplyResources(Me.btnOdznaciSve, "btnOdznaciSve")
        Me.btnOdznaciSve.Name = "btnOdznaciSve"
        Me.btnOdznaciSve.TabStop = False
        Me.btnOdznaciSve.UseVisualStyleBackColor = True
        '
        'btnOznaciSve
        '
        Me.btnOznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOznaciSve.Image = My.Resources.Resources.first_page
        resources.ApplyResources(Me.btnOznaciSve, "btnOznaciSve")
        Me.btnOznaciSve.Name = "btnOznaciSve"
        Me.btnOznaciSve.TabStop = False
        Me.btnOznaciSve.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.ID, Me.Naziv, Me.RB, Me.mID})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
        '
        'Odabir
        '
        Me.Odabir.DataPropertyName = "Odabir"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.NullValue = False
        Me.Odabir.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.RB.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        Me.RB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'mID
        '
        Me.mID.DataPropertyName = "mID"
        resources.ApplyResources(Me.mID, "mID")
        Me.mID.Name = "mID"
        Me.mID.ReadOnly = True
        Me.mID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnDolje
        '
        Me.btnDolje.Image = My.Resources.Resources.down_32x32
        resources.ApplyResources(Me.btnDolje, "btnDolje")
        Me.btnDolje.Name = "btnDolje"
        Me.btnDolje.UseVisualStyleBackColor = True
        '
        'btnGore
        '
        Me.btnGore.Image = My.Resources.Resources.up_32x32
        resources.ApplyResources(Me.btnGore, "btnGore")
        Me.btnGore.Name = "btnGore"
        Me.btnGore.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'frmIspisCjenikaUGO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnDolje)
        Me.Controls.Add(Me.btnGore)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnOdznaciSve)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOznaciSve)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmIspisCjenikaUGO"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbVrsta.ResumeLayout(False)
        Me.gbVrsta.PerformLayout()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbVrsta As System.Windows.Forms.GroupBox
    Friend WithEvents rbA6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbA5v As System.Windows.Forms.RadioButton
    Friend WithEvents rbA5m As System.Windows.Forms.RadioButton
    Friend WithEvents rbA4 As System.Windows.Forms.RadioButton
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSortBrojOdjela As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortNazivOdjela As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMPC5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMPC4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMPC3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMPC2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMPC1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOdznaciSve As System.Windows.Forms.Button
    Friend WithEvents btnOznaciSve As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCjenikAktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbCjenikPrpirema As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbSortDefinirano As System.Windows.Forms.RadioButton
    Friend WithEvents btnDolje As System.Windows.Forms.Button
    Friend WithEvents btnGore As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
