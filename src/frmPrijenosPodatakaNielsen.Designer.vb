<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrijenosPodatakaNielsen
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
        Me.lblPeriod = New System.Windows.Forms.Label()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.lblLokacija = New System.Windows.Forms.Label()
        Me.txtLokacija = New System.Windows.Forms.TextBox()
        Me.btnLokacija = New System.Windows.Forms.Button()
        Me.btnPrijenos = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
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
        'lblPeriod
        '
        Me.lblPeriod.Location = New System.Drawing.Point(12, 42)
        Me.lblPeriod.Size = New System.Drawing.Size(110, 20)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Text = "Period:"
        Me.lblPeriod.AutoSize = False
        '
        'dtpOd
        '
        Me.dtpOd.Location = New System.Drawing.Point(125, 39)
        Me.dtpOd.Size = New System.Drawing.Size(120, 20)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpDo
        '
        Me.dtpDo.Location = New System.Drawing.Point(255, 39)
        Me.dtpDo.Size = New System.Drawing.Size(120, 20)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblLokacija
        '
        Me.lblLokacija.Location = New System.Drawing.Point(12, 69)
        Me.lblLokacija.Size = New System.Drawing.Size(110, 20)
        Me.lblLokacija.Name = "lblLokacija"
        Me.lblLokacija.Text = "Lokacija:"
        Me.lblLokacija.AutoSize = False
        '
        'txtLokacija
        '
        Me.txtLokacija.Location = New System.Drawing.Point(125, 66)
        Me.txtLokacija.Size = New System.Drawing.Size(300, 20)
        Me.txtLokacija.Name = "txtLokacija"
        '
        'btnLokacija
        '
        Me.btnLokacija.Location = New System.Drawing.Point(430, 64)
        Me.btnLokacija.Size = New System.Drawing.Size(75, 24)
        Me.btnLokacija.Name = "btnLokacija"
        Me.btnLokacija.Text = "..."
        Me.btnLokacija.UseVisualStyleBackColor = True
        '
        'btnPrijenos
        '
        Me.btnPrijenos.Location = New System.Drawing.Point(300, 120)
        Me.btnPrijenos.Size = New System.Drawing.Size(100, 30)
        Me.btnPrijenos.Name = "btnPrijenos"
        Me.btnPrijenos.Text = "Prijenos"
        Me.btnPrijenos.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(405, 120)
        Me.btnOdustani.Size = New System.Drawing.Size(100, 30)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmPrijenosPodatakaNielsen
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 200)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnPrijenos)
        Me.Controls.Add(Me.btnLokacija)
        Me.Controls.Add(Me.txtLokacija)
        Me.Controls.Add(Me.lblLokacija)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Name = "frmPrijenosPodatakaNielsen"
        Me.Text = "PRIJENOS PODATAKA - NIELSEN"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLokacija As System.Windows.Forms.Label
    Friend WithEvents txtLokacija As System.Windows.Forms.TextBox
    Friend WithEvents btnLokacija As System.Windows.Forms.Button
    Friend WithEvents btnPrijenos As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
