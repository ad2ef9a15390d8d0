<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrzeTipkeKopiraj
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

    'A plain layout set in code (no resources).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMTSa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboKasaSa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMTNa = New System.Windows.Forms.ComboBox()
        Me.dgvBrivovik = New System.Windows.Forms.DataGridView()
        Me.chkOznaciSveBrivovik = New System.Windows.Forms.CheckBox()
        Me.lblPricekajte = New System.Windows.Forms.Label()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.OdabirKasa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.Text = "Sa mjesta troška:"
        '
        'cboMTSa
        '
        Me.cboMTSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMTSa.Location = New System.Drawing.Point(140, 12)
        Me.cboMTSa.Name = "cboMTSa"
        Me.cboMTSa.Size = New System.Drawing.Size(288, 21)
        Me.cboMTSa.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Sa kase:"
        '
        'cboKasaSa
        '
        Me.cboKasaSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKasaSa.Location = New System.Drawing.Point(140, 42)
        Me.cboKasaSa.Name = "cboKasaSa"
        Me.cboKasaSa.Size = New System.Drawing.Size(288, 21)
        Me.cboKasaSa.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.Text = "Na mjesto troška:"
        '
        'cboMTNa
        '
        Me.cboMTNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMTNa.Location = New System.Drawing.Point(140, 72)
        Me.cboMTNa.Name = "cboMTNa"
        Me.cboMTNa.Size = New System.Drawing.Size(288, 21)
        Me.cboMTNa.TabIndex = 2
        '
        'dgvBrivovik
        '
        Me.dgvBrivovik.AllowUserToAddRows = False
        Me.dgvBrivovik.AllowUserToDeleteRows = False
        Me.dgvBrivovik.BackgroundColor = System.Drawing.Color.White
        Me.dgvBrivovik.MultiSelect = False
        Me.dgvBrivovik.RowHeadersVisible = False
        Me.dgvBrivovik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBrivovik.Location = New System.Drawing.Point(12, 102)
        Me.dgvBrivovik.Name = "dgvBrivovik"
        Me.dgvBrivovik.Size = New System.Drawing.Size(416, 250)
        Me.dgvBrivovik.TabIndex = 3
        Me.dgvBrivovik.ReadOnly = True
        Me.dgvBrivovik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirKasa})
        '
        'chkOznaciSveBrivovik
        '
        Me.chkOznaciSveBrivovik.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSveBrivovik.Location = New System.Drawing.Point(12, 358)
        Me.chkOznaciSveBrivovik.Name = "chkOznaciSveBrivovik"
        Me.chkOznaciSveBrivovik.Size = New System.Drawing.Size(250, 20)
        Me.chkOznaciSveBrivovik.TabIndex = 4
        Me.chkOznaciSveBrivovik.Text = "Označi sve brivovik"
        '
        'lblPricekajte
        '
        Me.lblPricekajte.ForeColor = System.Drawing.Color.White
        Me.lblPricekajte.Location = New System.Drawing.Point(12, 384)
        Me.lblPricekajte.Name = "lblPricekajte"
        Me.lblPricekajte.Size = New System.Drawing.Size(416, 18)
        Me.lblPricekajte.Text = "PRIČEKAJTE..."
        '
        'prog
        '
        Me.prog.Location = New System.Drawing.Point(12, 404)
        Me.prog.Name = "prog"
        Me.prog.Size = New System.Drawing.Size(416, 14)
        Me.prog.TabIndex = 5
        '
        'btnKopiraj
        '
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.Location = New System.Drawing.Point(212, 426)
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.Size = New System.Drawing.Size(105, 34)
        Me.btnKopiraj.TabIndex = 6
        Me.btnKopiraj.Text = "Kopiraj"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(323, 426)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 7
        Me.btnOdustani.Text = "Odustani"
        '
        'OdabirKasa
        '
        Me.OdabirKasa.HeaderText = ""
        Me.OdabirKasa.Name = "OdabirKasa"
        Me.OdabirKasa.Width = 40
        '
        'frmBrzeTipkeKopiraj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(440, 470)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMTSa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboKasaSa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboMTNa)
        Me.Controls.Add(Me.dgvBrivovik)
        Me.Controls.Add(Me.chkOznaciSveBrivovik)
        Me.Controls.Add(Me.lblPricekajte)
        Me.Controls.Add(Me.prog)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmBrzeTipkeKopiraj"
        Me.Text = "Kopiranje brzih tipki"
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMTSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboKasaSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMTNa As System.Windows.Forms.ComboBox
    Friend WithEvents dgvBrivovik As System.Windows.Forms.DataGridView
    Friend WithEvents chkOznaciSveBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents lblPricekajte As System.Windows.Forms.Label
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents OdabirKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
