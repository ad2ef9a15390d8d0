<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledi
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledi))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvGrupePregleda = New System.Windows.Forms.DataGridView()
        Me.IDGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnNoviUnosGrupe = New System.Windows.Forms.Button()
        Me.btnBrisiGrupu = New System.Windows.Forms.Button()
        Me.btnSpremiGrupu = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNazivGrupe = New System.Windows.Forms.TextBox()
        Me.nudIDGrupe = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvPregledi = New System.Windows.Forms.DataGridView()
        Me.OdabirPregledi = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvOper = New System.Windows.Forms.DataGridView()
        Me.OdabirOper = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDOper = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImeOperatera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOznaci = New System.Windows.Forms.Button()
        Me.btnOdznaci = New System.Windows.Forms.Button()
        Me.btnOdznaciOper = New System.Windows.Forms.Button()
        Me.btnOznaciOper = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvGrupePregleda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudIDGrupe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPregledi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvOper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvGrupePregleda)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvGrupePregleda
        '
        Me.dgvGrupePregleda.AllowUserToAddRows = False
        Me.dgvGrupePregleda.AllowUserToDeleteRows = False
        Me.dgvGrupePregleda.AllowUserToResizeColumns = False
        Me.dgvGrupePregleda.AllowUserToResizeRows = False
        Me.dgvGrupePregleda.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGrupePregleda.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGrupePregleda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupePregleda.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupe, Me.NazivGrupe})
        Me.dgvGrupePregleda.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGrupePregleda.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvGrupePregleda, "dgvGrupePregleda")
        Me.dgvGrupePregleda.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvGrupePregleda.MultiSelect = False
        Me.dgvGrupePregleda.Name = "dgvGrupePregleda"
        Me.dgvGrupePregleda.ReadOnly = True
        Me.dgvGrupePregleda.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvGrupePregleda.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGrupePregleda.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGrupePregleda.TabStop = False
        '
        'IDGrupe
        '
        Me.IDGrupe.DataPropertyName = "IDGrupe"
        resources.ApplyResources(Me.IDGrupe, "IDGrupe")
        Me.IDGrupe.Name = "IDGrupe"
        Me.IDGrupe.ReadOnly = True
        Me.IDGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        Me.NazivGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnNoviUnosGrupe)
        Me.Panel1.Controls.Add(Me.btnBrisiGrupu)
        Me.Panel1.Controls.Add(Me.btnSpremiGrupu)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtNazivGrupe)
        Me.Panel1.Controls.Add(Me.nudIDGrupe)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnNoviUnosGrupe
        '
        Me.btnNoviUnosGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosGrupe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosGrupe.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnosGrupe, "btnNoviUnosGrupe")
        Me.btnNoviUnosGrupe.Name = "btnNoviUnosGrupe"
        Me.btnNoviUnosGrupe.UseVisualStyleBackColor = True
        '
        'btnBrisiGrupu
        '
        Me.btnBrisiGrupu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiGrupu.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisiGrupu, "btnBrisiGrupu")
        Me.btnBrisiGrupu.Name = "btnBrisiGrupu"
        Me.btnBrisiGrupu.UseVisualStyleBackColor = True
        '
        'btnSpremiGrupu
        '
        Me.btnSpremiGrupu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiGrupu.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremiGrupu.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremiGrupu, "btnSpremiGrupu")
        Me.btnSpremiGrupu.Name = "btnSpremiGrupu"
        Me.btnSpremiGrupu.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtNazivGrupe
        '
        resources.ApplyResources(Me.txtNazivGrupe, "txtNazivGrupe")
        Me.txtNazivGrupe.Name = "txtNazivGrupe"
        '
        'nudIDGrupe
        '
        resources.ApplyResources(Me.nudIDGrupe, "nudIDGrupe")
        Me.nudIDGrupe.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDGrupe.Name = "nudIDGrupe"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgvPregledi)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvPregledi
        '
        Me.dgvPregledi.AllowUserToAddRows = False
        Me.dgvPregledi.AllowUserToDeleteRows = False
        Me.dgvPregledi.AllowUserToResizeColumns = False
        Me.dgvPregledi.AllowUserToResizeRows = False
        Me.dgvPregledi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPregledi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirPregledi, Me.ID, Me.Naziv})
        Me.dgvPregledi.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledi.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvPregledi, "dgvPregledi")
        Me.dgvPregledi.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledi.Name = "dgvPregledi"
        Me.dgvPregledi.ReadOnly = True
        Me.dgvPregledi.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledi.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPregledi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledi.TabStop = False
        '
        'OdabirPregledi
        '
        Me.OdabirPregledi.DataPropertyName = "OdabirPregledi"
        resources.ApplyResources(Me.OdabirPregledi, "OdabirPregledi")
        Me.OdabirPregledi.Name = "OdabirPregledi"
        Me.OdabirPregledi.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvOper)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvOper
        '
        Me.dgvOper.AllowUserToAddRows = False
        Me.dgvOper.AllowUserToDeleteRows = False
        Me.dgvOper.AllowUserToResizeColumns = False
        Me.dgvOper.AllowUserToResizeRows = False
        Me.dgvOper.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOper.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvOper.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOper.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirOper, Me.IDOper, Me.ImeOperatera})
        Me.dgvOper.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOper.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.dgvOper, "dgvOper")
        Me.dgvOper.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOper.Name = "dgvOper"
        Me.dgvOper.ReadOnly = True
        Me.dgvOper.RowHeadersVisible = False
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOper.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvOper.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOper.TabStop = False
        '
        'OdabirOper
        '
        Me.OdabirOper.DataPropertyName = "OdabirOper"
        resources.ApplyResources(Me.OdabirOper, "OdabirOper")
        Me.OdabirOper.Name = "OdabirOper"
        Me.OdabirOper.ReadOnly = True
        '
        'IDOper
        '
        Me.IDOper.DataPropertyName = "IDOper"
        resources.ApplyResources(Me.IDOper, "IDOper")
        Me.IDOper.Name = "IDOper"
        Me.IDOper.ReadOnly = True
        Me.IDOper.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ImeOperatera
        '
        Me.ImeOperatera.DataPropertyName = "ImeOperatera"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ImeOperatera.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.ImeOperatera, "ImeOperatera")
        Me.ImeOperatera.Name = "ImeOperatera"
        Me.ImeOperatera.ReadOnly = True
        Me.ImeOperatera.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnOznaci
        '
        Me.btnOznaci.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOznaci, "btnOznaci")
        Me.btnOznaci.Name = "btnOznaci"
        Me.btnOznaci.UseVisualStyleBackColor = True
        '
        'btnOdznaci
        '
        Me.btnOdznaci.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdznaci, "btnOdznaci")
        Me.btnOdznaci.Name = "btnOdznaci"
        Me.btnOdznaci.UseVisualStyleBackColor = True
        '
        'btnOdznaciOper
        '
        Me.btnOdznaciOper.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdznaciOper, "btnOdznaciOper")
        Me.btnOdznaciOper.Name = "btnOdznaciOper"
        Me.btnOdznaciOper.UseVisualStyleBackColor = True
        '
        'btnOznaciOper
        '
        Me.btnOznaciOper.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOznaciOper, "btnOznaciOper")
        Me.btnOznaciOper.Name = "btnOznaciOper"
        Me.btnOznaciOper.UseVisualStyleBackColor = True
        '
        'frmPregledi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnOdznaciOper)
        Me.Controls.Add(Me.btnOznaciOper)
        Me.Controls.Add(Me.btnOdznaci)
        Me.Controls.Add(Me.btnOznaci)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPregledi"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvGrupePregleda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudIDGrupe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPregledi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvOper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvGrupePregleda As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregledi As System.Windows.Forms.DataGridView
    Friend WithEvents dgvOper As System.Windows.Forms.DataGridView
    Friend WithEvents nudIDGrupe As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnBrisiGrupu As System.Windows.Forms.Button
    Friend WithEvents btnSpremiGrupu As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNazivGrupe As System.Windows.Forms.TextBox
    Friend WithEvents btnNoviUnosGrupe As System.Windows.Forms.Button
    Friend WithEvents IDGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdabirPregledi As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdabirOper As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDOper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImeOperatera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOznaci As System.Windows.Forms.Button
    Friend WithEvents btnOdznaci As System.Windows.Forms.Button
    Friend WithEvents btnOdznaciOper As System.Windows.Forms.Button
    Friend WithEvents btnOznaciOper As System.Windows.Forms.Button
End Class
