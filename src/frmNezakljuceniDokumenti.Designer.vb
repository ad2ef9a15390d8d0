<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNezakljuceniDokumenti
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNezakljuceniDokumenti))
      Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Me.GroupBox2 = New System.Windows.Forms.GroupBox()
      Me.btnPrikaži = New System.Windows.Forms.Button()
      Me.btnIspis = New System.Windows.Forms.Button()
      Me.btnOdustani = New System.Windows.Forms.Button()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.dgv = New System.Windows.Forms.DataGridView()
      Me.vrstadok = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.brojdok = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.datumdok = New System.Windows.Forms.DataGridViewTextBoxColumn()
      Me.GroupBox2.SuspendLayout()
      Me.GroupBox1.SuspendLayout()
      CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'GroupBox2
      '
      Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
      Me.GroupBox2.Controls.Add(Me.btnPrikaži)
      Me.GroupBox2.Controls.Add(Me.btnIspis)
      Me.GroupBox2.Controls.Add(Me.btnOdustani)
      resources.ApplyResources(Me.GroupBox2, "GroupBox2")
      Me.GroupBox2.Name = "GroupBox2"
      Me.GroupBox2.TabStop = False
      '
      'btnPrikaži
      '
      Me.btnPrikaži.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.btnPrikaži.Cursor = System.Windows.Forms.Cursors.Hand
      Me.btnPrikaži.ForeColor = System.Drawing.Color.MidnightBlue
      Me.btnPrikaži.Image = Global.SmartOffice.My.Resources.Resources.window_column_32x32
      resources.ApplyResources(Me.btnPrikaži, "btnPrikaži")
      Me.btnPrikaži.Name = "btnPrikaži"
      Me.btnPrikaži.UseVisualStyleBackColor = True
      '
      'btnIspis
      '
      Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
      Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
      Me.btnIspis.Image = Global.SmartOffice.My.Resources.Resources._print
      resources.ApplyResources(Me.btnIspis, "btnIspis")
      Me.btnIspis.Name = "btnIspis"
      Me.btnIspis.UseVisualStyleBackColor = True
      '
      'btnOdustani
      '
      Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
      Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
      Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
      resources.ApplyResources(Me.btnOdustani, "btnOdustani")
      Me.btnOdustani.Name = "btnOdustani"
      Me.btnOdustani.TabStop = False
      Me.btnOdustani.UseVisualStyleBackColor = True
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
      Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.vrstadok, Me.brojdok, Me.ID, Me.datumdok})
      Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
      DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
      DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
      DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.MidnightBlue
      DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
      DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
      Me.dgv.DefaultCellStyle = DataGridViewCellStyle11
      resources.ApplyResources(Me.dgv, "dgv")
      Me.dgv.MultiSelect = False
      Me.dgv.Name = "dgv"
      Me.dgv.ReadOnly = True
      Me.dgv.RowHeadersVisible = False
      Me.dgv.RowTemplate.Height = 28
      Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
      '
      'vrstadok
      '
      Me.vrstadok.DataPropertyName = "vrstadok"
      DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      Me.vrstadok.DefaultCellStyle = DataGridViewCellStyle12
      resources.ApplyResources(Me.vrstadok, "vrstadok")
      Me.vrstadok.Name = "vrstadok"
      Me.vrstadok.ReadOnly = True
      Me.vrstadok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'brojdok
      '
      Me.brojdok.DataPropertyName = "brojdok"
      DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
      DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.brojdok.DefaultCellStyle = DataGridViewCellStyle13
      resources.ApplyResources(Me.brojdok, "brojdok")
      Me.brojdok.Name = "brojdok"
      Me.brojdok.ReadOnly = True
      Me.brojdok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'ID
      '
      Me.ID.DataPropertyName = "ID"
      resources.ApplyResources(Me.ID, "ID")
      Me.ID.Name = "ID"
      Me.ID.ReadOnly = True
      Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'datumdok
      '
      Me.datumdok.DataPropertyName = "datumdok"
      DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
      DataGridViewCellStyle14.Format = "d"
      DataGridViewCellStyle14.NullValue = Nothing
      Me.datumdok.DefaultCellStyle = DataGridViewCellStyle14
      resources.ApplyResources(Me.datumdok, "datumdok")
      Me.datumdok.Name = "datumdok"
      Me.datumdok.ReadOnly = True
      Me.datumdok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'frmNezakljuceniDokumenti
      '
      resources.ApplyResources(Me, "$this")
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.LightSlateGray
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.GroupBox2)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.Name = "frmNezakljuceniDokumenti"
      Me.GroupBox2.ResumeLayout(False)
      Me.GroupBox1.ResumeLayout(False)
      CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
   Friend WithEvents btnPrikaži As System.Windows.Forms.Button
   Friend WithEvents btnIspis As System.Windows.Forms.Button
   Friend WithEvents btnOdustani As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents dgv As System.Windows.Forms.DataGridView
   Friend WithEvents vrstadok As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents brojdok As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents datumdok As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
