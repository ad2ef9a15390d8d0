<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdermanSetup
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
        Me.lblID = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.lblSerijskiBroj = New System.Windows.Forms.Label()
        Me.nudSerijskiBroj = New System.Windows.Forms.NumericUpDown()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblBrBrivovik = New System.Windows.Forms.Label()
        Me.nudBrBrivovik = New System.Windows.Forms.NumericUpDown()
        Me.lblPodBrBrivovik = New System.Windows.Forms.Label()
        Me.nudPodBrBrivovik = New System.Windows.Forms.NumericUpDown()
        Me.chkHardInit = New System.Windows.Forms.CheckBox()
        Me.chkPotrebanInit = New System.Windows.Forms.CheckBox()
        Me.chkPOSRAW = New System.Windows.Forms.CheckBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSerijskiBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPodBrBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(720, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(12, 284)
        Me.lblID.Size = New System.Drawing.Size(130, 20)
        Me.lblID.Name = "lblID"
        Me.lblID.Text = "ID"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudID
        '
        Me.nudID.Location = New System.Drawing.Point(146, 284)
        Me.nudID.Size = New System.Drawing.Size(100, 20)
        Me.nudID.Name = "nudID"
        Me.nudID.Maximum = New Decimal(999999999)
        Me.nudID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudID.Enabled = False
        '
        'lblSerijskiBroj
        '
        Me.lblSerijskiBroj.Location = New System.Drawing.Point(12, 312)
        Me.lblSerijskiBroj.Size = New System.Drawing.Size(130, 20)
        Me.lblSerijskiBroj.Name = "lblSerijskiBroj"
        Me.lblSerijskiBroj.Text = "Serijski broj"
        Me.lblSerijskiBroj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSerijskiBroj
        '
        Me.nudSerijskiBroj.Location = New System.Drawing.Point(146, 312)
        Me.nudSerijskiBroj.Size = New System.Drawing.Size(140, 20)
        Me.nudSerijskiBroj.Name = "nudSerijskiBroj"
        Me.nudSerijskiBroj.Maximum = New Decimal(999999999999)
        Me.nudSerijskiBroj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 340)
        Me.lblMT.Size = New System.Drawing.Size(130, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(146, 340)
        Me.cboMT.Size = New System.Drawing.Size(206, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblBrBrivovik
        '
        Me.lblBrBrivovik.Location = New System.Drawing.Point(12, 368)
        Me.lblBrBrivovik.Size = New System.Drawing.Size(130, 20)
        Me.lblBrBrivovik.Name = "lblBrBrivovik"
        Me.lblBrBrivovik.Text = "Broj blagajne"
        Me.lblBrBrivovik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudBrBrivovik
        '
        Me.nudBrBrivovik.Location = New System.Drawing.Point(146, 368)
        Me.nudBrBrivovik.Size = New System.Drawing.Size(100, 20)
        Me.nudBrBrivovik.Name = "nudBrBrivovik"
        Me.nudBrBrivovik.Maximum = New Decimal(999999999)
        Me.nudBrBrivovik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPodBrBrivovik
        '
        Me.lblPodBrBrivovik.Location = New System.Drawing.Point(372, 284)
        Me.lblPodBrBrivovik.Size = New System.Drawing.Size(130, 20)
        Me.lblPodBrBrivovik.Name = "lblPodBrBrivovik"
        Me.lblPodBrBrivovik.Text = "Podbroj blagajne"
        Me.lblPodBrBrivovik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPodBrBrivovik
        '
        Me.nudPodBrBrivovik.Location = New System.Drawing.Point(506, 284)
        Me.nudPodBrBrivovik.Size = New System.Drawing.Size(100, 20)
        Me.nudPodBrBrivovik.Name = "nudPodBrBrivovik"
        Me.nudPodBrBrivovik.Maximum = New Decimal(999999999)
        Me.nudPodBrBrivovik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkHardInit
        '
        Me.chkHardInit.Location = New System.Drawing.Point(506, 312)
        Me.chkHardInit.Size = New System.Drawing.Size(206, 20)
        Me.chkHardInit.Name = "chkHardInit"
        Me.chkHardInit.Text = "Hard init"
        '
        'chkPotrebanInit
        '
        Me.chkPotrebanInit.Location = New System.Drawing.Point(506, 340)
        Me.chkPotrebanInit.Size = New System.Drawing.Size(206, 20)
        Me.chkPotrebanInit.Name = "chkPotrebanInit"
        Me.chkPotrebanInit.Text = "Potreban init"
        '
        'chkPOSRAW
        '
        Me.chkPOSRAW.Location = New System.Drawing.Point(506, 368)
        Me.chkPOSRAW.Size = New System.Drawing.Size(206, 20)
        Me.chkPOSRAW.Name = "chkPOSRAW"
        Me.chkPOSRAW.Text = "POS RAW ispis"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 408)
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
        Me.btnSpremi.Location = New System.Drawing.Point(130, 408)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 408)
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
        Me.btnOdustani.Location = New System.Drawing.Point(622, 408)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmOrdermanSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 456)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.chkPOSRAW)
        Me.Controls.Add(Me.chkPotrebanInit)
        Me.Controls.Add(Me.chkHardInit)
        Me.Controls.Add(Me.nudPodBrBrivovik)
        Me.Controls.Add(Me.lblPodBrBrivovik)
        Me.Controls.Add(Me.nudBrBrivovik)
        Me.Controls.Add(Me.lblBrBrivovik)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.nudSerijskiBroj)
        Me.Controls.Add(Me.lblSerijskiBroj)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmOrdermanSetup"
        Me.Text = "Orderman - prijava terminala"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSerijskiBroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPodBrBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSerijskiBroj As System.Windows.Forms.Label
    Friend WithEvents nudSerijskiBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblBrBrivovik As System.Windows.Forms.Label
    Friend WithEvents nudBrBrivovik As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPodBrBrivovik As System.Windows.Forms.Label
    Friend WithEvents nudPodBrBrivovik As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHardInit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPotrebanInit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPOSRAW As System.Windows.Forms.CheckBox
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
