<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_vanjsko_knjizenje
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_vanjsko_knjizenje))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.dgvPDV = New System.Windows.Forms.DataGridView
        Me.hrana = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.pdv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.o_ugo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.p_ugo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.o_trg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.p_trg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.o_usl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.p_usl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.o_vp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.p_vp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chkRazdvoji_HP = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.dgvPP = New System.Windows.Forms.DataGridView
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StopaPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblNettoVP = New System.Windows.Forms.Label
        Me.lblBruttoVP = New System.Windows.Forms.Label
        Me.lblNCPiceRep = New System.Windows.Forms.Label
        Me.lblNCHranaRep = New System.Windows.Forms.Label
        Me.lblNCPice = New System.Windows.Forms.Label
        Me.lblNCHrana = New System.Windows.Forms.Label
        Me.lblNCPiceVP = New System.Windows.Forms.Label
        Me.lblNCHranaVP = New System.Windows.Forms.Label
        Me.lblNettoUsl = New System.Windows.Forms.Label
        Me.lblNetto = New System.Windows.Forms.Label
        Me.lblNettoTrg = New System.Windows.Forms.Label
        Me.lblNettoUgo = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblBezPorezaUsl = New System.Windows.Forms.Label
        Me.lblPopustiUsl = New System.Windows.Forms.Label
        Me.lblUkNettoUsl = New System.Windows.Forms.Label
        Me.lblBruttoUsl = New System.Windows.Forms.Label
        Me.lblukBruttoUsl = New System.Windows.Forms.Label
        Me.lblBezPorezaVP = New System.Windows.Forms.Label
        Me.lblAmbalazaVP = New System.Windows.Forms.Label
        Me.lblPopustiVP = New System.Windows.Forms.Label
        Me.lblNabProdVP = New System.Windows.Forms.Label
        Me.lblUkNettoVP = New System.Windows.Forms.Label
        Me.lblUkBruttoVP = New System.Windows.Forms.Label
        Me.lbltxtBezPoreza = New System.Windows.Forms.Label
        Me.lblBezPorezaUgo = New System.Windows.Forms.Label
        Me.lblBezPorezaTrg = New System.Windows.Forms.Label
        Me.lblBezPoreza = New System.Windows.Forms.Label
        Me.lblAmbalaza = New System.Windows.Forms.Label
        Me.lblAmbalazaTrg = New System.Windows.Forms.Label
        Me.lblAmbalazaUgo = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblPopusti = New System.Windows.Forms.Label
        Me.lblPopustiTrg = New System.Windows.Forms.Label
        Me.lblPopustiUgo = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblNCPicaRepUgo = New System.Windows.Forms.Label
        Me.lblNCHranaRepUgo = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblNCRep = New System.Windows.Forms.Label
        Me.lblNCRepTrg = New System.Windows.Forms.Label
        Me.lblNCRepUgo = New System.Windows.Forms.Label
        Me.lblNCPiceUgo = New System.Windows.Forms.Label
        Me.lblNabProd = New System.Windows.Forms.Label
        Me.lblNCHranaUgo = New System.Windows.Forms.Label
        Me.lblUkNetto = New System.Windows.Forms.Label
        Me.lblNabProdTrg = New System.Windows.Forms.Label
        Me.lblNabProdUgo = New System.Windows.Forms.Label
        Me.lblUkNettoTrg = New System.Windows.Forms.Label
        Me.lblUkNettoUgo = New System.Windows.Forms.Label
        Me.lblBrutto = New System.Windows.Forms.Label
        Me.lblBruttoTrg = New System.Windows.Forms.Label
        Me.lblBruttoUgo = New System.Windows.Forms.Label
        Me.lblUkBrutto = New System.Windows.Forms.Label
        Me.lblUkBruttoTrg = New System.Windows.Forms.Label
        Me.lblUkBruttoUgo = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnOdustani = New DevExpress.XtraEditors.SimpleButton
        Me.btnIspis = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrikaz = New DevExpress.XtraEditors.SimpleButton
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.PDV_repka = New System.Windows.Forms.CheckBox
        Me.PP_repka = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.dgvPDV)
        Me.GroupBox5.Controls.Add(Me.chkRazdvoji_HP)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgvPDV
        '
        Me.dgvPDV.AllowUserToAddRows = False
        Me.dgvPDV.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPDV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPDV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPDV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hrana, Me.pdv, Me.o_ugo, Me.p_ugo, Me.o_trg, Me.p_trg, Me.o_usl, Me.p_usl, Me.o_vp, Me.p_vp})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPDV.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvPDV, "dgvPDV")
        Me.dgvPDV.Name = "dgvPDV"
        Me.dgvPDV.ReadOnly = True
        Me.dgvPDV.RowHeadersVisible = False
        Me.dgvPDV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'hrana
        '
        Me.hrana.DataPropertyName = "hrana"
        resources.ApplyResources(Me.hrana, "hrana")
        Me.hrana.Name = "hrana"
        Me.hrana.ReadOnly = True
        '
        'pdv
        '
        Me.pdv.DataPropertyName = "pdv"
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.pdv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.pdv, "pdv")
        Me.pdv.Name = "pdv"
        Me.pdv.ReadOnly = True
        '
        'o_ugo
        '
        Me.o_ugo.DataPropertyName = "o_ugo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.o_ugo.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.o_ugo, "o_ugo")
        Me.o_ugo.Name = "o_ugo"
        Me.o_ugo.ReadOnly = True
        '
        'p_ugo
        '
        Me.p_ugo.DataPropertyName = "p_ugo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.p_ugo.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.p_ugo, "p_ugo")
        Me.p_ugo.Name = "p_ugo"
        Me.p_ugo.ReadOnly = True
        '
        'o_trg
        '
        Me.o_trg.DataPropertyName = "o_trg"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.o_trg.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.o_trg, "o_trg")
        Me.o_trg.Name = "o_trg"
        Me.o_trg.ReadOnly = True
        '
        'p_trg
        '
        Me.p_trg.DataPropertyName = "p_trg"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.p_trg.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.p_trg, "p_trg")
        Me.p_trg.Name = "p_trg"
        Me.p_trg.ReadOnly = True
        '
        'o_usl
        '
        Me.o_usl.DataPropertyName = "o_usl"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.o_usl.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.o_usl, "o_usl")
        Me.o_usl.Name = "o_usl"
        Me.o_usl.ReadOnly = True
        '
        'p_usl
        '
        Me.p_usl.DataPropertyName = "p_usl"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.p_usl.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.p_usl, "p_usl")
        Me.p_usl.Name = "p_usl"
        Me.p_usl.ReadOnly = True
        '
        'o_vp
        '
        Me.o_vp.DataPropertyName = "o_vp"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.o_vp.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.o_vp, "o_vp")
        Me.o_vp.Name = "o_vp"
        Me.o_vp.ReadOnly = True
        '
        'p_vp
        '
        Me.p_vp.DataPropertyName = "p_vp"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.p_vp.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.p_vp, "p_vp")
        Me.p_vp.Name = "p_vp"
        Me.p_vp.ReadOnly = True
        '
        'chkRazdvoji_HP
        '
        resources.ApplyResources(Me.chkRazdvoji_HP, "chkRazdvoji_HP")
        Me.chkRazdvoji_HP.BackColor = System.Drawing.Color.Transparent
        Me.chkRazdvoji_HP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRazdvoji_HP.Name = "chkRazdvoji_HP"
        Me.chkRazdvoji_HP.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.dgvPP)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'dgvPP
        '
        Me.dgvPP.AllowUserToAddRows = False
        Me.dgvPP.AllowUserToDeleteRows = False
        Me.dgvPP.AllowUserToResizeColumns = False
        Me.dgvPP.AllowUserToResizeRows = False
        Me.dgvPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Naziv, Me.StopaPP, Me.OsnovicaPP, Me.IznosPP})
        Me.dgvPP.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPP.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.dgvPP, "dgvPP")
        Me.dgvPP.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPP.Name = "dgvPP"
        Me.dgvPP.ReadOnly = True
        Me.dgvPP.RowHeadersVisible = False
        Me.dgvPP.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPP.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'StopaPP
        '
        Me.StopaPP.DataPropertyName = "Stopa"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.StopaPP.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.StopaPP, "StopaPP")
        Me.StopaPP.Name = "StopaPP"
        Me.StopaPP.ReadOnly = True
        '
        'OsnovicaPP
        '
        Me.OsnovicaPP.DataPropertyName = "osn_pp"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.OsnovicaPP.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.OsnovicaPP, "OsnovicaPP")
        Me.OsnovicaPP.Name = "OsnovicaPP"
        Me.OsnovicaPP.ReadOnly = True
        '
        'IznosPP
        '
        Me.IznosPP.DataPropertyName = "PP"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.IznosPP.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.IznosPP, "IznosPP")
        Me.IznosPP.Name = "IznosPP"
        Me.IznosPP.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblNettoVP)
        Me.GroupBox4.Controls.Add(Me.lblBruttoVP)
        Me.GroupBox4.Controls.Add(Me.lblNCPiceRep)
        Me.GroupBox4.Controls.Add(Me.lblNCHranaRep)
        Me.GroupBox4.Controls.Add(Me.lblNCPice)
        Me.GroupBox4.Controls.Add(Me.lblNCHrana)
        Me.GroupBox4.Controls.Add(Me.lblNCPiceVP)
        Me.GroupBox4.Controls.Add(Me.lblNCHranaVP)
        Me.GroupBox4.Controls.Add(Me.lblNettoUsl)
        Me.GroupBox4.Controls.Add(Me.lblNetto)
        Me.GroupBox4.Controls.Add(Me.lblNettoTrg)
        Me.GroupBox4.Controls.Add(Me.lblNettoUgo)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.lblBezPorezaUsl)
        Me.GroupBox4.Controls.Add(Me.lblPopustiUsl)
        Me.GroupBox4.Controls.Add(Me.lblUkNettoUsl)
        Me.GroupBox4.Controls.Add(Me.lblBruttoUsl)
        Me.GroupBox4.Controls.Add(Me.lblukBruttoUsl)
        Me.GroupBox4.Controls.Add(Me.lblBezPorezaVP)
        Me.GroupBox4.Controls.Add(Me.lblAmbalazaVP)
        Me.GroupBox4.Controls.Add(Me.lblPopustiVP)
        Me.GroupBox4.Controls.Add(Me.lblNabProdVP)
        Me.GroupBox4.Controls.Add(Me.lblUkNettoVP)
        Me.GroupBox4.Controls.Add(Me.lblUkBruttoVP)
        Me.GroupBox4.Controls.Add(Me.lbltxtBezPoreza)
        Me.GroupBox4.Controls.Add(Me.lblBezPorezaUgo)
        Me.GroupBox4.Controls.Add(Me.lblBezPorezaTrg)
        Me.GroupBox4.Controls.Add(Me.lblBezPoreza)
        Me.GroupBox4.Controls.Add(Me.lblAmbalaza)
        Me.GroupBox4.Controls.Add(Me.lblAmbalazaTrg)
        Me.GroupBox4.Controls.Add(Me.lblAmbalazaUgo)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.lblPopusti)
        Me.GroupBox4.Controls.Add(Me.lblPopustiTrg)
        Me.GroupBox4.Controls.Add(Me.lblPopustiUgo)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.lblNCPicaRepUgo)
        Me.GroupBox4.Controls.Add(Me.lblNCHranaRepUgo)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.lblNCRep)
        Me.GroupBox4.Controls.Add(Me.lblNCRepTrg)
        Me.GroupBox4.Controls.Add(Me.lblNCRepUgo)
        Me.GroupBox4.Controls.Add(Me.lblNCPiceUgo)
        Me.GroupBox4.Controls.Add(Me.lblNabProd)
        Me.GroupBox4.Controls.Add(Me.lblNCHranaUgo)
        Me.GroupBox4.Controls.Add(Me.lblUkNetto)
        Me.GroupBox4.Controls.Add(Me.lblNabProdTrg)
        Me.GroupBox4.Controls.Add(Me.lblNabProdUgo)
        Me.GroupBox4.Controls.Add(Me.lblUkNettoTrg)
        Me.GroupBox4.Controls.Add(Me.lblUkNettoUgo)
        Me.GroupBox4.Controls.Add(Me.lblBrutto)
        Me.GroupBox4.Controls.Add(Me.lblBruttoTrg)
        Me.GroupBox4.Controls.Add(Me.lblBruttoUgo)
        Me.GroupBox4.Controls.Add(Me.lblUkBrutto)
        Me.GroupBox4.Controls.Add(Me.lblUkBruttoTrg)
        Me.GroupBox4.Controls.Add(Me.lblUkBruttoUgo)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblNettoVP
        '
        resources.ApplyResources(Me.lblNettoVP, "lblNettoVP")
        Me.lblNettoVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNettoVP.Name = "lblNettoVP"
        '
        'lblBruttoVP
        '
        resources.ApplyResources(Me.lblBruttoVP, "lblBruttoVP")
        Me.lblBruttoVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBruttoVP.Name = "lblBruttoVP"
        '
        'lblNCPiceRep
        '
        resources.ApplyResources(Me.lblNCPiceRep, "lblNCPiceRep")
        Me.lblNCPiceRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCPiceRep.Name = "lblNCPiceRep"
        '
        'lblNCHranaRep
        '
        resources.ApplyResources(Me.lblNCHranaRep, "lblNCHranaRep")
        Me.lblNCHranaRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCHranaRep.Name = "lblNCHranaRep"
        '
        'lblNCPice
        '
        resources.ApplyResources(Me.lblNCPice, "lblNCPice")
        Me.lblNCPice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCPice.Name = "lblNCPice"
        '
        'lblNCHrana
        '
        resources.ApplyResources(Me.lblNCHrana, "lblNCHrana")
        Me.lblNCHrana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCHrana.Name = "lblNCHrana"
        '
        'lblNCPiceVP
        '
        resources.ApplyResources(Me.lblNCPiceVP, "lblNCPiceVP")
        Me.lblNCPiceVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCPiceVP.Name = "lblNCPiceVP"
        '
        'lblNCHranaVP
        '
        resources.ApplyResources(Me.lblNCHranaVP, "lblNCHranaVP")
        Me.lblNCHranaVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCHranaVP.Name = "lblNCHranaVP"
        '
        'lblNettoUsl
        '
        resources.ApplyResources(Me.lblNettoUsl, "lblNettoUsl")
        Me.lblNettoUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNettoUsl.Name = "lblNettoUsl"
        '
        'lblNetto
        '
        resources.ApplyResources(Me.lblNetto, "lblNetto")
        Me.lblNetto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNetto.Name = "lblNetto"
        '
        'lblNettoTrg
        '
        resources.ApplyResources(Me.lblNettoTrg, "lblNettoTrg")
        Me.lblNettoTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNettoTrg.Name = "lblNettoTrg"
        '
        'lblNettoUgo
        '
        resources.ApplyResources(Me.lblNettoUgo, "lblNettoUgo")
        Me.lblNettoUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNettoUgo.Name = "lblNettoUgo"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Name = "Label39"
        '
        'lblBezPorezaUsl
        '
        resources.ApplyResources(Me.lblBezPorezaUsl, "lblBezPorezaUsl")
        Me.lblBezPorezaUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBezPorezaUsl.Name = "lblBezPorezaUsl"
        '
        'lblPopustiUsl
        '
        resources.ApplyResources(Me.lblPopustiUsl, "lblPopustiUsl")
        Me.lblPopustiUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPopustiUsl.Name = "lblPopustiUsl"
        '
        'lblUkNettoUsl
        '
        resources.ApplyResources(Me.lblUkNettoUsl, "lblUkNettoUsl")
        Me.lblUkNettoUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkNettoUsl.Name = "lblUkNettoUsl"
        '
        'lblBruttoUsl
        '
        resources.ApplyResources(Me.lblBruttoUsl, "lblBruttoUsl")
        Me.lblBruttoUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBruttoUsl.Name = "lblBruttoUsl"
        '
        'lblukBruttoUsl
        '
        resources.ApplyResources(Me.lblukBruttoUsl, "lblukBruttoUsl")
        Me.lblukBruttoUsl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblukBruttoUsl.Name = "lblukBruttoUsl"
        '
        'lblBezPorezaVP
        '
        resources.ApplyResources(Me.lblBezPorezaVP, "lblBezPorezaVP")
        Me.lblBezPorezaVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBezPorezaVP.Name = "lblBezPorezaVP"
        '
        'lblAmbalazaVP
        '
        resources.ApplyResources(Me.lblAmbalazaVP, "lblAmbalazaVP")
        Me.lblAmbalazaVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmbalazaVP.Name = "lblAmbalazaVP"
        '
        'lblPopustiVP
        '
        resources.ApplyResources(Me.lblPopustiVP, "lblPopustiVP")
        Me.lblPopustiVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPopustiVP.Name = "lblPopustiVP"
        '
        'lblNabProdVP
        '
        resources.ApplyResources(Me.lblNabProdVP, "lblNabProdVP")
        Me.lblNabProdVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNabProdVP.Name = "lblNabProdVP"
        '
        'lblUkNettoVP
        '
        resources.ApplyResources(Me.lblUkNettoVP, "lblUkNettoVP")
        Me.lblUkNettoVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkNettoVP.Name = "lblUkNettoVP"
        '
        'lblUkBruttoVP
        '
        resources.ApplyResources(Me.lblUkBruttoVP, "lblUkBruttoVP")
        Me.lblUkBruttoVP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkBruttoVP.Name = "lblUkBruttoVP"
        '
        'lbltxtBezPoreza
        '
        resources.ApplyResources(Me.lbltxtBezPoreza, "lbltxtBezPoreza")
        Me.lbltxtBezPoreza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltxtBezPoreza.Name = "lbltxtBezPoreza"
        '
        'lblBezPorezaUgo
        '
        resources.ApplyResources(Me.lblBezPorezaUgo, "lblBezPorezaUgo")
        Me.lblBezPorezaUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBezPorezaUgo.Name = "lblBezPorezaUgo"
        '
        'lblBezPorezaTrg
        '
        resources.ApplyResources(Me.lblBezPorezaTrg, "lblBezPorezaTrg")
        Me.lblBezPorezaTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBezPorezaTrg.Name = "lblBezPorezaTrg"
        '
        'lblBezPoreza
        '
        resources.ApplyResources(Me.lblBezPoreza, "lblBezPoreza")
        Me.lblBezPoreza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBezPoreza.Name = "lblBezPoreza"
        '
        'lblAmbalaza
        '
        resources.ApplyResources(Me.lblAmbalaza, "lblAmbalaza")
        Me.lblAmbalaza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmbalaza.Name = "lblAmbalaza"
        '
        'lblAmbalazaTrg
        '
        resources.ApplyResources(Me.lblAmbalazaTrg, "lblAmbalazaTrg")
        Me.lblAmbalazaTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmbalazaTrg.Name = "lblAmbalazaTrg"
        '
        'lblAmbalazaUgo
        '
        resources.ApplyResources(Me.lblAmbalazaUgo, "lblAmbalazaUgo")
        Me.lblAmbalazaUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmbalazaUgo.Name = "lblAmbalazaUgo"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'lblPopusti
        '
        resources.ApplyResources(Me.lblPopusti, "lblPopusti")
        Me.lblPopusti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPopusti.Name = "lblPopusti"
        '
        'lblPopustiTrg
        '
        resources.ApplyResources(Me.lblPopustiTrg, "lblPopustiTrg")
        Me.lblPopustiTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPopustiTrg.Name = "lblPopustiTrg"
        '
        'lblPopustiUgo
        '
        resources.ApplyResources(Me.lblPopustiUgo, "lblPopustiUgo")
        Me.lblPopustiUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPopustiUgo.Name = "lblPopustiUgo"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'lblNCPicaRepUgo
        '
        resources.ApplyResources(Me.lblNCPicaRepUgo, "lblNCPicaRepUgo")
        Me.lblNCPicaRepUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCPicaRepUgo.Name = "lblNCPicaRepUgo"
        '
        'lblNCHranaRepUgo
        '
        resources.ApplyResources(Me.lblNCHranaRepUgo, "lblNCHranaRepUgo")
        Me.lblNCHranaRepUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCHranaRepUgo.Name = "lblNCHranaRepUgo"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Name = "Label54"
        '
        'lblNCRep
        '
        resources.ApplyResources(Me.lblNCRep, "lblNCRep")
        Me.lblNCRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCRep.Name = "lblNCRep"
        '
        'lblNCRepTrg
        '
        resources.ApplyResources(Me.lblNCRepTrg, "lblNCRepTrg")
        Me.lblNCRepTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCRepTrg.Name = "lblNCRepTrg"
        '
        'lblNCRepUgo
        '
        resources.ApplyResources(Me.lblNCRepUgo, "lblNCRepUgo")
        Me.lblNCRepUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCRepUgo.Name = "lblNCRepUgo"
        '
        'lblNCPiceUgo
        '
        resources.ApplyResources(Me.lblNCPiceUgo, "lblNCPiceUgo")
        Me.lblNCPiceUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCPiceUgo.Name = "lblNCPiceUgo"
        '
        'lblNabProd
        '
        resources.ApplyResources(Me.lblNabProd, "lblNabProd")
        Me.lblNabProd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNabProd.Name = "lblNabProd"
        '
        'lblNCHranaUgo
        '
        resources.ApplyResources(Me.lblNCHranaUgo, "lblNCHranaUgo")
        Me.lblNCHranaUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNCHranaUgo.Name = "lblNCHranaUgo"
        '
        'lblUkNetto
        '
        resources.ApplyResources(Me.lblUkNetto, "lblUkNetto")
        Me.lblUkNetto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkNetto.Name = "lblUkNetto"
        '
        'lblNabProdTrg
        '
        resources.ApplyResources(Me.lblNabProdTrg, "lblNabProdTrg")
        Me.lblNabProdTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNabProdTrg.Name = "lblNabProdTrg"
        '
        'lblNabProdUgo
        '
        resources.ApplyResources(Me.lblNabProdUgo, "lblNabProdUgo")
        Me.lblNabProdUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNabProdUgo.Name = "lblNabProdUgo"
        '
        'lblUkNettoTrg
        '
        resources.ApplyResources(Me.lblUkNettoTrg, "lblUkNettoTrg")
        Me.lblUkNettoTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkNettoTrg.Name = "lblUkNettoTrg"
        '
        'lblUkNettoUgo
        '
        resources.ApplyResources(Me.lblUkNettoUgo, "lblUkNettoUgo")
        Me.lblUkNettoUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkNettoUgo.Name = "lblUkNettoUgo"
        '
        'lblBrutto
        '
        resources.ApplyResources(Me.lblBrutto, "lblBrutto")
        Me.lblBrutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrutto.Name = "lblBrutto"
        '
        'lblBruttoTrg
        '
        resources.ApplyResources(Me.lblBruttoTrg, "lblBruttoTrg")
        Me.lblBruttoTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBruttoTrg.Name = "lblBruttoTrg"
        '
        'lblBruttoUgo
        '
        resources.ApplyResources(Me.lblBruttoUgo, "lblBruttoUgo")
        Me.lblBruttoUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBruttoUgo.Name = "lblBruttoUgo"
        '
        'lblUkBrutto
        '
        resources.ApplyResources(Me.lblUkBrutto, "lblUkBrutto")
        Me.lblUkBrutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkBrutto.Name = "lblUkBrutto"
        '
        'lblUkBruttoTrg
        '
        resources.ApplyResources(Me.lblUkBruttoTrg, "lblUkBruttoTrg")
        Me.lblUkBruttoTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkBruttoTrg.Name = "lblUkBruttoTrg"
        '
        'lblUkBruttoUgo
        '
        resources.ApplyResources(Me.lblUkBruttoUgo, "lblUkBruttoUgo")
        Me.lblUkBruttoUgo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkBruttoUgo.Name = "lblUkBruttoUgo"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'btnOdustani
        '
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        '
        'btnIspis
        '
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        '
        'btnPrikaz
        '
        Me.btnPrikaz.Image = My.Resources.Resources.ok_32
        Me.btnPrikaz.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btnPrikaz, "btnPrikaz")
        Me.btnPrikaz.Name = "btnPrikaz"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Name = "Label33"
        '
        'PDV_repka
        '
        resources.ApplyResources(Me.PDV_repka, "PDV_repka")
        Me.PDV_repka.Checked = True
        Me.PDV_repka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PDV_repka.Name = "PDV_repka"
        Me.PDV_repka.UseVisualStyleBackColor = True
        '
        'PP_repka
        '
        resources.ApplyResources(Me.PP_repka, "PP_repka")
        Me.PP_repka.Checked = True
        Me.PP_repka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PP_repka.Name = "PP_repka"
        Me.PP_repka.UseVisualStyleBackColor = True
        '
        'frm_vanjsko_knjizenje
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PP_repka)
        Me.Controls.Add(Me.PDV_repka)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.btnPrikaz)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_vanjsko_knjizenje"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvPDV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRazdvoji_HP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPP As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbltxtBezPoreza As System.Windows.Forms.Label
    Friend WithEvents lblBezPorezaUgo As System.Windows.Forms.Label
    Friend WithEvents lblBezPorezaTrg As System.Windows.Forms.Label
    Friend WithEvents lblBezPoreza As System.Windows.Forms.Label
    Friend WithEvents lblAmbalaza As System.Windows.Forms.Label
    Friend WithEvents lblAmbalazaTrg As System.Windows.Forms.Label
    Friend WithEvents lblAmbalazaUgo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblPopusti As System.Windows.Forms.Label
    Friend WithEvents lblPopustiTrg As System.Windows.Forms.Label
    Friend WithEvents lblPopustiUgo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblNCPicaRepUgo As System.Windows.Forms.Label
    Friend WithEvents lblNCHranaRepUgo As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblNCRep As System.Windows.Forms.Label
    Friend WithEvents lblNCRepTrg As System.Windows.Forms.Label
    Friend WithEvents lblNCRepUgo As System.Windows.Forms.Label
    Friend WithEvents lblNCPiceUgo As System.Windows.Forms.Label
    Friend WithEvents lblNabProd As System.Windows.Forms.Label
    Friend WithEvents lblNCHranaUgo As System.Windows.Forms.Label
    Friend WithEvents lblUkNetto As System.Windows.Forms.Label
    Friend WithEvents lblNabProdTrg As System.Windows.Forms.Label
    Friend WithEvents lblNabProdUgo As System.Windows.Forms.Label
    Friend WithEvents lblUkNettoTrg As System.Windows.Forms.Label
    Friend WithEvents lblUkNettoUgo As System.Windows.Forms.Label
    Friend WithEvents lblBrutto As System.Windows.Forms.Label
    Friend WithEvents lblBruttoTrg As System.Windows.Forms.Label
    Friend WithEvents lblBruttoUgo As System.Windows.Forms.Label
    Friend WithEvents lblUkBrutto As System.Windows.Forms.Label
    Friend WithEvents lblUkBruttoTrg As System.Windows.Forms.Label
    Friend WithEvents lblUkBruttoUgo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIspis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrikaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblBezPorezaVP As System.Windows.Forms.Label
    Friend WithEvents lblAmbalazaVP As System.Windows.Forms.Label
    Friend WithEvents lblPopustiVP As System.Windows.Forms.Label
    Friend WithEvents lblNabProdVP As System.Windows.Forms.Label
    Friend WithEvents lblUkNettoVP As System.Windows.Forms.Label
    Friend WithEvents lblUkBruttoVP As System.Windows.Forms.Label
    Friend WithEvents lblBezPorezaUsl As System.Windows.Forms.Label
    Friend WithEvents lblPopustiUsl As System.Windows.Forms.Label
    Friend WithEvents lblUkNettoUsl As System.Windows.Forms.Label
    Friend WithEvents lblBruttoUsl As System.Windows.Forms.Label
    Friend WithEvents lblukBruttoUsl As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblNettoUsl As System.Windows.Forms.Label
    Friend WithEvents lblNetto As System.Windows.Forms.Label
    Friend WithEvents lblNettoTrg As System.Windows.Forms.Label
    Friend WithEvents lblNettoUgo As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblNCPice As System.Windows.Forms.Label
    Friend WithEvents lblNCHrana As System.Windows.Forms.Label
    Friend WithEvents lblNCPiceVP As System.Windows.Forms.Label
    Friend WithEvents lblNCHranaVP As System.Windows.Forms.Label
    Friend WithEvents lblNCPiceRep As System.Windows.Forms.Label
    Friend WithEvents lblNCHranaRep As System.Windows.Forms.Label
    Friend WithEvents dgvPDV As System.Windows.Forms.DataGridView
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hrana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pdv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o_ugo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents p_ugo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o_trg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents p_trg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o_usl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents p_usl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents o_vp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents p_vp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblNettoVP As System.Windows.Forms.Label
    Friend WithEvents lblBruttoVP As System.Windows.Forms.Label
    Friend WithEvents PDV_repka As System.Windows.Forms.CheckBox
    Friend WithEvents PP_repka As System.Windows.Forms.CheckBox
End Class
