<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKontrolaMPRMenuMPRStavke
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.btnKontrola = New System.Windows.Forms.Button
        Me.dgvKontrola = New System.Windows.Forms.DataGridView
        Me.btnIspravi = New System.Windows.Forms.Button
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
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(380, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Period:"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Location = New System.Drawing.Point(430, 12)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumOd.TabIndex = 3
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Location = New System.Drawing.Point(550, 12)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumDo.TabIndex = 4
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'btnKontrola
        '
        Me.btnKontrola.Location = New System.Drawing.Point(670, 8)
        Me.btnKontrola.Name = "btnKontrola"
        Me.btnKontrola.Size = New System.Drawing.Size(118, 30)
        Me.btnKontrola.TabIndex = 5
        Me.btnKontrola.Text = "Kontrola"
        '
        'dgvKontrola
        '
        Me.dgvKontrola.Location = New System.Drawing.Point(12, 45)
        Me.dgvKontrola.Name = "dgvKontrola"
        Me.dgvKontrola.Size = New System.Drawing.Size(776, 450)
        Me.dgvKontrola.TabIndex = 6
        Me.dgvKontrola.AllowUserToAddRows = False
        Me.dgvKontrola.AllowUserToDeleteRows = False
        Me.dgvKontrola.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKontrola.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKontrola.ReadOnly = True
        Me.dgvKontrola.MultiSelect = False
        Me.dgvKontrola.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnIspravi
        '
        Me.btnIspravi.Location = New System.Drawing.Point(12, 505)
        Me.btnIspravi.Name = "btnIspravi"
        Me.btnIspravi.Size = New System.Drawing.Size(160, 40)
        Me.btnIspravi.TabIndex = 7
        Me.btnIspravi.Text = "Ispravi MPRMenu"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 505)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 8
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.btnKontrola)
        Me.Controls.Add(Me.dgvKontrola)
        Me.Controls.Add(Me.btnIspravi)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmKontrolaMPRMenuMPRStavke
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmKontrolaMPRMenuMPRStavke"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "KONTROLA MPRMenu ZA MENU ARTIKLE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnKontrola As System.Windows.Forms.Button
    Friend WithEvents dgvKontrola As System.Windows.Forms.DataGridView
    Friend WithEvents btnIspravi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
