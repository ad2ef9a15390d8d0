<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRobniIzmedjuInventura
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRobniIzmedjuInventura))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvPregledRobno = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvRazlikaKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvRazlikaVrijednost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvRazlikaProsCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MprNormKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MprNormNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MprNormProsNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtpisiKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtpisiNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtpisiProsNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RazlikaKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RazlikaNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RazlikaProsNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KaloPosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KaloKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KaloNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OporezivoKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OporezivoNabava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hrana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.cboDoInventure = New System.Windows.Forms.ComboBox()
        Me.cboOdInventure = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPregledRobno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvPregledRobno)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvPregledRobno
        '
        Me.dgvPregledRobno.AllowUserToAddRows = False
        Me.dgvPregledRobno.AllowUserToDeleteRows = False
        Me.dgvPregledRobno.AllowUserToResizeColumns = False
        Me.dgvPregledRobno.AllowUserToResizeRows = False
        Me.dgvPregledRobno.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledRobno.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPregledRobno.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledRobno.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.RB, Me.NazivArtikla, Me.InvRazlikaKol, Me.InvRazlikaVrijednost, Me.InvRazlikaProsCijena, Me.MprNormKolicina, Me.MprNormNabava, Me.MprNormProsNabava, Me.OtpisiKolicina, Me.OtpisiNabava, Me.OtpisiProsNabava, Me.RazlikaKolicina, Me.RazlikaNabava, Me.RazlikaProsNabava, Me.KaloPosto, Me.KaloKolicina, Me.KaloNabava, Me.OporezivoKolicina, Me.OporezivoNabava, Me.StopaPDV, Me.PDV, Me.Hrana})
        Me.dgvPregledRobno.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledRobno.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvPregledRobno, "dgvPregledRobno")
        Me.dgvPregledRobno.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledRobno.MultiSelect = False
        Me.dgvPregledRobno.Name = "dgvPregledRobno"
        Me.dgvPregledRobno.ReadOnly = True
        Me.dgvPregledRobno.RowHeadersVisible = False
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledRobno.RowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvPregledRobno.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledRobno.TabStop = False
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'InvRazlikaKol
        '
        Me.InvRazlikaKol.DataPropertyName = "InvRazlikaKol"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = "0"
        Me.InvRazlikaKol.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.InvRazlikaKol, "InvRazlikaKol")
        Me.InvRazlikaKol.Name = "InvRazlikaKol"
        Me.InvRazlikaKol.ReadOnly = True
        '
        'InvRazlikaVrijednost
        '
        Me.InvRazlikaVrijednost.DataPropertyName = "InvRazlikaVrijednost"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = "0"
        Me.InvRazlikaVrijednost.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.InvRazlikaVrijednost, "InvRazlikaVrijednost")
        Me.InvRazlikaVrijednost.Name = "InvRazlikaVrijednost"
        Me.InvRazlikaVrijednost.ReadOnly = True
        '
        'InvRazlikaProsCijena
        '
        Me.InvRazlikaProsCijena.DataPropertyName = "InvRazlikaProsCijena"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.InvRazlikaProsCijena.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.InvRazlikaProsCijena, "InvRazlikaProsCijena")
        Me.InvRazlikaProsCijena.Name = "InvRazlikaProsCijena"
        Me.InvRazlikaProsCijena.ReadOnly = True
        '
        'MprNormKolicina
        '
        Me.MprNormKolicina.DataPropertyName = "MprNormKolicina"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.MprNormKolicina.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.MprNormKolicina, "MprNormKolicina")
        Me.MprNormKolicina.Name = "MprNormKolicina"
        Me.MprNormKolicina.ReadOnly = True
        '
        'MprNormNabava
        '
        Me.MprNormNabava.DataPropertyName = "MprNormNabava"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.MprNormNabava.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.MprNormNabava, "MprNormNabava")
        Me.MprNormNabava.Name = "MprNormNabava"
        Me.MprNormNabava.ReadOnly = True
        '
        'MprNormProsNabava
        '
        Me.MprNormProsNabava.DataPropertyName = "MprNormProsNabava"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.MprNormProsNabava.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.MprNormProsNabava, "MprNormProsNabava")
        Me.MprNormProsNabava.Name = "MprNormProsNabava"
        Me.MprNormProsNabava.ReadOnly = True
        '
        'OtpisiKolicina
        '
        Me.OtpisiKolicina.DataPropertyName = "OtpisiKolicina"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = "0"
        Me.OtpisiKolicina.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.OtpisiKolicina, "OtpisiKolicina")
        Me.OtpisiKolicina.Name = "OtpisiKolicina"
        Me.OtpisiKolicina.ReadOnly = True
        '
        'OtpisiNabava
        '
        Me.OtpisiNabava.DataPropertyName = "OtpisiNabava"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.OtpisiNabava.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.OtpisiNabava, "OtpisiNabava")
        Me.OtpisiNabava.Name = "OtpisiNabava"
        Me.OtpisiNabava.ReadOnly = True
        '
        'OtpisiProsNabava
        '
        Me.OtpisiProsNabava.DataPropertyName = "OtpisiProsNabava"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.OtpisiProsNabava.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.OtpisiProsNabava, "OtpisiProsNabava")
        Me.OtpisiProsNabava.Name = "OtpisiProsNabava"
        Me.OtpisiProsNabava.ReadOnly = True
        '
        'RazlikaKolicina
        '
        Me.RazlikaKolicina.DataPropertyName = "RazlikaKolicina"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.RazlikaKolicina.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.RazlikaKolicina, "RazlikaKolicina")
        Me.RazlikaKolicina.Name = "RazlikaKolicina"
        Me.RazlikaKolicina.ReadOnly = True
        '
        'RazlikaNabava
        '
        Me.RazlikaNabava.DataPropertyName = "RazlikaNabava"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.RazlikaNabava.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.RazlikaNabava, "RazlikaNabava")
        Me.RazlikaNabava.Name = "RazlikaNabava"
        Me.RazlikaNabava.ReadOnly = True
        '
        'RazlikaProsNabava
        '
        Me.RazlikaProsNabava.DataPropertyName = "RazlikaProsNabava"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.RazlikaProsNabava.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.RazlikaProsNabava, "RazlikaProsNabava")
        Me.RazlikaProsNabava.Name = "RazlikaProsNabava"
        Me.RazlikaProsNabava.ReadOnly = True
        '
        'KaloPosto
        '
        Me.KaloPosto.DataPropertyName = "KaloPosto"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.KaloPosto.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.KaloPosto, "KaloPosto")
        Me.KaloPosto.Name = "KaloPosto"
        Me.KaloPosto.ReadOnly = True
        '
        'KaloKolicina
        '
        Me.KaloKolicina.DataPropertyName = "KaloKolicina"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.KaloKolicina.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.KaloKolicina, "KaloKolicina")
        Me.KaloKolicina.Name = "KaloKolicina"
        Me.KaloKolicina.ReadOnly = True
        '
        'KaloNabava
        '
        Me.KaloNabava.DataPropertyName = "KaloNabava"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.KaloNabava.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.KaloNabava, "KaloNabava")
        Me.KaloNabava.Name = "KaloNabava"
        Me.KaloNabava.ReadOnly = True
        '
        'OporezivoKolicina
        '
        Me.OporezivoKolicina.DataPropertyName = "OporezivoKolicina"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.OporezivoKolicina.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.OporezivoKolicina, "OporezivoKolicina")
        Me.OporezivoKolicina.Name = "OporezivoKolicina"
        Me.OporezivoKolicina.ReadOnly = True
        '
        'OporezivoNabava
        '
        Me.OporezivoNabava.DataPropertyName = "OporezivoNabava"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.OporezivoNabava.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.OporezivoNabava, "OporezivoNabava")
        Me.OporezivoNabava.Name = "OporezivoNabava"
        Me.OporezivoNabava.ReadOnly = True
        '
        'StopaPDV
        '
        Me.StopaPDV.DataPropertyName = "StopaPDV"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.StopaPDV.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.StopaPDV, "StopaPDV")
        Me.StopaPDV.Name = "StopaPDV"
        Me.StopaPDV.ReadOnly = True
        '
        'PDV
        '
        Me.PDV.DataPropertyName = "PDV"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.PDV.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.PDV, "PDV")
        Me.PDV.Name = "PDV"
        Me.PDV.ReadOnly = True
        '
        'Hrana
        '
        Me.Hrana.DataPropertyName = "Hrana"
        resources.ApplyResources(Me.Hrana, "Hrana")
        Me.Hrana.Name = "Hrana"
        Me.Hrana.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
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
        'cboDoInventure
        '
        Me.cboDoInventure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDoInventure.FormattingEnabled = True
        resources.ApplyResources(Me.cboDoInventure, "cboDoInventure")
        Me.cboDoInventure.Name = "cboDoInventure"
        '
        'cboOdInventure
        '
        Me.cboOdInventure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOdInventure.FormattingEnabled = True
        resources.ApplyResources(Me.cboOdInventure, "cboOdInventure")
        Me.cboOdInventure.Name = "cboOdInventure"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboOdInventure)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboDoInventure)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'frmPregledRobniIzmedjuInventura
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPregledRobniIzmedjuInventura"
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvPregledRobno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregledRobno As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDoInventure As System.Windows.Forms.ComboBox
    Friend WithEvents cboOdInventure As System.Windows.Forms.ComboBox
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvRazlikaKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvRazlikaVrijednost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvRazlikaProsCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MprNormKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MprNormNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MprNormProsNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtpisiKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtpisiNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtpisiProsNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RazlikaKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RazlikaNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RazlikaProsNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KaloPosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KaloKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KaloNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OporezivoKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OporezivoNabava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hrana As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
