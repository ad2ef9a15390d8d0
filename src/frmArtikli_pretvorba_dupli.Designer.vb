<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikli_pretvorba_dupli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikli_pretvorba_dupli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvDupliArtikli = New System.Windows.Forms.DataGridView()
        Me.IDArtiklaUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EANArtiklaUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtiklaUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Veza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EANArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvDupliArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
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
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvDupliArtikli)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvDupliArtikli
        '
        Me.dgvDupliArtikli.AllowUserToAddRows = False
        Me.dgvDupliArtikli.AllowUserToDeleteRows = False
        Me.dgvDupliArtikli.AllowUserToResizeColumns = False
        Me.dgvDupliArtikli.AllowUserToResizeRows = False
        Me.dgvDupliArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDupliArtikli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDupliArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDupliArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtiklaUlaz, Me.EANArtiklaUlaz, Me.NazivArtiklaUlaz, Me.Veza, Me.IDArtikla, Me.EANArtikla, Me.NazivArtikla})
        Me.dgvDupliArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDupliArtikli.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvDupliArtikli, "dgvDupliArtikli")
        Me.dgvDupliArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvDupliArtikli.MultiSelect = False
        Me.dgvDupliArtikli.Name = "dgvDupliArtikli"
        Me.dgvDupliArtikli.ReadOnly = True
        Me.dgvDupliArtikli.RowHeadersVisible = False
        Me.dgvDupliArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDArtiklaUlaz
        '
        Me.IDArtiklaUlaz.DataPropertyName = "IDArtiklaUlaz"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDArtiklaUlaz.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.IDArtiklaUlaz, "IDArtiklaUlaz")
        Me.IDArtiklaUlaz.Name = "IDArtiklaUlaz"
        Me.IDArtiklaUlaz.ReadOnly = True
        Me.IDArtiklaUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EANArtiklaUlaz
        '
        Me.EANArtiklaUlaz.DataPropertyName = "EANArtiklaUlaz"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EANArtiklaUlaz.DefaultCellStyle = DataGridViewCellStyle3
        Me.EANArtiklaUlaz.FillWeight = 120.0!
        resources.ApplyResources(Me.EANArtiklaUlaz, "EANArtiklaUlaz")
        Me.EANArtiklaUlaz.Name = "EANArtiklaUlaz"
        Me.EANArtiklaUlaz.ReadOnly = True
        Me.EANArtiklaUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtiklaUlaz
        '
        Me.NazivArtiklaUlaz.DataPropertyName = "NazivArtiklaUlaz"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtiklaUlaz.DefaultCellStyle = DataGridViewCellStyle4
        Me.NazivArtiklaUlaz.FillWeight = 200.0!
        resources.ApplyResources(Me.NazivArtiklaUlaz, "NazivArtiklaUlaz")
        Me.NazivArtiklaUlaz.Name = "NazivArtiklaUlaz"
        Me.NazivArtiklaUlaz.ReadOnly = True
        Me.NazivArtiklaUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Veza
        '
        Me.Veza.DataPropertyName = "Veza"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "je vezan na"
        Me.Veza.DefaultCellStyle = DataGridViewCellStyle5
        Me.Veza.FillWeight = 80.0!
        resources.ApplyResources(Me.Veza, "Veza")
        Me.Veza.Name = "Veza"
        Me.Veza.ReadOnly = True
        Me.Veza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDArtikla.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        Me.IDArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EANArtikla
        '
        Me.EANArtikla.DataPropertyName = "EANArtikla"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EANArtikla.DefaultCellStyle = DataGridViewCellStyle8
        Me.EANArtikla.FillWeight = 120.0!
        resources.ApplyResources(Me.EANArtikla, "EANArtikla")
        Me.EANArtikla.Name = "EANArtikla"
        Me.EANArtikla.ReadOnly = True
        Me.EANArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle9
        Me.NazivArtikla.FillWeight = 200.0!
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        Me.NazivArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmArtikli_pretvorba_dupli
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmArtikli_pretvorba_dupli"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvDupliArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDupliArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents IDArtiklaUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EANArtiklaUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtiklaUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Veza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EANArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
