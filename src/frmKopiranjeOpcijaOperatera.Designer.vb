<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKopiranjeOpcijaOperatera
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
        Me.cboOperaterSa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvOperateri = New System.Windows.Forms.DataGridView()
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Sa operatera:"
        '
        'cboOperaterSa
        '
        Me.cboOperaterSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperaterSa.Location = New System.Drawing.Point(130, 12)
        Me.cboOperaterSa.Name = "cboOperaterSa"
        Me.cboOperaterSa.Size = New System.Drawing.Size(278, 21)
        Me.cboOperaterSa.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(396, 18)
        Me.Label2.Text = "Na operatere:"
        '
        'dgvOperateri
        '
        Me.dgvOperateri.AllowUserToAddRows = False
        Me.dgvOperateri.AllowUserToDeleteRows = False
        Me.dgvOperateri.BackgroundColor = System.Drawing.Color.White
        Me.dgvOperateri.MultiSelect = False
        Me.dgvOperateri.RowHeadersVisible = False
        Me.dgvOperateri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOperateri.Location = New System.Drawing.Point(12, 66)
        Me.dgvOperateri.Name = "dgvOperateri"
        Me.dgvOperateri.Size = New System.Drawing.Size(396, 290)
        Me.dgvOperateri.TabIndex = 1
        Me.dgvOperateri.ReadOnly = True
        Me.dgvOperateri.AutoGenerateColumns = True
        Me.dgvOperateri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir})
        '
        'chkOznaciSve
        '
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSve.Location = New System.Drawing.Point(12, 362)
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.Size = New System.Drawing.Size(200, 20)
        Me.chkOznaciSve.TabIndex = 2
        Me.chkOznaciSve.Text = "Označi sve"
        '
        'btnKopiraj
        '
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.Location = New System.Drawing.Point(192, 394)
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.Size = New System.Drawing.Size(105, 34)
        Me.btnKopiraj.TabIndex = 3
        Me.btnKopiraj.Text = "Kopiraj"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(303, 394)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 4
        Me.btnOdustani.Text = "Odustani"
        '
        'Odabir
        '
        Me.Odabir.HeaderText = ""
        Me.Odabir.Name = "Odabir"
        Me.Odabir.Width = 40
        '
        'frmKopiranjeOpcijaOperatera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(420, 440)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboOperaterSa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgvOperateri)
        Me.Controls.Add(Me.chkOznaciSve)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmKopiranjeOpcijaOperatera"
        Me.Text = "Kopiranje opcija operatera"
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboOperaterSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvOperateri As System.Windows.Forms.DataGridView
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
