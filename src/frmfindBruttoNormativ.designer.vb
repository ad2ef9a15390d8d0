<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfindBruttoNormativ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmfindBruttoNormativ))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblNettoNormativ = New System.Windows.Forms.Label
        Me.dgvBruttoNormativ = New System.Windows.Forms.DataGridView
        Me.IDKala = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivKala = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Postotak = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Chk = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnOdaberi = New System.Windows.Forms.Button
        Me.lblBruttoNormativ = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.dgvBruttoNormativ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblNettoNormativ
        '
        resources.ApplyResources(Me.lblNettoNormativ, "lblNettoNormativ")
        Me.lblNettoNormativ.Name = "lblNettoNormativ"
        '
        'dgvBruttoNormativ
        '
        Me.dgvBruttoNormativ.AllowUserToAddRows = False
        Me.dgvBruttoNormativ.AllowUserToDeleteRows = False
        Me.dgvBruttoNormativ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBruttoNormativ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDKala, Me.NazivKala, Me.Postotak, Me.Chk})
        resources.ApplyResources(Me.dgvBruttoNormativ, "dgvBruttoNormativ")
        Me.dgvBruttoNormativ.Name = "dgvBruttoNormativ"
        Me.dgvBruttoNormativ.ReadOnly = True
        Me.dgvBruttoNormativ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDKala
        '
        Me.IDKala.DataPropertyName = "IDKala"
        resources.ApplyResources(Me.IDKala, "IDKala")
        Me.IDKala.Name = "IDKala"
        Me.IDKala.ReadOnly = True
        '
        'NazivKala
        '
        Me.NazivKala.DataPropertyName = "NazivKala"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.NullValue = Nothing
        Me.NazivKala.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.NazivKala, "NazivKala")
        Me.NazivKala.Name = "NazivKala"
        Me.NazivKala.ReadOnly = True
        '
        'Postotak
        '
        Me.Postotak.DataPropertyName = "Postotak"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Postotak.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Postotak, "Postotak")
        Me.Postotak.Name = "Postotak"
        Me.Postotak.ReadOnly = True
        '
        'Chk
        '
        resources.ApplyResources(Me.Chk, "Chk")
        Me.Chk.Name = "Chk"
        Me.Chk.ReadOnly = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.ForeColor = System.Drawing.Color.Khaki
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        '
        'btnOdaberi
        '
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.ForeColor = System.Drawing.Color.Khaki
        Me.btnOdaberi.Image = My.Resources.Resources.ok_32
        Me.btnOdaberi.Name = "btnOdaberi"
        '
        'lblBruttoNormativ
        '
        resources.ApplyResources(Me.lblBruttoNormativ, "lblBruttoNormativ")
        Me.lblBruttoNormativ.Name = "lblBruttoNormativ"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmfindBruttoNormativ
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBruttoNormativ)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnOdaberi)
        Me.Controls.Add(Me.dgvBruttoNormativ)
        Me.Controls.Add(Me.lblNettoNormativ)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfindBruttoNormativ"
        CType(Me.dgvBruttoNormativ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNettoNormativ As System.Windows.Forms.Label
    Friend WithEvents dgvBruttoNormativ As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents lblBruttoNormativ As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents IDKala As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivKala As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Postotak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chk As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
