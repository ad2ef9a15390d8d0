<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikliBezNormativa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikliBezNormativa))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.rbNeaktivni = New System.Windows.Forms.RadioButton()
        Me.rbAktivni = New System.Windows.Forms.RadioButton()
        Me.rbSvi = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Normativ = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.rbNeaktivni)
        Me.GroupBox1.Controls.Add(Me.rbAktivni)
        Me.GroupBox1.Controls.Add(Me.rbSvi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'rbNeaktivni
        '
        resources.ApplyResources(Me.rbNeaktivni, "rbNeaktivni")
        Me.rbNeaktivni.Name = "rbNeaktivni"
        Me.rbNeaktivni.UseVisualStyleBackColor = True
        '
        'rbAktivni
        '
        resources.ApplyResources(Me.rbAktivni, "rbAktivni")
        Me.rbAktivni.Name = "rbAktivni"
        Me.rbAktivni.UseVisualStyleBackColor = True
        '
        'rbSvi
        '
        resources.ApplyResources(Me.rbSvi, "rbSvi")
        Me.rbSvi.Checked = True
        Me.rbSvi.Name = "rbSvi"
        Me.rbSvi.TabStop = True
        Me.rbSvi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.Naziv, Me.Normativ})
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "ID"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Normativ
        '
        resources.ApplyResources(Me.Normativ, "Normativ")
        Me.Normativ.Name = "Normativ"
        Me.Normativ.ReadOnly = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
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
        'frmArtikliBezNormativa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmArtikliBezNormativa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNeaktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbSvi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Normativ As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
