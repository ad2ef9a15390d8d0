<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeklaracijeKalk2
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox
        Me.dgvDeklaracije = New System.Windows.Forms.DataGridView
        Me.btnIspis = New System.Windows.Forms.Button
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Kalkulacija broj:"
        '
        'nudBroj
        '
        Me.nudBroj.Location = New System.Drawing.Point(480, 12)
        Me.nudBroj.Name = "nudBroj"
        Me.nudBroj.Size = New System.Drawing.Size(80, 20)
        Me.nudBroj.TabIndex = 3
        Me.nudBroj.DecimalPlaces = 0
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudBroj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(570, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Godina:"
        '
        'nudGodina
        '
        Me.nudGodina.Location = New System.Drawing.Point(615, 12)
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Size = New System.Drawing.Size(60, 20)
        Me.nudGodina.TabIndex = 5
        Me.nudGodina.DecimalPlaces = 0
        Me.nudGodina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudGodina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(688, 8)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Size = New System.Drawing.Size(100, 30)
        Me.btnPrikazi.TabIndex = 6
        Me.btnPrikazi.Text = "Prikaži"
        '
        'chkOznaciSve
        '
        Me.chkOznaciSve.Location = New System.Drawing.Point(12, 42)
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.Size = New System.Drawing.Size(250, 17)
        Me.chkOznaciSve.TabIndex = 7
        Me.chkOznaciSve.Text = "Označi sve artikle"
        '
        'dgvDeklaracije
        '
        Me.dgvDeklaracije.Location = New System.Drawing.Point(12, 65)
        Me.dgvDeklaracije.Name = "dgvDeklaracije"
        Me.dgvDeklaracije.Size = New System.Drawing.Size(776, 430)
        Me.dgvDeklaracije.TabIndex = 8
        Me.dgvDeklaracije.AllowUserToAddRows = False
        Me.dgvDeklaracije.AllowUserToDeleteRows = False
        Me.dgvDeklaracije.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDeklaracije.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDeklaracije.MultiSelect = False
        Me.dgvDeklaracije.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(12, 505)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(120, 40)
        Me.btnIspis.TabIndex = 9
        Me.btnIspis.Text = "Ispis"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(688, 505)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 10
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudBroj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudGodina)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.chkOznaciSve)
        Me.Controls.Add(Me.dgvDeklaracije)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmDeklaracijeKalk2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.KeyPreview = True
        Me.Name = "frmDeklaracijeKalk2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ISPIS DEKLARACIJA IZ KALKULACIJE S ODABIROM BROJA KOMADA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents dgvDeklaracije As System.Windows.Forms.DataGridView
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
