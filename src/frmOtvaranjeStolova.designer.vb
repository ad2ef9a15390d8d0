<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtvaranjeStolova
    Inherits DevExpress.XtraEditors.XtraForm

    'XtraForm overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtvaranjeStolova))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.dgvPredefPoruke = New System.Windows.Forms.DataGridView()
        Me.IDPredef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivPredef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrinterPredef = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.BrStavkePredef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbPredef = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbArtikli = New System.Windows.Forms.GroupBox()
        Me.dgvArtikli = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrinterArtikla = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.BrStavkeArtikli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDodajArtikl = New System.Windows.Forms.Button()
        Me.btnDodajPredef = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPredefPoruke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPredef.SuspendLayout()
        Me.gbArtikli.SuspendLayout()
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle8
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
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
        '
        'dgvPredefPoruke
        '
        Me.dgvPredefPoruke.AllowUserToAddRows = False
        Me.dgvPredefPoruke.AllowUserToDeleteRows = False
        Me.dgvPredefPoruke.AllowUserToResizeColumns = False
        Me.dgvPredefPoruke.AllowUserToResizeRows = False
        Me.dgvPredefPoruke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPredefPoruke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPredefPoruke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPredef, Me.NazivPredef, Me.PrinterPredef, Me.BrStavkePredef})
        Me.dgvPredefPoruke.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPredefPoruke.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvPredefPoruke, "dgvPredefPoruke")
        Me.dgvPredefPoruke.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPredefPoruke.Name = "dgvPredefPoruke"
        Me.dgvPredefPoruke.ReadOnly = True
        Me.dgvPredefPoruke.RowHeadersVisible = False
        Me.dgvPredefPoruke.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPredefPoruke.TabStop = False
        '
        'IDPredef
        '
        Me.IDPredef.DataPropertyName = "IDPredef"
        resources.ApplyResources(Me.IDPredef, "IDPredef")
        Me.IDPredef.Name = "IDPredef"
        Me.IDPredef.ReadOnly = True
        Me.IDPredef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivPredef
        '
        Me.NazivPredef.DataPropertyName = "NazivPredef"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPredef.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivPredef, "NazivPredef")
        Me.NazivPredef.Name = "NazivPredef"
        Me.NazivPredef.ReadOnly = True
        Me.NazivPredef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PrinterPredef
        '
        Me.PrinterPredef.DataPropertyName = "PrinterPredef"
        resources.ApplyResources(Me.PrinterPredef, "PrinterPredef")
        Me.PrinterPredef.Name = "PrinterPredef"
        Me.PrinterPredef.ReadOnly = True
        Me.PrinterPredef.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrinterPredef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'BrStavkePredef
        '
        Me.BrStavkePredef.DataPropertyName = "BrStavkePredef"
        resources.ApplyResources(Me.BrStavkePredef, "BrStavkePredef")
        Me.BrStavkePredef.Name = "BrStavkePredef"
        Me.BrStavkePredef.ReadOnly = True
        '
        'gbPredef
        '
        Me.gbPredef.Controls.Add(Me.dgvPredefPoruke)
        Me.gbPredef.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.gbPredef, "gbPredef")
        Me.gbPredef.Name = "gbPredef"
        Me.gbPredef.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'gbArtikli
        '
        Me.gbArtikli.Controls.Add(Me.dgvArtikli)
        Me.gbArtikli.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.gbArtikli, "gbArtikli")
        Me.gbArtikli.Name = "gbArtikli"
        Me.gbArtikli.TabStop = False
        '
        'dgvArtikli
        '
        Me.dgvArtikli.AllowUserToAddRows = False
        Me.dgvArtikli.AllowUserToDeleteRows = False
        Me.dgvArtikli.AllowUserToResizeColumns = False
        Me.dgvArtikli.AllowUserToResizeRows = False
        Me.dgvArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.NazivArtikla, Me.PrinterArtikla, Me.BrStavkeArtikli})
        Me.dgvArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArtikli.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvArtikli, "dgvArtikli")
        Me.dgvArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvArtikli.Name = "dgvArtikli"
        Me.dgvArtikli.ReadOnly = True
        Me.dgvArtikli.RowHeadersVisible = False
        Me.dgvArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArtikli.TabStop = False
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        Me.IDArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        Me.NazivArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PrinterArtikla
        '
        Me.PrinterArtikla.DataPropertyName = "PrinterArtikla"
        resources.ApplyResources(Me.PrinterArtikla, "PrinterArtikla")
        Me.PrinterArtikla.Name = "PrinterArtikla"
        Me.PrinterArtikla.ReadOnly = True
        '
        'BrStavkeArtikli
        '
        Me.BrStavkeArtikli.DataPropertyName = "BrStavkeArtikli"
        resources.ApplyResources(Me.BrStavkeArtikli, "BrStavkeArtikli")
        Me.BrStavkeArtikli.Name = "BrStavkeArtikli"
        Me.BrStavkeArtikli.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'btnDodajArtikl
        '
        Me.btnDodajArtikl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDodajArtikl.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDodajArtikl, "btnDodajArtikl")
        Me.btnDodajArtikl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDodajArtikl.Image = My.Resources.Resources.add_database_32x321
        Me.btnDodajArtikl.Name = "btnDodajArtikl"
        Me.btnDodajArtikl.TabStop = False
        Me.btnDodajArtikl.UseVisualStyleBackColor = True
        '
        'btnDodajPredef
        '
        Me.btnDodajPredef.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDodajPredef.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDodajPredef, "btnDodajPredef")
        Me.btnDodajPredef.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDodajPredef.Image = My.Resources.Resources.add_database_32x32
        Me.btnDodajPredef.Name = "btnDodajPredef"
        Me.btnDodajPredef.TabStop = False
        Me.btnDodajPredef.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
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
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'frmOtvaranjeStolova
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDodajArtikl)
        Me.Controls.Add(Me.btnDodajPredef)
        Me.Controls.Add(Me.gbArtikli)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.gbPredef)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNaziv)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOtvaranjeStolova"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPredefPoruke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPredef.ResumeLayout(False)
        Me.gbPredef.PerformLayout()
        Me.gbArtikli.ResumeLayout(False)
        Me.gbArtikli.PerformLayout()
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvPredefPoruke As System.Windows.Forms.DataGridView
    Friend WithEvents gbPredef As System.Windows.Forms.GroupBox
    Friend WithEvents gbArtikli As System.Windows.Forms.GroupBox
    Friend WithEvents dgvArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDodajPredef As System.Windows.Forms.Button
    Friend WithEvents btnDodajArtikl As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IDPredef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPredef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrinterPredef As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents BrStavkePredef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrinterArtikla As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents BrStavkeArtikli As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
