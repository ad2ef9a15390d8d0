<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLOG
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
        Me.lblOd = New System.Windows.Forms.Label()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.lblDo = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblKasa = New System.Windows.Forms.Label()
        Me.nudKasa = New System.Windows.Forms.NumericUpDown()
        Me.lblOperater = New System.Windows.Forms.Label()
        Me.txtOperater = New System.Windows.Forms.TextBox()
        Me.btnTrazi = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.nudKasa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOd
        '
        Me.lblOd.Location = New System.Drawing.Point(12, 18)
        Me.lblOd.Size = New System.Drawing.Size(24, 20)
        Me.lblOd.Name = "lblOd"
        Me.lblOd.Text = "Od"
        Me.lblOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpOd
        '
        Me.dtpOd.Location = New System.Drawing.Point(44, 18)
        Me.dtpOd.Size = New System.Drawing.Size(130, 20)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd.CustomFormat = "dd.MM.yyyy HH:mm"
        '
        'lblDo
        '
        Me.lblDo.Location = New System.Drawing.Point(182, 18)
        Me.lblDo.Size = New System.Drawing.Size(24, 20)
        Me.lblDo.Name = "lblDo"
        Me.lblDo.Text = "Do"
        Me.lblDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpDo
        '
        Me.dtpDo.Location = New System.Drawing.Point(214, 18)
        Me.dtpDo.Size = New System.Drawing.Size(130, 20)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo.CustomFormat = "dd.MM.yyyy HH:mm"
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(352, 18)
        Me.lblMT.Size = New System.Drawing.Size(24, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "MT"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(384, 18)
        Me.cboMT.Size = New System.Drawing.Size(170, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblKasa
        '
        Me.lblKasa.Location = New System.Drawing.Point(562, 18)
        Me.lblKasa.Size = New System.Drawing.Size(34, 20)
        Me.lblKasa.Name = "lblKasa"
        Me.lblKasa.Text = "Kasa"
        Me.lblKasa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudKasa
        '
        Me.nudKasa.Location = New System.Drawing.Point(604, 18)
        Me.nudKasa.Size = New System.Drawing.Size(60, 20)
        Me.nudKasa.Name = "nudKasa"
        Me.nudKasa.Maximum = New Decimal(999999999)
        Me.nudKasa.Minimum = New Decimal(-1)
        Me.nudKasa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOperater
        '
        Me.lblOperater.Location = New System.Drawing.Point(672, 18)
        Me.lblOperater.Size = New System.Drawing.Size(56, 20)
        Me.lblOperater.Name = "lblOperater"
        Me.lblOperater.Text = "Operater"
        Me.lblOperater.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOperater
        '
        Me.txtOperater.Location = New System.Drawing.Point(736, 18)
        Me.txtOperater.Size = New System.Drawing.Size(110, 20)
        Me.txtOperater.Name = "txtOperater"
        '
        'btnTrazi
        '
        Me.btnTrazi.Location = New System.Drawing.Point(854, 12)
        Me.btnTrazi.Size = New System.Drawing.Size(80, 32)
        Me.btnTrazi.Name = "btnTrazi"
        Me.btnTrazi.Text = "Traži"
        Me.btnTrazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTrazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnTrazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrazi.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 52)
        Me.dgv.Size = New System.Drawing.Size(940, 420)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(842, 496)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmLOG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 544)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnTrazi)
        Me.Controls.Add(Me.txtOperater)
        Me.Controls.Add(Me.lblOperater)
        Me.Controls.Add(Me.nudKasa)
        Me.Controls.Add(Me.lblKasa)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.lblDo)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.lblOd)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmLOG"
        Me.Text = "LOG"
        CType(Me.nudKasa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOd As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDo As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblKasa As System.Windows.Forms.Label
    Friend WithEvents nudKasa As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOperater As System.Windows.Forms.Label
    Friend WithEvents txtOperater As System.Windows.Forms.TextBox
    Friend WithEvents btnTrazi As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
