<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLock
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblLockDatum = New System.Windows.Forms.Label()
        Me.dtpLockDatum = New System.Windows.Forms.DateTimePicker()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(660, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 284)
        Me.lblMT.Size = New System.Drawing.Size(130, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(146, 284)
        Me.cboMT.Size = New System.Drawing.Size(506, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblLockDatum
        '
        Me.lblLockDatum.Location = New System.Drawing.Point(12, 312)
        Me.lblLockDatum.Size = New System.Drawing.Size(130, 20)
        Me.lblLockDatum.Name = "lblLockDatum"
        Me.lblLockDatum.Text = "Zaključaj do"
        Me.lblLockDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpLockDatum
        '
        Me.dtpLockDatum.Location = New System.Drawing.Point(146, 312)
        Me.dtpLockDatum.Size = New System.Drawing.Size(120, 20)
        Me.dtpLockDatum.Name = "dtpLockDatum"
        Me.dtpLockDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpLockDatum.CustomFormat = "dd.MM.yyyy"
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 352)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Zaključaj"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(130, 352)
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
        Me.btnOdustani.Location = New System.Drawing.Point(562, 352)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 400)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.dtpLockDatum)
        Me.Controls.Add(Me.lblLockDatum)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmLock"
        Me.Text = "Zaključavanje poslovnog perioda"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblLockDatum As System.Windows.Forms.Label
    Friend WithEvents dtpLockDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
