<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindPLU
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindPLU))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDobavljac = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnOdaberi = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nud6 = New System.Windows.Forms.NumericUpDown()
        Me.lblSifra = New System.Windows.Forms.Label()
        Me.txtSifra = New System.Windows.Forms.TextBox()
        Me.lblEan = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEan = New System.Windows.Forms.TextBox()
        Me.nud0 = New System.Windows.Forms.NumericUpDown()
        Me.nud3 = New System.Windows.Forms.NumericUpDown()
        Me.nud5 = New System.Windows.Forms.NumericUpDown()
        Me.nud2 = New System.Windows.Forms.NumericUpDown()
        Me.nud4 = New System.Windows.Forms.NumericUpDown()
        Me.nud1 = New System.Windows.Forms.NumericUpDown()
        Me.lblNaziv = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Artikli1DataGridView = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Artikli1DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.lblDobavljac)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnOdaberi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblDobavljac
        '
        resources.ApplyResources(Me.lblDobavljac, "lblDobavljac")
        Me.lblDobavljac.Name = "lblDobavljac"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.TabStop = False
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.nud6)
        Me.GroupBox2.Controls.Add(Me.lblSifra)
        Me.GroupBox2.Controls.Add(Me.txtSifra)
        Me.GroupBox2.Controls.Add(Me.lblEan)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtEan)
        Me.GroupBox2.Controls.Add(Me.nud0)
        Me.GroupBox2.Controls.Add(Me.nud3)
        Me.GroupBox2.Controls.Add(Me.nud5)
        Me.GroupBox2.Controls.Add(Me.nud2)
        Me.GroupBox2.Controls.Add(Me.nud4)
        Me.GroupBox2.Controls.Add(Me.nud1)
        Me.GroupBox2.Controls.Add(Me.lblNaziv)
        Me.GroupBox2.Controls.Add(Me.txtInput)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'nud6
        '
        resources.ApplyResources(Me.nud6, "nud6")
        Me.nud6.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud6.Name = "nud6"
        Me.nud6.TabStop = False
        Me.nud6.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'lblSifra
        '
        resources.ApplyResources(Me.lblSifra, "lblSifra")
        Me.lblSifra.ForeColor = System.Drawing.Color.White
        Me.lblSifra.Name = "lblSifra"
        '
        'txtSifra
        '
        Me.txtSifra.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        Me.txtSifra.TabStop = False
        '
        'lblEan
        '
        resources.ApplyResources(Me.lblEan, "lblEan")
        Me.lblEan.ForeColor = System.Drawing.Color.White
        Me.lblEan.Name = "lblEan"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'txtEan
        '
        Me.txtEan.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtEan, "txtEan")
        Me.txtEan.Name = "txtEan"
        Me.txtEan.TabStop = False
        '
        'nud0
        '
        resources.ApplyResources(Me.nud0, "nud0")
        Me.nud0.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud0.Name = "nud0"
        Me.nud0.TabStop = False
        Me.nud0.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nud3
        '
        resources.ApplyResources(Me.nud3, "nud3")
        Me.nud3.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud3.Name = "nud3"
        Me.nud3.TabStop = False
        Me.nud3.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nud5
        '
        resources.ApplyResources(Me.nud5, "nud5")
        Me.nud5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud5.Name = "nud5"
        Me.nud5.TabStop = False
        Me.nud5.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nud2
        '
        resources.ApplyResources(Me.nud2, "nud2")
        Me.nud2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud2.Name = "nud2"
        Me.nud2.TabStop = False
        Me.nud2.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nud4
        '
        resources.ApplyResources(Me.nud4, "nud4")
        Me.nud4.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud4.Name = "nud4"
        Me.nud4.TabStop = False
        Me.nud4.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'nud1
        '
        resources.ApplyResources(Me.nud1, "nud1")
        Me.nud1.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nud1.Name = "nud1"
        Me.nud1.TabStop = False
        Me.nud1.Value = New Decimal(New Integer() {999, 0, 0, 0})
        '
        'lblNaziv
        '
        resources.ApplyResources(Me.lblNaziv, "lblNaziv")
        Me.lblNaziv.ForeColor = System.Drawing.Color.White
        Me.lblNaziv.Name = "lblNaziv"
        '
        'txtInput
        '
        Me.txtInput.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.Artikli1DataGridView)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Artikli1DataGridView
        '
        Me.Artikli1DataGridView.AllowUserToAddRows = False
        Me.Artikli1DataGridView.AllowUserToDeleteRows = False
        Me.Artikli1DataGridView.AllowUserToResizeColumns = False
        Me.Artikli1DataGridView.AllowUserToResizeRows = False
        Me.Artikli1DataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Artikli1DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Artikli1DataGridView.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Artikli1DataGridView.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Artikli1DataGridView, "Artikli1DataGridView")
        Me.Artikli1DataGridView.GridColor = System.Drawing.Color.LightSteelBlue
        Me.Artikli1DataGridView.MultiSelect = False
        Me.Artikli1DataGridView.Name = "Artikli1DataGridView"
        Me.Artikli1DataGridView.ReadOnly = True
        Me.Artikli1DataGridView.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Artikli1DataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.Artikli1DataGridView.RowTemplate.Height = 23
        Me.Artikli1DataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Artikli1DataGridView.TabStop = False
        '
        'frmFindPLU
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindPLU"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Artikli1DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Artikli1DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblDobavljac As System.Windows.Forms.Label
    Friend WithEvents lblNaziv As System.Windows.Forms.Label
    Friend WithEvents nud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtEan As System.Windows.Forms.TextBox
    Friend WithEvents lblSifra As System.Windows.Forms.Label
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents lblEan As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nud6 As System.Windows.Forms.NumericUpDown
End Class
