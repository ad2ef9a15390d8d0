<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDozvoleradaMT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDozvoleradaMT))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblOpisIDDB = New System.Windows.Forms.Label()
        Me.txtIDDB = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cb_primkakalkulacija = New System.Windows.Forms.CheckBox()
        Me.cb_synculdok = New System.Windows.Forms.CheckBox()
        Me.cb_syncizvor_izldok = New System.Windows.Forms.CheckBox()
        Me.cb_kalkpro = New System.Windows.Forms.CheckBox()
        Me.cb_kalktrg = New System.Windows.Forms.CheckBox()
        Me.cb_izldok = New System.Windows.Forms.CheckBox()
        Me.cb_uldok = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.dgvDozvoleRada = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UlDok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IzlDok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KalkTrg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KalkPro = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SyncIzvor_izldok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SyncUlDok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PrimkaKalkulacija = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvDozvoleRada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblOpisIDDB)
        Me.GroupBox1.Controls.Add(Me.txtIDDB)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cb_primkakalkulacija)
        Me.GroupBox1.Controls.Add(Me.cb_synculdok)
        Me.GroupBox1.Controls.Add(Me.cb_syncizvor_izldok)
        Me.GroupBox1.Controls.Add(Me.cb_kalkpro)
        Me.GroupBox1.Controls.Add(Me.cb_kalktrg)
        Me.GroupBox1.Controls.Add(Me.cb_izldok)
        Me.GroupBox1.Controls.Add(Me.cb_uldok)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.dgvDozvoleRada)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblOpisIDDB
        '
        resources.ApplyResources(Me.lblOpisIDDB, "lblOpisIDDB")
        Me.lblOpisIDDB.ForeColor = System.Drawing.Color.PowderBlue
        Me.lblOpisIDDB.Name = "lblOpisIDDB"
        '
        'txtIDDB
        '
        resources.ApplyResources(Me.txtIDDB, "txtIDDB")
        Me.txtIDDB.Name = "txtIDDB"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'cb_primkakalkulacija
        '
        resources.ApplyResources(Me.cb_primkakalkulacija, "cb_primkakalkulacija")
        Me.cb_primkakalkulacija.ForeColor = System.Drawing.Color.White
        Me.cb_primkakalkulacija.Name = "cb_primkakalkulacija"
        Me.cb_primkakalkulacija.UseVisualStyleBackColor = True
        '
        'cb_synculdok
        '
        resources.ApplyResources(Me.cb_synculdok, "cb_synculdok")
        Me.cb_synculdok.ForeColor = System.Drawing.Color.White
        Me.cb_synculdok.Name = "cb_synculdok"
        Me.cb_synculdok.UseVisualStyleBackColor = True
        '
        'cb_syncizvor_izldok
        '
        resources.ApplyResources(Me.cb_syncizvor_izldok, "cb_syncizvor_izldok")
        Me.cb_syncizvor_izldok.ForeColor = System.Drawing.Color.White
        Me.cb_syncizvor_izldok.Name = "cb_syncizvor_izldok"
        Me.cb_syncizvor_izldok.UseVisualStyleBackColor = True
        '
        'cb_kalkpro
        '
        resources.ApplyResources(Me.cb_kalkpro, "cb_kalkpro")
        Me.cb_kalkpro.ForeColor = System.Drawing.Color.White
        Me.cb_kalkpro.Name = "cb_kalkpro"
        Me.cb_kalkpro.UseVisualStyleBackColor = True
        '
        'cb_kalktrg
        '
        resources.ApplyResources(Me.cb_kalktrg, "cb_kalktrg")
        Me.cb_kalktrg.ForeColor = System.Drawing.Color.White
        Me.cb_kalktrg.Name = "cb_kalktrg"
        Me.cb_kalktrg.UseVisualStyleBackColor = True
        '
        'cb_izldok
        '
        resources.ApplyResources(Me.cb_izldok, "cb_izldok")
        Me.cb_izldok.ForeColor = System.Drawing.Color.White
        Me.cb_izldok.Name = "cb_izldok"
        Me.cb_izldok.UseVisualStyleBackColor = True
        '
        'cb_uldok
        '
        resources.ApplyResources(Me.cb_uldok, "cb_uldok")
        Me.cb_uldok.ForeColor = System.Drawing.Color.White
        Me.cb_uldok.Name = "cb_uldok"
        Me.cb_uldok.UseVisualStyleBackColor = True
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Name = "Label51"
        '
        'cboMT
        '
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'dgvDozvoleRada
        '
        Me.dgvDozvoleRada.AllowUserToAddRows = False
        Me.dgvDozvoleRada.AllowUserToDeleteRows = False
        Me.dgvDozvoleRada.AllowUserToResizeColumns = False
        Me.dgvDozvoleRada.AllowUserToResizeRows = False
        Me.dgvDozvoleRada.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDozvoleRada.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDozvoleRada.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDozvoleRada.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.UlDok, Me.IzlDok, Me.KalkTrg, Me.KalkPro, Me.SyncIzvor_izldok, Me.SyncUlDok, Me.PrimkaKalkulacija, Me.IDDB})
        Me.dgvDozvoleRada.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDozvoleRada.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvDozvoleRada, "dgvDozvoleRada")
        Me.dgvDozvoleRada.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvDozvoleRada.MultiSelect = False
        Me.dgvDozvoleRada.Name = "dgvDozvoleRada"
        Me.dgvDozvoleRada.ReadOnly = True
        Me.dgvDozvoleRada.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvDozvoleRada.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDozvoleRada.RowTemplate.Height = 31
        Me.dgvDozvoleRada.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MT.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'UlDok
        '
        Me.UlDok.DataPropertyName = "UlDok"
        resources.ApplyResources(Me.UlDok, "UlDok")
        Me.UlDok.Name = "UlDok"
        Me.UlDok.ReadOnly = True
        Me.UlDok.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UlDok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IzlDok
        '
        Me.IzlDok.DataPropertyName = "IzlDok"
        resources.ApplyResources(Me.IzlDok, "IzlDok")
        Me.IzlDok.Name = "IzlDok"
        Me.IzlDok.ReadOnly = True
        Me.IzlDok.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IzlDok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'KalkTrg
        '
        Me.KalkTrg.DataPropertyName = "KalkTrg"
        resources.ApplyResources(Me.KalkTrg, "KalkTrg")
        Me.KalkTrg.Name = "KalkTrg"
        Me.KalkTrg.ReadOnly = True
        Me.KalkTrg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KalkTrg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'KalkPro
        '
        Me.KalkPro.DataPropertyName = "KalkPro"
        resources.ApplyResources(Me.KalkPro, "KalkPro")
        Me.KalkPro.Name = "KalkPro"
        Me.KalkPro.ReadOnly = True
        Me.KalkPro.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KalkPro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SyncIzvor_izldok
        '
        Me.SyncIzvor_izldok.DataPropertyName = "SyncIzvor_IzlDok"
        resources.ApplyResources(Me.SyncIzvor_izldok, "SyncIzvor_izldok")
        Me.SyncIzvor_izldok.Name = "SyncIzvor_izldok"
        Me.SyncIzvor_izldok.ReadOnly = True
        Me.SyncIzvor_izldok.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SyncIzvor_izldok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SyncUlDok
        '
        Me.SyncUlDok.DataPropertyName = "SyncUlDok"
        resources.ApplyResources(Me.SyncUlDok, "SyncUlDok")
        Me.SyncUlDok.Name = "SyncUlDok"
        Me.SyncUlDok.ReadOnly = True
        Me.SyncUlDok.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SyncUlDok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'PrimkaKalkulacija
        '
        Me.PrimkaKalkulacija.DataPropertyName = "PrimkaKalkulacija"
        resources.ApplyResources(Me.PrimkaKalkulacija, "PrimkaKalkulacija")
        Me.PrimkaKalkulacija.Name = "PrimkaKalkulacija"
        Me.PrimkaKalkulacija.ReadOnly = True
        Me.PrimkaKalkulacija.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrimkaKalkulacija.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IDDB
        '
        Me.IDDB.DataPropertyName = "IDDB"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDDB.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.IDDB, "IDDB")
        Me.IDDB.Name = "IDDB"
        Me.IDDB.ReadOnly = True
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
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.Navy
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.Navy
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'frmDozvoleradaMT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmDozvoleradaMT"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvDozvoleRada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDozvoleRada As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents cb_uldok As System.Windows.Forms.CheckBox
    Friend WithEvents cb_primkakalkulacija As System.Windows.Forms.CheckBox
    Friend WithEvents cb_synculdok As System.Windows.Forms.CheckBox
    Friend WithEvents cb_syncizvor_izldok As System.Windows.Forms.CheckBox
    Friend WithEvents cb_kalkpro As System.Windows.Forms.CheckBox
    Friend WithEvents cb_kalktrg As System.Windows.Forms.CheckBox
    Friend WithEvents cb_izldok As System.Windows.Forms.CheckBox
    Friend WithEvents txtIDDB As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UlDok As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IzlDok As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KalkTrg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KalkPro As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SyncIzvor_izldok As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SyncUlDok As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PrimkaKalkulacija As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblOpisIDDB As System.Windows.Forms.Label
End Class
