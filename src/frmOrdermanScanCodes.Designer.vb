<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdermanScanCodes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdermanScanCodes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboScanCode = New System.Windows.Forms.ComboBox()
        Me.cboOrderman = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboVrsta = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Orderman = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScanCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboStavka = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.cboOrdermanNa = New System.Windows.Forms.ComboBox()
        Me.cboOrdermanSa = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboScanCode
        '
        Me.cboScanCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboScanCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboScanCode, "cboScanCode")
        Me.cboScanCode.FormattingEnabled = True
        Me.cboScanCode.Items.AddRange(New Object() {resources.GetString("cboScanCode.Items"), resources.GetString("cboScanCode.Items1"), resources.GetString("cboScanCode.Items2"), resources.GetString("cboScanCode.Items3"), resources.GetString("cboScanCode.Items4"), resources.GetString("cboScanCode.Items5"), resources.GetString("cboScanCode.Items6"), resources.GetString("cboScanCode.Items7"), resources.GetString("cboScanCode.Items8"), resources.GetString("cboScanCode.Items9"), resources.GetString("cboScanCode.Items10"), resources.GetString("cboScanCode.Items11"), resources.GetString("cboScanCode.Items12"), resources.GetString("cboScanCode.Items13"), resources.GetString("cboScanCode.Items14"), resources.GetString("cboScanCode.Items15"), resources.GetString("cboScanCode.Items16"), resources.GetString("cboScanCode.Items17"), resources.GetString("cboScanCode.Items18"), resources.GetString("cboScanCode.Items19"), resources.GetString("cboScanCode.Items20"), resources.GetString("cboScanCode.Items21"), resources.GetString("cboScanCode.Items22"), resources.GetString("cboScanCode.Items23"), resources.GetString("cboScanCode.Items24"), resources.GetString("cboScanCode.Items25"), resources.GetString("cboScanCode.Items26"), resources.GetString("cboScanCode.Items27"), resources.GetString("cboScanCode.Items28"), resources.GetString("cboScanCode.Items29"), resources.GetString("cboScanCode.Items30"), resources.GetString("cboScanCode.Items31"), resources.GetString("cboScanCode.Items32"), resources.GetString("cboScanCode.Items33"), resources.GetString("cboScanCode.Items34"), resources.GetString("cboScanCode.Items35"), resources.GetString("cboScanCode.Items36"), resources.GetString("cboScanCode.Items37"), resources.GetString("cboScanCode.Items38"), resources.GetString("cboScanCode.Items39"), resources.GetString("cboScanCode.Items40"), resources.GetString("cboScanCode.Items41"), resources.GetString("cboScanCode.Items42"), resources.GetString("cboScanCode.Items43"), resources.GetString("cboScanCode.Items44"), resources.GetString("cboScanCode.Items45"), resources.GetString("cboScanCode.Items46"), resources.GetString("cboScanCode.Items47"), resources.GetString("cboScanCode.Items48"), resources.GetString("cboScanCode.Items49"), resources.GetString("cboScanCode.Items50"), resources.GetString("cboScanCode.Items51"), resources.GetString("cboScanCode.Items52"), resources.GetString("cboScanCode.Items53"), resources.GetString("cboScanCode.Items54"), resources.GetString("cboScanCode.Items55"), resources.GetString("cboScanCode.Items56"), resources.GetString("cboScanCode.Items57"), resources.GetString("cboScanCode.Items58"), resources.GetString("cboScanCode.Items59"), resources.GetString("cboScanCode.Items60"), resources.GetString("cboScanCode.Items61"), resources.GetString("cboScanCode.Items62"), resources.GetString("cboScanCode.Items63"), resources.GetString("cboScanCode.Items64"), resources.GetString("cboScanCode.Items65"), resources.GetString("cboScanCode.Items66"), resources.GetString("cboScanCode.Items67"), resources.GetString("cboScanCode.Items68"), resources.GetString("cboScanCode.Items69"), resources.GetString("cboScanCode.Items70"), resources.GetString("cboScanCode.Items71"), resources.GetString("cboScanCode.Items72"), resources.GetString("cboScanCode.Items73"), resources.GetString("cboScanCode.Items74"), resources.GetString("cboScanCode.Items75"), resources.GetString("cboScanCode.Items76"), resources.GetString("cboScanCode.Items77"), resources.GetString("cboScanCode.Items78"), resources.GetString("cboScanCode.Items79")})
        Me.cboScanCode.Name = "cboScanCode"
        '
        'cboOrderman
        '
        Me.cboOrderman.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOrderman.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOrderman, "cboOrderman")
        Me.cboOrderman.FormattingEnabled = True
        Me.cboOrderman.Name = "cboOrderman"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'cboVrsta
        '
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrsta, "cboVrsta")
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {resources.GetString("cboVrsta.Items"), resources.GetString("cboVrsta.Items1"), resources.GetString("cboVrsta.Items2")})
        Me.cboVrsta.Name = "cboVrsta"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Orderman, Me.ScanCode, Me.Vrsta, Me.IDStavke, Me.Naziv})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'Orderman
        '
        Me.Orderman.DataPropertyName = "Orderman"
        resources.ApplyResources(Me.Orderman, "Orderman")
        Me.Orderman.Name = "Orderman"
        Me.Orderman.ReadOnly = True
        '
        'ScanCode
        '
        Me.ScanCode.DataPropertyName = "ScanCode"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ScanCode.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.ScanCode, "ScanCode")
        Me.ScanCode.Name = "ScanCode"
        Me.ScanCode.ReadOnly = True
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vrsta.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        '
        'IDStavke
        '
        Me.IDStavke.DataPropertyName = "IDStavke"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDStavke.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.IDStavke, "IDStavke")
        Me.IDStavke.Name = "IDStavke"
        Me.IDStavke.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'cboStavka
        '
        Me.cboStavka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboStavka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboStavka, "cboStavka")
        Me.cboStavka.FormattingEnabled = True
        Me.cboStavka.Items.AddRange(New Object() {resources.GetString("cboStavka.Items"), resources.GetString("cboStavka.Items1")})
        Me.cboStavka.Name = "cboStavka"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Image = My.Resources.Resources.obrisi
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnKopiraj)
        Me.GroupBox1.Controls.Add(Me.cboOrdermanNa)
        Me.GroupBox1.Controls.Add(Me.cboOrdermanSa)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnKopiraj
        '
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.Black
        Me.btnKopiraj.Image = My.Resources.Resources.copy
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'cboOrdermanNa
        '
        Me.cboOrdermanNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOrdermanNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOrdermanNa, "cboOrdermanNa")
        Me.cboOrdermanNa.FormattingEnabled = True
        Me.cboOrdermanNa.Name = "cboOrdermanNa"
        Me.cboOrdermanNa.TabStop = False
        '
        'cboOrdermanSa
        '
        Me.cboOrdermanSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOrdermanSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOrdermanSa, "cboOrdermanSa")
        Me.cboOrdermanSa.FormattingEnabled = True
        Me.cboOrdermanSa.Name = "cboOrdermanSa"
        Me.cboOrdermanSa.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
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
        'frmOrdermanScanCodes
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboStavka)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboVrsta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboOrderman)
        Me.Controls.Add(Me.cboScanCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmOrdermanScanCodes"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboScanCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboOrderman As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboVrsta As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboStavka As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents cboOrdermanNa As System.Windows.Forms.ComboBox
    Friend WithEvents cboOrdermanSa As System.Windows.Forms.ComboBox
    Friend WithEvents Orderman As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScanCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
