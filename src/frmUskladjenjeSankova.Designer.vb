<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUskladjenjeSankova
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
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.dgvRazlike = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.dgvUskladjenje = New System.Windows.Forms.DataGridView
        Me.btnUskladi = New System.Windows.Forms.Button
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
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(110, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.TabIndex = 1
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(430, 12)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(150, 20)
        Me.dtpDatum.TabIndex = 3
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'btnUcitaj
        '
        Me.btnUcitaj.Location = New System.Drawing.Point(600, 8)
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.Size = New System.Drawing.Size(180, 30)
        Me.btnUcitaj.TabIndex = 4
        Me.btnUcitaj.Text = "Učitaj razlike inventura"
        '
        'dgvRazlike
        '
        Me.dgvRazlike.Location = New System.Drawing.Point(12, 45)
        Me.dgvRazlike.Name = "dgvRazlike"
        Me.dgvRazlike.Size = New System.Drawing.Size(776, 220)
        Me.dgvRazlike.TabIndex = 5
        Me.dgvRazlike.AllowUserToAddRows = False
        Me.dgvRazlike.AllowUserToDeleteRows = False
        Me.dgvRazlike.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRazlike.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRazlike.ReadOnly = True
        Me.dgvRazlike.MultiSelect = False
        Me.dgvRazlike.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Prijenosi usklađenja:"
        '
        'dgvUskladjenje
        '
        Me.dgvUskladjenje.Location = New System.Drawing.Point(12, 290)
        Me.dgvUskladjenje.Name = "dgvUskladjenje"
        Me.dgvUskladjenje.Size = New System.Drawing.Size(776, 210)
        Me.dgvUskladjenje.TabIndex = 7
        Me.dgvUskladjenje.AllowUserToAddRows = False
        Me.dgvUskladjenje.AllowUserToDeleteRows = False
        Me.dgvUskladjenje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvUskladjenje.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUskladjenje.ReadOnly = True
        Me.dgvUskladjenje.MultiSelect = False
        Me.dgvUskladjenje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnUskladi
        '
        Me.btnUskladi.Location = New System.Drawing.Point(12, 510)
        Me.btnUskladi.Name = "btnUskladi"
        Me.btnUskladi.Size = New System.Drawing.Size(160, 40)
        Me.btnUskladi.TabIndex = 8
        Me.btnUskladi.Text = "Uskladi šankove"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 510)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 9
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.btnUcitaj)
        Me.Controls.Add(Me.dgvRazlike)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvUskladjenje)
        Me.Controls.Add(Me.btnUskladi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmUskladjenjeSankova
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmUskladjenjeSankova"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "USKLAĐENJE ŠANKOVA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents dgvRazlike As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvUskladjenje As System.Windows.Forms.DataGridView
    Friend WithEvents btnUskladi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
