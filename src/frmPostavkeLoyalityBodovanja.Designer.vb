<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostavkeLoyalityBodovanja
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
        Me.lblKartica = New System.Windows.Forms.Label()
        Me.cboKartica = New System.Windows.Forms.ComboBox()
        Me.lblBodUlaz = New System.Windows.Forms.Label()
        Me.nudBodUlaz = New System.Windows.Forms.NumericUpDown()
        Me.lblBodIzlaz = New System.Windows.Forms.Label()
        Me.nudBodIzlaz = New System.Windows.Forms.NumericUpDown()
        Me.lblMinPotrosnja = New System.Windows.Forms.Label()
        Me.nudMinPotrosnja = New System.Windows.Forms.NumericUpDown()
        Me.lblVrijediOd = New System.Windows.Forms.Label()
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker()
        Me.lblVrijediDo = New System.Windows.Forms.Label()
        Me.dtpVrijediDo = New System.Windows.Forms.DateTimePicker()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBodUlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBodIzlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinPotrosnja, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'lblKartica
        '
        Me.lblKartica.Location = New System.Drawing.Point(12, 284)
        Me.lblKartica.Size = New System.Drawing.Size(130, 20)
        Me.lblKartica.Name = "lblKartica"
        Me.lblKartica.Text = "Kartica"
        Me.lblKartica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboKartica
        '
        Me.cboKartica.Location = New System.Drawing.Point(146, 284)
        Me.cboKartica.Size = New System.Drawing.Size(206, 21)
        Me.cboKartica.Name = "cboKartica"
        Me.cboKartica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblBodUlaz
        '
        Me.lblBodUlaz.Location = New System.Drawing.Point(12, 312)
        Me.lblBodUlaz.Size = New System.Drawing.Size(130, 20)
        Me.lblBodUlaz.Name = "lblBodUlaz"
        Me.lblBodUlaz.Text = "Bodovi ulaz"
        Me.lblBodUlaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudBodUlaz
        '
        Me.nudBodUlaz.Location = New System.Drawing.Point(146, 312)
        Me.nudBodUlaz.Size = New System.Drawing.Size(100, 20)
        Me.nudBodUlaz.Name = "nudBodUlaz"
        Me.nudBodUlaz.Maximum = New Decimal(999999999)
        Me.nudBodUlaz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBodIzlaz
        '
        Me.lblBodIzlaz.Location = New System.Drawing.Point(12, 340)
        Me.lblBodIzlaz.Size = New System.Drawing.Size(130, 20)
        Me.lblBodIzlaz.Name = "lblBodIzlaz"
        Me.lblBodIzlaz.Text = "Bodovi izlaz"
        Me.lblBodIzlaz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudBodIzlaz
        '
        Me.nudBodIzlaz.Location = New System.Drawing.Point(146, 340)
        Me.nudBodIzlaz.Size = New System.Drawing.Size(100, 20)
        Me.nudBodIzlaz.Name = "nudBodIzlaz"
        Me.nudBodIzlaz.Maximum = New Decimal(999999999)
        Me.nudBodIzlaz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinPotrosnja
        '
        Me.lblMinPotrosnja.Location = New System.Drawing.Point(372, 284)
        Me.lblMinPotrosnja.Size = New System.Drawing.Size(130, 20)
        Me.lblMinPotrosnja.Name = "lblMinPotrosnja"
        Me.lblMinPotrosnja.Text = "Min. potrošnja"
        Me.lblMinPotrosnja.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMinPotrosnja
        '
        Me.nudMinPotrosnja.Location = New System.Drawing.Point(506, 284)
        Me.nudMinPotrosnja.Size = New System.Drawing.Size(100, 20)
        Me.nudMinPotrosnja.Name = "nudMinPotrosnja"
        Me.nudMinPotrosnja.Maximum = New Decimal(999999999)
        Me.nudMinPotrosnja.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVrijediOd
        '
        Me.lblVrijediOd.Location = New System.Drawing.Point(372, 312)
        Me.lblVrijediOd.Size = New System.Drawing.Size(130, 20)
        Me.lblVrijediOd.Name = "lblVrijediOd"
        Me.lblVrijediOd.Text = "Vrijedi od"
        Me.lblVrijediOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpVrijediOd
        '
        Me.dtpVrijediOd.Location = New System.Drawing.Point(506, 312)
        Me.dtpVrijediOd.Size = New System.Drawing.Size(120, 20)
        Me.dtpVrijediOd.Name = "dtpVrijediOd"
        Me.dtpVrijediOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVrijediOd.CustomFormat = "dd.MM.yyyy"
        '
        'lblVrijediDo
        '
        Me.lblVrijediDo.Location = New System.Drawing.Point(372, 340)
        Me.lblVrijediDo.Size = New System.Drawing.Size(130, 20)
        Me.lblVrijediDo.Name = "lblVrijediDo"
        Me.lblVrijediDo.Text = "Vrijedi do"
        Me.lblVrijediDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpVrijediDo
        '
        Me.dtpVrijediDo.Location = New System.Drawing.Point(506, 340)
        Me.dtpVrijediDo.Size = New System.Drawing.Size(120, 20)
        Me.dtpVrijediDo.Name = "dtpVrijediDo"
        Me.dtpVrijediDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVrijediDo.CustomFormat = "dd.MM.yyyy"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 380)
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
        Me.btnSpremi.Location = New System.Drawing.Point(130, 380)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 380)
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
        Me.btnOdustani.Location = New System.Drawing.Point(622, 380)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmPostavkeLoyalityBodovanja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 428)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.dtpVrijediDo)
        Me.Controls.Add(Me.lblVrijediDo)
        Me.Controls.Add(Me.dtpVrijediOd)
        Me.Controls.Add(Me.lblVrijediOd)
        Me.Controls.Add(Me.nudMinPotrosnja)
        Me.Controls.Add(Me.lblMinPotrosnja)
        Me.Controls.Add(Me.nudBodIzlaz)
        Me.Controls.Add(Me.lblBodIzlaz)
        Me.Controls.Add(Me.nudBodUlaz)
        Me.Controls.Add(Me.lblBodUlaz)
        Me.Controls.Add(Me.cboKartica)
        Me.Controls.Add(Me.lblKartica)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmPostavkeLoyalityBodovanja"
        Me.Text = "Postavke loyality bodovanja"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBodUlaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBodIzlaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinPotrosnja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblKartica As System.Windows.Forms.Label
    Friend WithEvents cboKartica As System.Windows.Forms.ComboBox
    Friend WithEvents lblBodUlaz As System.Windows.Forms.Label
    Friend WithEvents nudBodUlaz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBodIzlaz As System.Windows.Forms.Label
    Friend WithEvents nudBodIzlaz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMinPotrosnja As System.Windows.Forms.Label
    Friend WithEvents nudMinPotrosnja As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVrijediOd As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVrijediDo As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
