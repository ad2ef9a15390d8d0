<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNezakljuceniDok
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNezakljuceniDok))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.grdDok = New System.Windows.Forms.DataGridView()
        Me.vrstadok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.brojdok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datumdok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grdDok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'lblMT
        '
        Me.lblMT.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblMT.Name = "lblMT"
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
        'lblDatum
        '
        Me.lblDatum.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblDatum, "lblDatum")
        Me.lblDatum.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblDatum.Name = "lblDatum"
        '
        'grdDok
        '
        Me.grdDok.AllowUserToAddRows = False
        Me.grdDok.AllowUserToDeleteRows = False
        Me.grdDok.AllowUserToResizeColumns = False
        Me.grdDok.AllowUserToResizeRows = False
        Me.grdDok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDok.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.vrstadok, Me.brojdok, Me.datumdok})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDok.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.grdDok, "grdDok")
        Me.grdDok.Name = "grdDok"
        Me.grdDok.ReadOnly = True
        Me.grdDok.RowHeadersVisible = False
        Me.grdDok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'vrstadok
        '
        Me.vrstadok.DataPropertyName = "vrstadok"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.vrstadok.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.vrstadok, "vrstadok")
        Me.vrstadok.Name = "vrstadok"
        Me.vrstadok.ReadOnly = True
        '
        'brojdok
        '
        Me.brojdok.DataPropertyName = "brojdok"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.brojdok.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.brojdok, "brojdok")
        Me.brojdok.Name = "brojdok"
        Me.brojdok.ReadOnly = True
        '
        'datumdok
        '
        Me.datumdok.DataPropertyName = "datumdok"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.datumdok.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.datumdok, "datumdok")
        Me.datumdok.Name = "datumdok"
        Me.datumdok.ReadOnly = True
        '
        'frmNezakljuceniDok
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.grdDok)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNezakljuceniDok"
        CType(Me.grdDok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents grdDok As System.Windows.Forms.DataGridView
    Friend WithEvents vrstadok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents brojdok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datumdok As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
