<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_artikli_podbrojkase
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_artikli_podbrojkase))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv_podbroj = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mpc1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.podbroj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_kasa = New System.Windows.Forms.Label()
        Me.lbl_mt = New System.Windows.Forms.Label()
        Me.lbl_mt_naziv = New System.Windows.Forms.Label()
        Me.lbl_kasa_naziv = New System.Windows.Forms.Label()
        Me.btnDeaktiviraj = New System.Windows.Forms.Button()
        CType(Me.dgv_podbroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_podbroj
        '
        Me.dgv_podbroj.AllowUserToAddRows = False
        Me.dgv_podbroj.AllowUserToDeleteRows = False
        Me.dgv_podbroj.AllowUserToResizeColumns = False
        Me.dgv_podbroj.AllowUserToResizeRows = False
        Me.dgv_podbroj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_podbroj.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.naziv, Me.mpc1, Me.podbroj})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_podbroj.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgv_podbroj, "dgv_podbroj")
        Me.dgv_podbroj.Name = "dgv_podbroj"
        Me.dgv_podbroj.RowHeadersVisible = False
        Me.dgv_podbroj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'id
        '
        Me.id.DataPropertyName = "id"
        resources.ApplyResources(Me.id, "id")
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.naziv, "naziv")
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        '
        'mpc1
        '
        Me.mpc1.DataPropertyName = "mpc1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.mpc1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.mpc1, "mpc1")
        Me.mpc1.Name = "mpc1"
        Me.mpc1.ReadOnly = True
        '
        'podbroj
        '
        resources.ApplyResources(Me.podbroj, "podbroj")
        Me.podbroj.Name = "podbroj"
        '
        'lbl_kasa
        '
        resources.ApplyResources(Me.lbl_kasa, "lbl_kasa")
        Me.lbl_kasa.ForeColor = System.Drawing.Color.Black
        Me.lbl_kasa.Name = "lbl_kasa"
        '
        'lbl_mt
        '
        resources.ApplyResources(Me.lbl_mt, "lbl_mt")
        Me.lbl_mt.ForeColor = System.Drawing.Color.Black
        Me.lbl_mt.Name = "lbl_mt"
        '
        'lbl_mt_naziv
        '
        resources.ApplyResources(Me.lbl_mt_naziv, "lbl_mt_naziv")
        Me.lbl_mt_naziv.ForeColor = System.Drawing.Color.Black
        Me.lbl_mt_naziv.Name = "lbl_mt_naziv"
        '
        'lbl_kasa_naziv
        '
        resources.ApplyResources(Me.lbl_kasa_naziv, "lbl_kasa_naziv")
        Me.lbl_kasa_naziv.ForeColor = System.Drawing.Color.Black
        Me.lbl_kasa_naziv.Name = "lbl_kasa_naziv"
        '
        'btnDeaktiviraj
        '
        Me.btnDeaktiviraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeaktiviraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeaktiviraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDeaktiviraj.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnDeaktiviraj, "btnDeaktiviraj")
        Me.btnDeaktiviraj.Name = "btnDeaktiviraj"
        Me.btnDeaktiviraj.TabStop = False
        Me.btnDeaktiviraj.UseVisualStyleBackColor = True
        '
        'frm_artikli_podbrojkase
        '
        Me.Appearance.ForeColor = CType(resources.GetObject("frm_artikli_podbrojkase.Appearance.ForeColor"), System.Drawing.Color)
        Me.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnDeaktiviraj)
        Me.Controls.Add(Me.lbl_kasa_naziv)
        Me.Controls.Add(Me.lbl_mt_naziv)
        Me.Controls.Add(Me.dgv_podbroj)
        Me.Controls.Add(Me.lbl_kasa)
        Me.Controls.Add(Me.lbl_mt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_artikli_podbrojkase"
        CType(Me.dgv_podbroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_podbroj As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_kasa As System.Windows.Forms.Label
    Friend WithEvents lbl_mt As System.Windows.Forms.Label
    Friend WithEvents lbl_mt_naziv As System.Windows.Forms.Label
    Friend WithEvents lbl_kasa_naziv As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mpc1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents podbroj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDeaktiviraj As System.Windows.Forms.Button

End Class
