<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStanjeSankovaZbirno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStanjeSankovaZbirno))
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.chk0 = New System.Windows.Forms.CheckBox()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.cbo5 = New System.Windows.Forms.ComboBox()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.cbo4 = New System.Windows.Forms.ComboBox()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.cbo3 = New System.Windows.Forms.ComboBox()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.cbo2 = New System.Windows.Forms.ComboBox()
        Me.cbo1 = New System.Windows.Forms.ComboBox()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.cboSank0 = New System.Windows.Forms.ComboBox()
        Me.lblStanje0 = New System.Windows.Forms.Label()
        Me.btnPrikaziSankove = New System.Windows.Forms.Button()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.IDOdjela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OdjelNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stanje5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        Me.GroupBox1.Controls.Add(Me.chk5)
        Me.GroupBox1.Controls.Add(Me.chk4)
        Me.GroupBox1.Controls.Add(Me.chk3)
        Me.GroupBox1.Controls.Add(Me.chk2)
        Me.GroupBox1.Controls.Add(Me.chk1)
        Me.GroupBox1.Controls.Add(Me.chk0)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbl2)
        Me.GroupBox1.Controls.Add(Me.cbo5)
        Me.GroupBox1.Controls.Add(Me.lbl5)
        Me.GroupBox1.Controls.Add(Me.cbo4)
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Controls.Add(Me.cbo3)
        Me.GroupBox1.Controls.Add(Me.lbl3)
        Me.GroupBox1.Controls.Add(Me.cbo2)
        Me.GroupBox1.Controls.Add(Me.cbo1)
        Me.GroupBox1.Controls.Add(Me.lbl1)
        Me.GroupBox1.Controls.Add(Me.cboSank0)
        Me.GroupBox1.Controls.Add(Me.lblStanje0)
        Me.GroupBox1.Controls.Add(Me.btnPrikaziSankove)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chk5
        '
        resources.ApplyResources(Me.chk5, "chk5")
        Me.chk5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk5.Name = "chk5"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk4
        '
        resources.ApplyResources(Me.chk4, "chk4")
        Me.chk4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk4.Name = "chk4"
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        resources.ApplyResources(Me.chk3, "chk3")
        Me.chk3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk3.Name = "chk3"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        resources.ApplyResources(Me.chk2, "chk2")
        Me.chk2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk2.Name = "chk2"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk1
        '
        resources.ApplyResources(Me.chk1, "chk1")
        Me.chk1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk1.Name = "chk1"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'chk0
        '
        resources.ApplyResources(Me.chk0, "chk0")
        Me.chk0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk0.Name = "chk0"
        Me.chk0.UseVisualStyleBackColor = True
        '
        'nudGodina
        '
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2013, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2013, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'lbl2
        '
        Me.lbl2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl2, "lbl2")
        Me.lbl2.Name = "lbl2"
        '
        'cbo5
        '
        Me.cbo5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo5, "cbo5")
        Me.cbo5.FormattingEnabled = True
        Me.cbo5.Name = "cbo5"
        '
        'lbl5
        '
        Me.lbl5.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl5, "lbl5")
        Me.lbl5.Name = "lbl5"
        '
        'cbo4
        '
        Me.cbo4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo4, "cbo4")
        Me.cbo4.FormattingEnabled = True
        Me.cbo4.Name = "cbo4"
        '
        'lbl4
        '
        Me.lbl4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl4, "lbl4")
        Me.lbl4.Name = "lbl4"
        '
        'cbo3
        '
        Me.cbo3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo3, "cbo3")
        Me.cbo3.FormattingEnabled = True
        Me.cbo3.Name = "cbo3"
        '
        'lbl3
        '
        Me.lbl3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl3, "lbl3")
        Me.lbl3.Name = "lbl3"
        '
        'cbo2
        '
        Me.cbo2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo2, "cbo2")
        Me.cbo2.FormattingEnabled = True
        Me.cbo2.Name = "cbo2"
        '
        'cbo1
        '
        Me.cbo1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo1, "cbo1")
        Me.cbo1.FormattingEnabled = True
        Me.cbo1.Name = "cbo1"
        '
        'lbl1
        '
        Me.lbl1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lbl1, "lbl1")
        Me.lbl1.Name = "lbl1"
        '
        'cboSank0
        '
        Me.cboSank0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSank0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSank0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSank0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSank0, "cboSank0")
        Me.cboSank0.FormattingEnabled = True
        Me.cboSank0.Name = "cboSank0"
        '
        'lblStanje0
        '
        resources.ApplyResources(Me.lblStanje0, "lblStanje0")
        Me.lblStanje0.ForeColor = System.Drawing.Color.White
        Me.lblStanje0.Name = "lblStanje0"
        '
        'btnPrikaziSankove
        '
        Me.btnPrikaziSankove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikaziSankove.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnPrikaziSankove, "btnPrikaziSankove")
        Me.btnPrikaziSankove.Name = "btnPrikaziSankove"
        Me.btnPrikaziSankove.UseVisualStyleBackColor = True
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
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDOdjela, Me.OdjelNaziv, Me.IDArtikla, Me.Naziv, Me.Stanje0, Me.Stanje1, Me.Stanje2, Me.Stanje3, Me.Stanje4, Me.Stanje5, Me.Uk})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 19
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
        '
        'IDOdjela
        '
        Me.IDOdjela.DataPropertyName = "IDOdjela"
        resources.ApplyResources(Me.IDOdjela, "IDOdjela")
        Me.IDOdjela.Name = "IDOdjela"
        Me.IDOdjela.ReadOnly = True
        Me.IDOdjela.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OdjelNaziv
        '
        Me.OdjelNaziv.DataPropertyName = "OdjelNaziv"
        resources.ApplyResources(Me.OdjelNaziv, "OdjelNaziv")
        Me.OdjelNaziv.Name = "OdjelNaziv"
        Me.OdjelNaziv.ReadOnly = True
        Me.OdjelNaziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        Me.IDArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje0
        '
        Me.Stanje0.DataPropertyName = "Stanje0"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Stanje0.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Stanje0, "Stanje0")
        Me.Stanje0.Name = "Stanje0"
        Me.Stanje0.ReadOnly = True
        Me.Stanje0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje1
        '
        Me.Stanje1.DataPropertyName = "Stanje1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        DataGridViewCellStyle5.NullValue = "0"
        Me.Stanje1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Stanje1, "Stanje1")
        Me.Stanje1.Name = "Stanje1"
        Me.Stanje1.ReadOnly = True
        Me.Stanje1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje2
        '
        Me.Stanje2.DataPropertyName = "Stanje2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Stanje2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Stanje2, "Stanje2")
        Me.Stanje2.Name = "Stanje2"
        Me.Stanje2.ReadOnly = True
        Me.Stanje2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje3
        '
        Me.Stanje3.DataPropertyName = "Stanje3"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Stanje3.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Stanje3, "Stanje3")
        Me.Stanje3.Name = "Stanje3"
        Me.Stanje3.ReadOnly = True
        Me.Stanje3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje4
        '
        Me.Stanje4.DataPropertyName = "Stanje4"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = "0"
        Me.Stanje4.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Stanje4, "Stanje4")
        Me.Stanje4.Name = "Stanje4"
        Me.Stanje4.ReadOnly = True
        Me.Stanje4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Stanje5
        '
        Me.Stanje5.DataPropertyName = "Stanje5"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Stanje5.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Stanje5, "Stanje5")
        Me.Stanje5.Name = "Stanje5"
        Me.Stanje5.ReadOnly = True
        Me.Stanje5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Uk
        '
        Me.Uk.DataPropertyName = "Uk"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N3"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Uk.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Uk, "Uk")
        Me.Uk.Name = "Uk"
        Me.Uk.ReadOnly = True
        Me.Uk.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmStanjeSankovaZbirno
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmStanjeSankovaZbirno"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrikaziSankove As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo5 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents cbo4 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents cbo3 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents cbo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents cboSank0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblStanje0 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk0 As System.Windows.Forms.CheckBox
    Friend WithEvents IDOdjela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdjelNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uk As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
