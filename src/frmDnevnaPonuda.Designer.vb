<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDnevnaPonuda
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 18)
        Me.lblMT.Size = New System.Drawing.Size(90, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(110, 18)
        Me.cboMT.Size = New System.Drawing.Size(220, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDatum
        '
        Me.lblDatum.Location = New System.Drawing.Point(338, 18)
        Me.lblDatum.Size = New System.Drawing.Size(40, 20)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Text = "Datum"
        Me.lblDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDatum
        '
        Me.dtpDatum.Location = New System.Drawing.Point(386, 18)
        Me.dtpDatum.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatum.CustomFormat = "dd.MM.yyyy"
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 52)
        Me.dgv.Size = New System.Drawing.Size(600, 360)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = False
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 436)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(502, 436)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmDnevnaPonuda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 484)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.dtpDatum)
        Me.Controls.Add(Me.lblDatum)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmDnevnaPonuda"
        Me.Text = "Dnevna ponuda"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
