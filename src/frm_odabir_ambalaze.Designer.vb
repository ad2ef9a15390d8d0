<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_odabir_ambalaze
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dg = New System.Windows.Forms.DataGridView
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ulaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.izlaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pdv_id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pdv_stopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        Me.btnOdustani = New DevExpress.XtraEditors.SimpleButton
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.naziv, Me.ulaz, Me.izlaz, Me.pdv_id, Me.pdv_stopa})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg.Location = New System.Drawing.Point(10, 8)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg.Size = New System.Drawing.Size(476, 348)
        Me.dg.TabIndex = 0
        '
        'id
        '
        Me.id.DataPropertyName = "id"
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        Me.naziv.HeaderText = "Naziv"
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        Me.naziv.Width = 200
        '
        'ulaz
        '
        Me.ulaz.DataPropertyName = "ulaz"
        Me.ulaz.HeaderText = "ulaz"
        Me.ulaz.Name = "ulaz"
        '
        'izlaz
        '
        Me.izlaz.DataPropertyName = "izlaz"
        Me.izlaz.HeaderText = "izlaz"
        Me.izlaz.Name = "izlaz"
        '
        'pdv_id
        '
        Me.pdv_id.DataPropertyName = "pdv_id"
        Me.pdv_id.HeaderText = "pdv_id"
        Me.pdv_id.Name = "pdv_id"
        Me.pdv_id.ReadOnly = True
        Me.pdv_id.Visible = False
        '
        'pdv_stopa
        '
        Me.pdv_stopa.DataPropertyName = "pdv_stopa"
        Me.pdv_stopa.HeaderText = "pdv_stopa"
        Me.pdv_stopa.Name = "pdv_stopa"
        Me.pdv_stopa.ReadOnly = True
        Me.pdv_stopa.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.ok_32
        Me.btnOK.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(256, 369)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 41)
        Me.btnOK.TabIndex = 2
        '
        'btnOdustani
        '
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btnOdustani.Location = New System.Drawing.Point(77, 369)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(134, 41)
        Me.btnOdustani.TabIndex = 1
        '
        'frm_odabir_ambalaze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(495, 421)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.dg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_odabir_ambalaze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unos ambalaže"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ulaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents izlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pdv_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pdv_stopa As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
