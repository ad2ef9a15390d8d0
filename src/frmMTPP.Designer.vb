<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMTPP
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
        Me.lblPP = New System.Windows.Forms.Label()
        Me.cboPP = New System.Windows.Forms.ComboBox()
        Me.lblStopa = New System.Windows.Forms.Label()
        Me.nudStopa = New System.Windows.Forms.NumericUpDown()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(660, 200)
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
        Me.lblMT.Location = New System.Drawing.Point(12, 224)
        Me.lblMT.Size = New System.Drawing.Size(130, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(146, 224)
        Me.cboMT.Size = New System.Drawing.Size(506, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPP
        '
        Me.lblPP.Location = New System.Drawing.Point(12, 252)
        Me.lblPP.Size = New System.Drawing.Size(130, 20)
        Me.lblPP.Name = "lblPP"
        Me.lblPP.Text = "Grupa PP"
        Me.lblPP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPP
        '
        Me.cboPP.Location = New System.Drawing.Point(146, 252)
        Me.cboPP.Size = New System.Drawing.Size(506, 21)
        Me.cboPP.Name = "cboPP"
        Me.cboPP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblStopa
        '
        Me.lblStopa.Location = New System.Drawing.Point(12, 280)
        Me.lblStopa.Size = New System.Drawing.Size(130, 20)
        Me.lblStopa.Name = "lblStopa"
        Me.lblStopa.Text = "Stopa %"
        Me.lblStopa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudStopa
        '
        Me.nudStopa.Location = New System.Drawing.Point(146, 280)
        Me.nudStopa.Size = New System.Drawing.Size(100, 20)
        Me.nudStopa.Name = "nudStopa"
        Me.nudStopa.Maximum = New Decimal(100)
        Me.nudStopa.DecimalPlaces = 2
        Me.nudStopa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAktivno
        '
        Me.chkAktivno.Location = New System.Drawing.Point(146, 308)
        Me.chkAktivno.Size = New System.Drawing.Size(506, 20)
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.Text = "Aktivno"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 348)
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
        Me.btnSpremi.Location = New System.Drawing.Point(130, 348)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 348)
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
        Me.btnOdustani.Location = New System.Drawing.Point(562, 348)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmMTPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 396)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.chkAktivno)
        Me.Controls.Add(Me.nudStopa)
        Me.Controls.Add(Me.lblStopa)
        Me.Controls.Add(Me.cboPP)
        Me.Controls.Add(Me.lblPP)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMTPP"
        Me.Text = "Porez na potrošnju mjesta troška"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblPP As System.Windows.Forms.Label
    Friend WithEvents cboPP As System.Windows.Forms.ComboBox
    Friend WithEvents lblStopa As System.Windows.Forms.Label
    Friend WithEvents nudStopa As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAktivno As System.Windows.Forms.CheckBox
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
