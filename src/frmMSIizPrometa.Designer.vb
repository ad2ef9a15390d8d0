<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMSIizPrometa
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblMT = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblDo = New System.Windows.Forms.Label
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.dgvPromet = New System.Windows.Forms.DataGridView
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Mjesto troška:"
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(110, 15)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Size = New System.Drawing.Size(300, 13)
        Me.lblMT.TabIndex = 1
        Me.lblMT.AutoSize = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Promet od:"
        '
        'dtpOd
        '
        Me.dtpOd.Location = New System.Drawing.Point(110, 39)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(120, 20)
        Me.dtpOd.TabIndex = 3
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "do:"
        '
        'lblDo
        '
        Me.lblDo.Location = New System.Drawing.Point(275, 42)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Size = New System.Drawing.Size(100, 13)
        Me.lblDo.TabIndex = 5
        Me.lblDo.AutoSize = True
        '
        'btnUcitaj
        '
        Me.btnUcitaj.Location = New System.Drawing.Point(540, 10)
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.Size = New System.Drawing.Size(148, 40)
        Me.btnUcitaj.TabIndex = 6
        Me.btnUcitaj.Text = "Učitaj promet"
        '
        'dgvPromet
        '
        Me.dgvPromet.Location = New System.Drawing.Point(12, 70)
        Me.dgvPromet.Name = "dgvPromet"
        Me.dgvPromet.Size = New System.Drawing.Size(676, 360)
        Me.dgvPromet.TabIndex = 7
        Me.dgvPromet.AllowUserToAddRows = False
        Me.dgvPromet.AllowUserToDeleteRows = False
        Me.dgvPromet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPromet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPromet.ReadOnly = True
        Me.dgvPromet.MultiSelect = False
        Me.dgvPromet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 445)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(160, 40)
        Me.btnSpremi.TabIndex = 8
        Me.btnSpremi.Text = "Prenesi u dokument"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(588, 445)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 9
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDo)
        Me.Controls.Add(Me.btnUcitaj)
        Me.Controls.Add(Me.dgvPromet)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmMSIizPrometa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.KeyPreview = True
        Me.Name = "frmMSIizPrometa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MEĐUSKLADIŠNICA IZ PROMETA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblDo As System.Windows.Forms.Label
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents dgvPromet As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
