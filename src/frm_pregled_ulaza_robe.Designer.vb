<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pregled_ulaza_robe
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblDobavljac = New System.Windows.Forms.Label()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 15)
        Me.lblMT.Size = New System.Drawing.Size(110, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška:"
        Me.lblMT.AutoSize = False
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(125, 12)
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDobavljac
        '
        Me.lblDobavljac.Location = New System.Drawing.Point(12, 42)
        Me.lblDobavljac.Size = New System.Drawing.Size(110, 20)
        Me.lblDobavljac.Name = "lblDobavljac"
        Me.lblDobavljac.Text = "Dobavljač:"
        Me.lblDobavljac.AutoSize = False
        '
        'cboDobavljac
        '
        Me.cboDobavljac.Location = New System.Drawing.Point(125, 39)
        Me.cboDobavljac.Size = New System.Drawing.Size(250, 21)
        Me.cboDobavljac.Name = "cboDobavljac"
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(390, 15)
        Me.lblPeriod.Size = New System.Drawing.Size(60, 20)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Text = "Period:"
        Me.lblPeriod.AutoSize = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Location = New System.Drawing.Point(450, 12)
        Me.dtpDatumOd.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Location = New System.Drawing.Point(565, 12)
        Me.dtpDatumDo.Size = New System.Drawing.Size(110, 20)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(690, 10)
        Me.btnPrikazi.Size = New System.Drawing.Size(95, 28)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(790, 10)
        Me.btnIspis.Size = New System.Drawing.Size(95, 28)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Text = "Ispis"
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(790, 42)
        Me.btnOdustani.Size = New System.Drawing.Size(95, 28)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 78)
        Me.dgv.Size = New System.Drawing.Size(876, 470)
        Me.dgv.Name = "dgv"
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        '
        'frm_pregled_ulaza_robe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.cboDobavljac)
        Me.Controls.Add(Me.lblDobavljac)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Name = "frm_pregled_ulaza_robe"
        Me.Text = "PREGLED ULAZA ROBE"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblDobavljac As System.Windows.Forms.Label
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
