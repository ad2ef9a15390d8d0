<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIzradaNivelacijaPremaMPC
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
        Me.cboMTIzvor = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.dgvNivelacija = New System.Windows.Forms.DataGridView
        Me.btnIzradi = New System.Windows.Forms.Button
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
        Me.cboMT.Location = New System.Drawing.Point(150, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.TabIndex = 1
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "MPC prema mjestu troška:"
        '
        'cboMTIzvor
        '
        Me.cboMTIzvor.Location = New System.Drawing.Point(150, 39)
        Me.cboMTIzvor.Name = "cboMTIzvor"
        Me.cboMTIzvor.Size = New System.Drawing.Size(250, 21)
        Me.cboMTIzvor.TabIndex = 3
        Me.cboMTIzvor.FormattingEnabled = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(420, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Datum:"
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(470, 12)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatum.TabIndex = 5
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'btnUcitaj
        '
        Me.btnUcitaj.Location = New System.Drawing.Point(620, 10)
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.Size = New System.Drawing.Size(160, 50)
        Me.btnUcitaj.TabIndex = 6
        Me.btnUcitaj.Text = "Učitaj razlike"
        '
        'dgvNivelacija
        '
        Me.dgvNivelacija.Location = New System.Drawing.Point(12, 70)
        Me.dgvNivelacija.Name = "dgvNivelacija"
        Me.dgvNivelacija.Size = New System.Drawing.Size(776, 420)
        Me.dgvNivelacija.TabIndex = 7
        Me.dgvNivelacija.AllowUserToAddRows = False
        Me.dgvNivelacija.AllowUserToDeleteRows = False
        Me.dgvNivelacija.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNivelacija.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNivelacija.ReadOnly = True
        Me.dgvNivelacija.MultiSelect = False
        Me.dgvNivelacija.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnIzradi
        '
        Me.btnIzradi.Location = New System.Drawing.Point(12, 505)
        Me.btnIzradi.Name = "btnIzradi"
        Me.btnIzradi.Size = New System.Drawing.Size(160, 40)
        Me.btnIzradi.TabIndex = 8
        Me.btnIzradi.Text = "Izradi nivelaciju"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 505)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 9
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMTIzvor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.btnUcitaj)
        Me.Controls.Add(Me.dgvNivelacija)
        Me.Controls.Add(Me.btnIzradi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmIzradaNivelacijaPremaMPC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmIzradaNivelacijaPremaMPC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IZRADA NIVELACIJA PREMA MPC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMTIzvor As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents dgvNivelacija As System.Windows.Forms.DataGridView
    Friend WithEvents btnIzradi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
