<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledArtikalaNormativa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledArtikalaNormativa))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbProizvodniArtikli = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbSvi = New System.Windows.Forms.RadioButton()
        Me.rbAktivni = New System.Windows.Forms.RadioButton()
        Me.rbNeaktivni = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbSredina = New System.Windows.Forms.RadioButton()
        Me.rbPocetak = New System.Windows.Forms.RadioButton()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.rbSastojci = New System.Windows.Forms.RadioButton()
        Me.rbProdajniArtikli = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvDesnoP = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDesno = New System.Windows.Forms.DataGridView()
        Me.Id1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Normativ1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvLijevo = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvDesnoP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDesno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLijevo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rbProizvodniArtikli)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.rbSastojci)
        Me.GroupBox1.Controls.Add(Me.rbProdajniArtikli)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'rbProizvodniArtikli
        '
        resources.ApplyResources(Me.rbProizvodniArtikli, "rbProizvodniArtikli")
        Me.rbProizvodniArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProizvodniArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbProizvodniArtikli.Name = "rbProizvodniArtikli"
        Me.rbProizvodniArtikli.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbSvi)
        Me.GroupBox5.Controls.Add(Me.rbAktivni)
        Me.GroupBox5.Controls.Add(Me.rbNeaktivni)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbSvi
        '
        resources.ApplyResources(Me.rbSvi, "rbSvi")
        Me.rbSvi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSvi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSvi.Name = "rbSvi"
        Me.rbSvi.UseVisualStyleBackColor = True
        '
        'rbAktivni
        '
        resources.ApplyResources(Me.rbAktivni, "rbAktivni")
        Me.rbAktivni.Checked = True
        Me.rbAktivni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAktivni.Name = "rbAktivni"
        Me.rbAktivni.TabStop = True
        Me.rbAktivni.UseVisualStyleBackColor = True
        '
        'rbNeaktivni
        '
        resources.ApplyResources(Me.rbNeaktivni, "rbNeaktivni")
        Me.rbNeaktivni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNeaktivni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNeaktivni.Name = "rbNeaktivni"
        Me.rbNeaktivni.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbSredina)
        Me.GroupBox2.Controls.Add(Me.rbPocetak)
        Me.GroupBox2.Controls.Add(Me.txtNaziv)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbSredina
        '
        resources.ApplyResources(Me.rbSredina, "rbSredina")
        Me.rbSredina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSredina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSredina.Name = "rbSredina"
        Me.rbSredina.UseVisualStyleBackColor = True
        '
        'rbPocetak
        '
        resources.ApplyResources(Me.rbPocetak, "rbPocetak")
        Me.rbPocetak.Checked = True
        Me.rbPocetak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPocetak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPocetak.Name = "rbPocetak"
        Me.rbPocetak.TabStop = True
        Me.rbPocetak.UseVisualStyleBackColor = True
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'rbSastojci
        '
        resources.ApplyResources(Me.rbSastojci, "rbSastojci")
        Me.rbSastojci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSastojci.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbSastojci.Name = "rbSastojci"
        Me.rbSastojci.UseVisualStyleBackColor = True
        '
        'rbProdajniArtikli
        '
        resources.ApplyResources(Me.rbProdajniArtikli, "rbProdajniArtikli")
        Me.rbProdajniArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProdajniArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.rbProdajniArtikli.Name = "rbProdajniArtikli"
        Me.rbProdajniArtikli.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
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
        Me.btnPrikazi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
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
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.dgvDesnoP)
        Me.GroupBox4.Controls.Add(Me.dgvDesno)
        Me.GroupBox4.Controls.Add(Me.dgvLijevo)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'dgvDesnoP
        '
        Me.dgvDesnoP.AllowUserToAddRows = False
        Me.dgvDesnoP.AllowUserToDeleteRows = False
        Me.dgvDesnoP.AllowUserToResizeColumns = False
        Me.dgvDesnoP.AllowUserToResizeRows = False
        Me.dgvDesnoP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDesnoP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDesnoP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDesnoP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgvDesnoP.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDesnoP.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvDesnoP.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvDesnoP, "dgvDesnoP")
        Me.dgvDesnoP.MultiSelect = False
        Me.dgvDesnoP.Name = "dgvDesnoP"
        Me.dgvDesnoP.ReadOnly = True
        Me.dgvDesnoP.RowHeadersVisible = False
        Me.dgvDesnoP.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvDesnoP.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvDesnoP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDesnoP.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Naziv"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "NormativNeto"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = "0"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'dgvDesno
        '
        Me.dgvDesno.AllowUserToAddRows = False
        Me.dgvDesno.AllowUserToDeleteRows = False
        Me.dgvDesno.AllowUserToResizeColumns = False
        Me.dgvDesno.AllowUserToResizeRows = False
        Me.dgvDesno.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDesno.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvDesno.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDesno.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id1, Me.Naziv1, Me.Normativ1})
        Me.dgvDesno.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDesno.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDesno.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvDesno, "dgvDesno")
        Me.dgvDesno.MultiSelect = False
        Me.dgvDesno.Name = "dgvDesno"
        Me.dgvDesno.ReadOnly = True
        Me.dgvDesno.RowHeadersVisible = False
        Me.dgvDesno.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvDesno.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDesno.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDesno.TabStop = False
        '
        'Id1
        '
        Me.Id1.DataPropertyName = "ID"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Id1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Id1, "Id1")
        Me.Id1.Name = "Id1"
        Me.Id1.ReadOnly = True
        '
        'Naziv1
        '
        Me.Naziv1.DataPropertyName = "Naziv"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv1.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Naziv1, "Naziv1")
        Me.Naziv1.Name = "Naziv1"
        Me.Naziv1.ReadOnly = True
        '
        'Normativ1
        '
        Me.Normativ1.DataPropertyName = "NormativNeto"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.Normativ1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Normativ1, "Normativ1")
        Me.Normativ1.Name = "Normativ1"
        Me.Normativ1.ReadOnly = True
        '
        'dgvLijevo
        '
        Me.dgvLijevo.AllowUserToAddRows = False
        Me.dgvLijevo.AllowUserToDeleteRows = False
        Me.dgvLijevo.AllowUserToResizeColumns = False
        Me.dgvLijevo.AllowUserToResizeRows = False
        Me.dgvLijevo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLijevo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLijevo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvLijevo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Aktivan})
        Me.dgvLijevo.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLijevo.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvLijevo.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvLijevo, "dgvLijevo")
        Me.dgvLijevo.MultiSelect = False
        Me.dgvLijevo.Name = "dgvLijevo"
        Me.dgvLijevo.ReadOnly = True
        Me.dgvLijevo.RowHeadersVisible = False
        Me.dgvLijevo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvLijevo.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvLijevo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLijevo.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ID.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'frmPregledArtikalaNormativa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledArtikalaNormativa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvDesnoP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDesno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLijevo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents rbSastojci As System.Windows.Forms.RadioButton
    Friend WithEvents rbProdajniArtikli As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvDesno As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLijevo As System.Windows.Forms.DataGridView
    Friend WithEvents rbSredina As System.Windows.Forms.RadioButton
    Friend WithEvents rbPocetak As System.Windows.Forms.RadioButton
    Friend WithEvents Id1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Normativ1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbNeaktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbSvi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbProizvodniArtikli As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvDesnoP As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
