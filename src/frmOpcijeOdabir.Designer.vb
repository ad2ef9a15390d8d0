<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcijeOdabir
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpcijeOdabir))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvOpcije = New System.Windows.Forms.DataGridView
        Me.IDGrupeOpcija = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDOpcije = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivOpcije = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.OpcijeGastroArtikalaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvGrupe = New System.Windows.Forms.DataGridView
        Me.IDGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GrupeOpcijaGastroArtikalaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnOdaberi = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvOpcije, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OpcijeGastroArtikalaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvGrupe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrupeOpcijaGastroArtikalaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvOpcije)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvOpcije
        '
        Me.dgvOpcije.AllowUserToAddRows = False
        Me.dgvOpcije.AllowUserToDeleteRows = False
        Me.dgvOpcije.AllowUserToResizeColumns = False
        Me.dgvOpcije.AllowUserToResizeRows = False
        Me.dgvOpcije.AutoGenerateColumns = False
        Me.dgvOpcije.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOpcije.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOpcije.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupeOpcija, Me.IDOpcije, Me.NazivOpcije, Me.Aktivno})
        Me.dgvOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOpcije.DataSource = Me.OpcijeGastroArtikalaBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOpcije.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvOpcije, "dgvOpcije")
        Me.dgvOpcije.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOpcije.MultiSelect = False
        Me.dgvOpcije.Name = "dgvOpcije"
        Me.dgvOpcije.ReadOnly = True
        Me.dgvOpcije.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOpcije.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvOpcije.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOpcije.TabStop = False
        '
        'IDGrupeOpcija
        '
        Me.IDGrupeOpcija.DataPropertyName = "IDGrupe"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDGrupeOpcija.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.IDGrupeOpcija, "IDGrupeOpcija")
        Me.IDGrupeOpcija.Name = "IDGrupeOpcija"
        Me.IDGrupeOpcija.ReadOnly = True
        '
        'IDOpcije
        '
        Me.IDOpcije.DataPropertyName = "IDOpcije"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDOpcije.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.IDOpcije, "IDOpcije")
        Me.IDOpcije.Name = "IDOpcije"
        Me.IDOpcije.ReadOnly = True
        '
        'NazivOpcije
        '
        Me.NazivOpcije.DataPropertyName = "NazivOpcije"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivOpcije.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NazivOpcije, "NazivOpcije")
        Me.NazivOpcije.Name = "NazivOpcije"
        Me.NazivOpcije.ReadOnly = True
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'OpcijeGastroArtikalaBindingSource
        '
        Me.OpcijeGastroArtikalaBindingSource.DataMember = "OpcijeGastroArtikala"
        Me.OpcijeGastroArtikalaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgvGrupe)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvGrupe
        '
        Me.dgvGrupe.AllowUserToAddRows = False
        Me.dgvGrupe.AllowUserToDeleteRows = False
        Me.dgvGrupe.AllowUserToResizeColumns = False
        Me.dgvGrupe.AllowUserToResizeRows = False
        Me.dgvGrupe.AutoGenerateColumns = False
        Me.dgvGrupe.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvGrupe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupe, Me.NazivGrupe})
        Me.dgvGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvGrupe.DataSource = Me.GrupeOpcijaGastroArtikalaBindingSource
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGrupe.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvGrupe, "dgvGrupe")
        Me.dgvGrupe.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvGrupe.MultiSelect = False
        Me.dgvGrupe.Name = "dgvGrupe"
        Me.dgvGrupe.ReadOnly = True
        Me.dgvGrupe.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvGrupe.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvGrupe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGrupe.TabStop = False
        '
        'IDGrupe
        '
        Me.IDGrupe.DataPropertyName = "IDGrupe"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDGrupe.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.IDGrupe, "IDGrupe")
        Me.IDGrupe.Name = "IDGrupe"
        Me.IDGrupe.ReadOnly = True
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        '
        'GrupeOpcijaGastroArtikalaBindingSource
        '
        Me.GrupeOpcijaGastroArtikalaBindingSource.DataMember = "GrupeOpcijaGastroArtikala"
        Me.GrupeOpcijaGastroArtikalaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnOdaberi)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = My.Resources.Resources.options_32x32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'frmOpcijeOdabir
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOpcijeOdabir"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvOpcije, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OpcijeGastroArtikalaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvGrupe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrupeOpcijaGastroArtikalaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvGrupe As System.Windows.Forms.DataGridView
    Friend WithEvents GrupeOpcijaGastroArtikalaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents dgvOpcije As System.Windows.Forms.DataGridView
    Friend WithEvents OpcijeGastroArtikalaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents IDGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDGrupeOpcija As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDOpcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivOpcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivno As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
