<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKopiranjeHappyHour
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKopiranjeHappyHour))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblProgArtikli = New System.Windows.Forms.Label()
        Me.cboMTSa = New System.Windows.Forms.ComboBox()
        Me.cboKasaSa = New System.Windows.Forms.ComboBox()
        Me.lblPricekajte = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkOznaciSveBrivovik = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvBrivovik = New System.Windows.Forms.DataGridView()
        Me.OdabirKasa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BrBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboMTNa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblProgArtikli)
        Me.GroupBox1.Controls.Add(Me.cboMTSa)
        Me.GroupBox1.Controls.Add(Me.cboKasaSa)
        Me.GroupBox1.Controls.Add(Me.lblPricekajte)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.prog)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblProgArtikli
        '
        resources.ApplyResources(Me.lblProgArtikli, "lblProgArtikli")
        Me.lblProgArtikli.ForeColor = System.Drawing.Color.White
        Me.lblProgArtikli.Name = "lblProgArtikli"
        '
        'cboMTSa
        '
        Me.cboMTSa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTSa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTSa, "cboMTSa")
        Me.cboMTSa.FormattingEnabled = True
        Me.cboMTSa.Name = "cboMTSa"
        '
        'cboKasaSa
        '
        Me.cboKasaSa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasaSa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasaSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasaSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasaSa, "cboKasaSa")
        Me.cboKasaSa.FormattingEnabled = True
        Me.cboKasaSa.Name = "cboKasaSa"
        '
        'lblPricekajte
        '
        resources.ApplyResources(Me.lblPricekajte, "lblPricekajte")
        Me.lblPricekajte.ForeColor = System.Drawing.Color.White
        Me.lblPricekajte.Name = "lblPricekajte"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOznaciSveBrivovik)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.cboMTNa)
        Me.GroupBox2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkOznaciSveBrivovik
        '
        resources.ApplyResources(Me.chkOznaciSveBrivovik, "chkOznaciSveBrivovik")
        Me.chkOznaciSveBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSveBrivovik.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSveBrivovik.Name = "chkOznaciSveBrivovik"
        Me.chkOznaciSveBrivovik.TabStop = False
        Me.chkOznaciSveBrivovik.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvBrivovik)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvBrivovik
        '
        Me.dgvBrivovik.AllowUserToAddRows = False
        Me.dgvBrivovik.AllowUserToDeleteRows = False
        Me.dgvBrivovik.AllowUserToResizeColumns = False
        Me.dgvBrivovik.AllowUserToResizeRows = False
        Me.dgvBrivovik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBrivovik.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBrivovik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBrivovik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirKasa, Me.BrBrivovik, Me.NazivBrivovik})
        Me.dgvBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBrivovik.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvBrivovik, "dgvBrivovik")
        Me.dgvBrivovik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvBrivovik.Name = "dgvBrivovik"
        Me.dgvBrivovik.ReadOnly = True
        Me.dgvBrivovik.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvBrivovik.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvBrivovik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBrivovik.TabStop = False
        '
        'OdabirKasa
        '
        resources.ApplyResources(Me.OdabirKasa, "OdabirKasa")
        Me.OdabirKasa.Name = "OdabirKasa"
        Me.OdabirKasa.ReadOnly = True
        '
        'BrBrivovik
        '
        Me.BrBrivovik.DataPropertyName = "BrBrivovik"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrBrivovik.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.BrBrivovik, "BrBrivovik")
        Me.BrBrivovik.Name = "BrBrivovik"
        Me.BrBrivovik.ReadOnly = True
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivBrivovik.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        '
        'cboMTNa
        '
        Me.cboMTNa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTNa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTNa, "cboMTNa")
        Me.cboMTNa.FormattingEnabled = True
        Me.cboMTNa.Name = "cboMTNa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.arrow_right_blue
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'frmKopiranjeHappyHour
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmKopiranjeHappyHour"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgArtikli As System.Windows.Forms.Label
    Friend WithEvents cboMTSa As System.Windows.Forms.ComboBox
    Friend WithEvents cboKasaSa As System.Windows.Forms.ComboBox
    Friend WithEvents lblPricekajte As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOznaciSveBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBrivovik As System.Windows.Forms.DataGridView
    Friend WithEvents OdabirKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BrBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMTNa As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
End Class
