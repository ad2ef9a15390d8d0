<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTecaj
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblNazivValute = New System.Windows.Forms.Label()
        Me.txtNazivValute = New System.Windows.Forms.TextBox()
        Me.lblTecaj = New System.Windows.Forms.Label()
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(520, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblNazivValute
        '
        Me.lblNazivValute.Location = New System.Drawing.Point(12, 284)
        Me.lblNazivValute.Size = New System.Drawing.Size(130, 20)
        Me.lblNazivValute.Name = "lblNazivValute"
        Me.lblNazivValute.Text = "Naziv valute"
        Me.lblNazivValute.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNazivValute
        '
        Me.txtNazivValute.Location = New System.Drawing.Point(146, 284)
        Me.txtNazivValute.Size = New System.Drawing.Size(366, 20)
        Me.txtNazivValute.Name = "txtNazivValute"
        Me.txtNazivValute.MaxLength = 50
        '
        'lblTecaj
        '
        Me.lblTecaj.Location = New System.Drawing.Point(12, 312)
        Me.lblTecaj.Size = New System.Drawing.Size(130, 20)
        Me.lblTecaj.Name = "lblTecaj"
        Me.lblTecaj.Text = "Tečaj"
        Me.lblTecaj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudTecaj
        '
        Me.nudTecaj.Location = New System.Drawing.Point(146, 312)
        Me.nudTecaj.Size = New System.Drawing.Size(140, 20)
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Maximum = New Decimal(999999999)
        Me.nudTecaj.DecimalPlaces = 6
        Me.nudTecaj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 352)
        Me.btnNoviUnos.Size = New System.Drawing.Size(110, 32)
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.Text = "Novi unos"
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(130, 352)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(248, 352)
        Me.btnBrisi.Size = New System.Drawing.Size(110, 32)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Text = "Briši"
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(422, 352)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmTecaj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 400)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.nudTecaj)
        Me.Controls.Add(Me.lblTecaj)
        Me.Controls.Add(Me.txtNazivValute)
        Me.Controls.Add(Me.lblNazivValute)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmTecaj"
        Me.Text = "Unos tečaja"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblNazivValute As System.Windows.Forms.Label
    Friend WithEvents txtNazivValute As System.Windows.Forms.TextBox
    Friend WithEvents lblTecaj As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
