<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIspisCjenika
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIspisCjenika))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNazivDok = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnCjenik = New System.Windows.Forms.Button()
        Me.btnDeklaracije = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvCjenik = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.nudKolicina)
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNazivDok)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudKolicina
        '
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtNazivDok
        '
        resources.ApplyResources(Me.txtNazivDok, "txtNazivDok")
        Me.txtNazivDok.Name = "txtNazivDok"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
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
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.btnCjenik)
        Me.GroupBox2.Controls.Add(Me.btnDeklaracije)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnCjenik
        '
        Me.btnCjenik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCjenik.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCjenik.Image = My.Resources.Resources.spreadsheet_32x32
        resources.ApplyResources(Me.btnCjenik, "btnCjenik")
        Me.btnCjenik.Name = "btnCjenik"
        Me.btnCjenik.TabStop = False
        Me.btnCjenik.UseVisualStyleBackColor = True
        '
        'btnDeklaracije
        '
        Me.btnDeklaracije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeklaracije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeklaracije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDeklaracije.Image = My.Resources.Resources.cut_2_32x32
        resources.ApplyResources(Me.btnDeklaracije, "btnDeklaracije")
        Me.btnDeklaracije.Name = "btnDeklaracije"
        Me.btnDeklaracije.TabStop = False
        Me.btnDeklaracije.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.dgvCjenik)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvCjenik
        '
        Me.dgvCjenik.AllowUserToAddRows = False
        Me.dgvCjenik.AllowUserToDeleteRows = False
        Me.dgvCjenik.AllowUserToResizeColumns = False
        Me.dgvCjenik.AllowUserToResizeRows = False
        Me.dgvCjenik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCjenik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCjenik.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvCjenik, "dgvCjenik")
        Me.dgvCjenik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvCjenik.MultiSelect = False
        Me.dgvCjenik.Name = "dgvCjenik"
        Me.dgvCjenik.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvCjenik.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCjenik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCjenik.TabStop = False
        '
        'frmIspisCjenika
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmIspisCjenika"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDeklaracije As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvCjenik As System.Windows.Forms.DataGridView
    Friend WithEvents btnCjenik As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNazivDok As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
End Class
