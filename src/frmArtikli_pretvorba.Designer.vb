<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikli_pretvorba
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikli_pretvorba))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.txtEANArtikla = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvArtikliUlaz = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtiklaUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudIDArtiklaUlaz = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtiklaUlaz = New System.Windows.Forms.Label()
        Me.txtEANArtiklaUlaz = New System.Windows.Forms.TextBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnDodaj = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.lblPLU = New System.Windows.Forms.Label()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvArtikliUlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaUlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.txtEANArtikla)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEANArtikla
        '
        resources.ApplyResources(Me.txtEANArtikla, "txtEANArtikla")
        Me.txtEANArtikla.Name = "txtEANArtikla"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvArtikliUlaz)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudIDArtiklaUlaz)
        Me.GroupBox2.Controls.Add(Me.lblNazivArtiklaUlaz)
        Me.GroupBox2.Controls.Add(Me.txtEANArtiklaUlaz)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvArtikliUlaz
        '
        Me.dgvArtikliUlaz.AllowUserToAddRows = False
        Me.dgvArtikliUlaz.AllowUserToDeleteRows = False
        Me.dgvArtikliUlaz.AllowUserToResizeColumns = False
        Me.dgvArtikliUlaz.AllowUserToResizeRows = False
        Me.dgvArtikliUlaz.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvArtikliUlaz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikliUlaz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.IDArtiklaUlaz, Me.NazivArtikla})
        Me.dgvArtikliUlaz.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArtikliUlaz.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvArtikliUlaz.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvArtikliUlaz, "dgvArtikliUlaz")
        Me.dgvArtikliUlaz.MultiSelect = False
        Me.dgvArtikliUlaz.Name = "dgvArtikliUlaz"
        Me.dgvArtikliUlaz.ReadOnly = True
        Me.dgvArtikliUlaz.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvArtikliUlaz.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvArtikliUlaz.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArtikliUlaz.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'IDArtiklaUlaz
        '
        Me.IDArtiklaUlaz.DataPropertyName = "IDArtiklaUlaz"
        resources.ApplyResources(Me.IDArtiklaUlaz, "IDArtiklaUlaz")
        Me.IDArtiklaUlaz.Name = "IDArtiklaUlaz"
        Me.IDArtiklaUlaz.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'nudIDArtiklaUlaz
        '
        Me.nudIDArtiklaUlaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtiklaUlaz, "nudIDArtiklaUlaz")
        Me.nudIDArtiklaUlaz.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtiklaUlaz.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudIDArtiklaUlaz.Name = "nudIDArtiklaUlaz"
        Me.nudIDArtiklaUlaz.TabStop = False
        '
        'lblNazivArtiklaUlaz
        '
        Me.lblNazivArtiklaUlaz.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtiklaUlaz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtiklaUlaz, "lblNazivArtiklaUlaz")
        Me.lblNazivArtiklaUlaz.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtiklaUlaz.Name = "lblNazivArtiklaUlaz"
        '
        'txtEANArtiklaUlaz
        '
        resources.ApplyResources(Me.txtEANArtiklaUlaz, "txtEANArtiklaUlaz")
        Me.txtEANArtiklaUlaz.Name = "txtEANArtiklaUlaz"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnDodaj
        '
        Me.btnDodaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDodaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDodaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDodaj.Image = My.Resources.Resources.add_file_32x32
        resources.ApplyResources(Me.btnDodaj, "btnDodaj")
        Me.btnDodaj.Name = "btnDodaj"
        Me.btnDodaj.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'lblPLU
        '
        resources.ApplyResources(Me.lblPLU, "lblPLU")
        Me.lblPLU.BackColor = System.Drawing.Color.Transparent
        Me.lblPLU.ForeColor = System.Drawing.Color.White
        Me.lblPLU.Name = "lblPLU"
        '
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'frmArtikli_pretvorba
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.lblPLU)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnDodaj)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmArtikli_pretvorba"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvArtikliUlaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaUlaz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents txtEANArtikla As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvArtikliUlaz As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtiklaUlaz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtiklaUlaz As System.Windows.Forms.Label
    Friend WithEvents txtEANArtiklaUlaz As System.Windows.Forms.TextBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnDodaj As System.Windows.Forms.Button
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtiklaUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents lblPLU As System.Windows.Forms.Label
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
End Class
