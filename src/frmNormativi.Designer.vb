<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNormativi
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNormativi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudIDArtiklaSa = New System.Windows.Forms.NumericUpDown()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.nudVrsta = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtiklaProizv = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtiklaProizv = New System.Windows.Forms.Label()
        Me.txtEANProizv = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.nudNetto = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvNorm = New System.Windows.Forms.DataGridView()
        Me.IDSastojka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdNormG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdNormS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormativiBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.nudBrutto = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudIDArtiklaSast = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtiklaSast = New System.Windows.Forms.Label()
        Me.txtEANSast = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnLog = New System.Windows.Forms.Button()
        Me.btnMT = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.chkProizvodniNorm = New System.Windows.Forms.CheckBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudUkupnoNCNeto = New System.Windows.Forms.NumericUpDown()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown()
        Me.nudPP = New System.Windows.Forms.NumericUpDown()
        Me.nudPDV = New System.Windows.Forms.NumericUpDown()
        Me.nudProdajna = New System.Windows.Forms.NumericUpDown()
        Me.nudUkupnoNCBruto = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvKalkNorm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCJmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCNormativ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCNormativBruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KalkulacijaNormativaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDArtiklaSa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVrsta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaProizv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvNorm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NormativiBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrutto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaSast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudUkupnoNCNeto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudProdajna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkupnoNCBruto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKalkNorm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KalkulacijaNormativaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudIDArtiklaSa)
        Me.GroupBox1.Controls.Add(Me.btnKopiraj)
        Me.GroupBox1.Controls.Add(Me.nudVrsta)
        Me.GroupBox1.Controls.Add(Me.nudIDArtiklaProizv)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtiklaProizv)
        Me.GroupBox1.Controls.Add(Me.txtEANProizv)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudIDArtiklaSa
        '
        Me.nudIDArtiklaSa.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtiklaSa, "nudIDArtiklaSa")
        Me.nudIDArtiklaSa.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtiklaSa.Name = "nudIDArtiklaSa"
        Me.nudIDArtiklaSa.TabStop = False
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
        'nudVrsta
        '
        Me.nudVrsta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudVrsta, "nudVrsta")
        Me.nudVrsta.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudVrsta.Name = "nudVrsta"
        Me.nudVrsta.TabStop = False
        '
        'nudIDArtiklaProizv
        '
        Me.nudIDArtiklaProizv.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtiklaProizv, "nudIDArtiklaProizv")
        Me.nudIDArtiklaProizv.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtiklaProizv.Name = "nudIDArtiklaProizv"
        Me.nudIDArtiklaProizv.TabStop = False
        '
        'lblNazivArtiklaProizv
        '
        Me.lblNazivArtiklaProizv.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtiklaProizv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtiklaProizv, "lblNazivArtiklaProizv")
        Me.lblNazivArtiklaProizv.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtiklaProizv.Name = "lblNazivArtiklaProizv"
        '
        'txtEANProizv
        '
        resources.ApplyResources(Me.txtEANProizv, "txtEANProizv")
        Me.txtEANProizv.Name = "txtEANProizv"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.nudNetto)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.dgvNorm)
        Me.GroupBox2.Controls.Add(Me.nudBrutto)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.nudIDArtiklaSast)
        Me.GroupBox2.Controls.Add(Me.lblNazivArtiklaSast)
        Me.GroupBox2.Controls.Add(Me.txtEANSast)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'nudNetto
        '
        Me.nudNetto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNetto, "nudNetto")
        Me.nudNetto.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudNetto.Name = "nudNetto"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'dgvNorm
        '
        Me.dgvNorm.AllowUserToAddRows = False
        Me.dgvNorm.AllowUserToDeleteRows = False
        Me.dgvNorm.AllowUserToResizeColumns = False
        Me.dgvNorm.AllowUserToResizeRows = False
        Me.dgvNorm.AutoGenerateColumns = False
        Me.dgvNorm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNorm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvNorm, "dgvNorm")
        Me.dgvNorm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvNorm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDSastojka, Me.Naziv, Me.Netto, Me.Brutto, Me.IdNormG, Me.IdNormS})
        Me.dgvNorm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvNorm.DataSource = Me.NormativiBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNorm.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNorm.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvNorm.MultiSelect = False
        Me.dgvNorm.Name = "dgvNorm"
        Me.dgvNorm.ReadOnly = True
        Me.dgvNorm.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvNorm.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvNorm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDSastojka
        '
        Me.IDSastojka.DataPropertyName = "IDSastojka"
        resources.ApplyResources(Me.IDSastojka, "IDSastojka")
        Me.IDSastojka.Name = "IDSastojka"
        Me.IDSastojka.ReadOnly = True
        Me.IDSastojka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Netto
        '
        Me.Netto.DataPropertyName = "NormativNeto"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Netto.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Netto, "Netto")
        Me.Netto.Name = "Netto"
        Me.Netto.ReadOnly = True
        Me.Netto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Brutto
        '
        Me.Brutto.DataPropertyName = "NormativBruto"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Brutto.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Brutto, "Brutto")
        Me.Brutto.Name = "Brutto"
        Me.Brutto.ReadOnly = True
        Me.Brutto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IdNormG
        '
        Me.IdNormG.DataPropertyName = "IdNorm"
        resources.ApplyResources(Me.IdNormG, "IdNormG")
        Me.IdNormG.Name = "IdNormG"
        Me.IdNormG.ReadOnly = True
        '
        'IdNormS
        '
        Me.IdNormS.DataPropertyName = "IdNormS"
        resources.ApplyResources(Me.IdNormS, "IdNormS")
        Me.IdNormS.Name = "IdNormS"
        Me.IdNormS.ReadOnly = True
        '
        'NormativiBindingSource
        '
        Me.NormativiBindingSource.DataMember = "Normativi"
        Me.NormativiBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'nudBrutto
        '
        Me.nudBrutto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudBrutto, "nudBrutto")
        Me.nudBrutto.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudBrutto.Name = "nudBrutto"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'nudIDArtiklaSast
        '
        Me.nudIDArtiklaSast.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtiklaSast, "nudIDArtiklaSast")
        Me.nudIDArtiklaSast.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtiklaSast.Name = "nudIDArtiklaSast"
        Me.nudIDArtiklaSast.TabStop = False
        '
        'lblNazivArtiklaSast
        '
        Me.lblNazivArtiklaSast.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtiklaSast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtiklaSast, "lblNazivArtiklaSast")
        Me.lblNazivArtiklaSast.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtiklaSast.Name = "lblNazivArtiklaSast"
        '
        'txtEANSast
        '
        resources.ApplyResources(Me.txtEANSast, "txtEANSast")
        Me.txtEANSast.Name = "txtEANSast"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnLog)
        Me.GroupBox3.Controls.Add(Me.btnMT)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.chkProizvodniNorm)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnLog
        '
        Me.btnLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLog.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnLog.Image = My.Resources.Resources.action_log_icon_32
        resources.ApplyResources(Me.btnLog, "btnLog")
        Me.btnLog.Name = "btnLog"
        Me.btnLog.TabStop = False
        Me.btnLog.UseVisualStyleBackColor = True
        '
        'btnMT
        '
        Me.btnMT.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMT.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnMT.Image = My.Resources.Resources.branch
        resources.ApplyResources(Me.btnMT, "btnMT")
        Me.btnMT.Name = "btnMT"
        Me.btnMT.TabStop = False
        Me.btnMT.UseVisualStyleBackColor = True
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
        'chkProizvodniNorm
        '
        resources.ApplyResources(Me.chkProizvodniNorm, "chkProizvodniNorm")
        Me.chkProizvodniNorm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProizvodniNorm.Name = "chkProizvodniNorm"
        Me.chkProizvodniNorm.UseVisualStyleBackColor = True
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.nudUkupnoNCNeto)
        Me.GroupBox4.Controls.Add(Me.btnPrikazi)
        Me.GroupBox4.Controls.Add(Me.nudMarzaP)
        Me.GroupBox4.Controls.Add(Me.nudPP)
        Me.GroupBox4.Controls.Add(Me.nudPDV)
        Me.GroupBox4.Controls.Add(Me.nudProdajna)
        Me.GroupBox4.Controls.Add(Me.nudUkupnoNCBruto)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.dgvKalkNorm)
        Me.GroupBox4.Controls.Add(Me.cboMT)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'nudUkupnoNCNeto
        '
        Me.nudUkupnoNCNeto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUkupnoNCNeto, "nudUkupnoNCNeto")
        Me.nudUkupnoNCNeto.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUkupnoNCNeto.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUkupnoNCNeto.Name = "nudUkupnoNCNeto"
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'nudMarzaP
        '
        Me.nudMarzaP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'nudPP
        '
        Me.nudPP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPP, "nudPP")
        Me.nudPP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPP.Name = "nudPP"
        '
        'nudPDV
        '
        Me.nudPDV.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDV, "nudPDV")
        Me.nudPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPDV.Name = "nudPDV"
        '
        'nudProdajna
        '
        Me.nudProdajna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudProdajna, "nudProdajna")
        Me.nudProdajna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudProdajna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudProdajna.Name = "nudProdajna"
        '
        'nudUkupnoNCBruto
        '
        Me.nudUkupnoNCBruto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUkupnoNCBruto, "nudUkupnoNCBruto")
        Me.nudUkupnoNCBruto.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUkupnoNCBruto.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUkupnoNCBruto.Name = "nudUkupnoNCBruto"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'dgvKalkNorm
        '
        Me.dgvKalkNorm.AllowUserToAddRows = False
        Me.dgvKalkNorm.AllowUserToDeleteRows = False
        Me.dgvKalkNorm.AllowUserToResizeColumns = False
        Me.dgvKalkNorm.AllowUserToResizeRows = False
        Me.dgvKalkNorm.AutoGenerateColumns = False
        Me.dgvKalkNorm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKalkNorm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.dgvKalkNorm, "dgvKalkNorm")
        Me.dgvKalkNorm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvKalkNorm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.NCJmj, Me.NCNormativ, Me.NCNormativBruto})
        Me.dgvKalkNorm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvKalkNorm.DataSource = Me.KalkulacijaNormativaBindingSource
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKalkNorm.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvKalkNorm.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvKalkNorm.MultiSelect = False
        Me.dgvKalkNorm.Name = "dgvKalkNorm"
        Me.dgvKalkNorm.ReadOnly = True
        Me.dgvKalkNorm.RowHeadersVisible = False
        Me.dgvKalkNorm.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvKalkNorm.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvKalkNorm.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "IDSastojka"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NCJmj
        '
        Me.NCJmj.DataPropertyName = "NCJmj"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N5"
        DataGridViewCellStyle14.NullValue = "0"
        Me.NCJmj.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.NCJmj, "NCJmj")
        Me.NCJmj.Name = "NCJmj"
        Me.NCJmj.ReadOnly = True
        Me.NCJmj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NCNormativ
        '
        Me.NCNormativ.DataPropertyName = "NCNormativ"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N5"
        DataGridViewCellStyle15.NullValue = "0"
        Me.NCNormativ.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.NCNormativ, "NCNormativ")
        Me.NCNormativ.Name = "NCNormativ"
        Me.NCNormativ.ReadOnly = True
        Me.NCNormativ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NCNormativBruto
        '
        Me.NCNormativBruto.DataPropertyName = "NCNormativBruto"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N5"
        DataGridViewCellStyle16.NullValue = "0"
        Me.NCNormativBruto.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.NCNormativBruto, "NCNormativBruto")
        Me.NCNormativBruto.Name = "NCNormativBruto"
        Me.NCNormativBruto.ReadOnly = True
        Me.NCNormativBruto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KalkulacijaNormativaBindingSource
        '
        Me.KalkulacijaNormativaBindingSource.DataMember = "KalkulacijaNormativa"
        Me.KalkulacijaNormativaBindingSource.DataSource = Me.RenveRiaDataSet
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'frmNormativi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNormativi"
        ' The entry order that Enter follows: the product's EAN, then the ingredient's EAN, its net
        ' and its gross quantity.
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox4.TabIndex = 3
        Me.txtEANSast.TabIndex = 0
        Me.nudNetto.TabIndex = 1
        Me.nudBrutto.TabIndex = 2
        Me.Button1.TabIndex = 3
        Me.dgvNorm.TabIndex = 4
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDArtiklaSa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVrsta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaProizv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudNetto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvNorm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NormativiBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrutto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaSast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudUkupnoNCNeto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudProdajna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkupnoNCBruto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKalkNorm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KalkulacijaNormativaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudIDArtiklaProizv As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtiklaProizv As System.Windows.Forms.Label
    Friend WithEvents txtEANProizv As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudBrutto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtiklaSast As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtiklaSast As System.Windows.Forms.Label
    Friend WithEvents txtEANSast As System.Windows.Forms.TextBox
    Friend WithEvents dgvNorm As System.Windows.Forms.DataGridView
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NormativiBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents nudNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkProizvodniNorm As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvKalkNorm As System.Windows.Forms.DataGridView
    Friend WithEvents KalkulacijaNormativaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMarzaP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudProdajna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUkupnoNCBruto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudUkupnoNCNeto As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents nudVrsta As System.Windows.Forms.NumericUpDown
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCJmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCNormativ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCNormativBruto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents nudIDArtiklaSa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnMT As System.Windows.Forms.Button
    Friend WithEvents IDSastojka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdNormG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdNormS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnLog As System.Windows.Forms.Button
End Class
