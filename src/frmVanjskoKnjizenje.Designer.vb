<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVanjskoKnjizenje
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVanjskoKnjizenje))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.rbPPbezRepke = New System.Windows.Forms.RadioButton
        Me.dgvPP = New System.Windows.Forms.DataGridView
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StopaPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rbPPsRepkom = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkRazdvoji_HP = New System.Windows.Forms.CheckBox
        Me.dgvPDV = New System.Windows.Forms.DataGridView
        Me.Stopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaUgo_H = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PorezUgo_H = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaUgo_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PorezUgo_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaTrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PorezTrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OsnovicaUk = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PorezUk = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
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
        Me.lblNCPicaRep = New System.Windows.Forms.Label
        Me.lblNCHranaRep = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblNCRep = New System.Windows.Forms.Label
        Me.lblNCRepTrg = New System.Windows.Forms.Label
        Me.lblNCRepUgo = New System.Windows.Forms.Label
        Me.lblNCPice = New System.Windows.Forms.Label
        Me.lblNabProd = New System.Windows.Forms.Label
        Me.lblNCHrana = New System.Windows.Forms.Label
        Me.lblNetto = New System.Windows.Forms.Label
        Me.lblNabProdTrg = New System.Windows.Forms.Label
        Me.lblNabProdUgo = New System.Windows.Forms.Label
        Me.lblNettoTrg = New System.Windows.Forms.Label
        Me.lblNettoUgo = New System.Windows.Forms.Label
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
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvPDV, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.ForeColor = System.Drawing.Color.White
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
        Me.Label4.ForeColor = System.Drawing.Color.White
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
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        Me.btnIspis.Image = My.Resources.Resources.impressora_32x32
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
        Me.btnOdustani.Image = My.Resources.Resources.close_32x32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbPPbezRepke)
        Me.GroupBox6.Controls.Add(Me.dgvPP)
        Me.GroupBox6.Controls.Add(Me.rbPPsRepkom)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'rbPPbezRepke
        '
        resources.ApplyResources(Me.rbPPbezRepke, "rbPPbezRepke")
        Me.rbPPbezRepke.Checked = True
        Me.rbPPbezRepke.ForeColor = System.Drawing.Color.White
        Me.rbPPbezRepke.Name = "rbPPbezRepke"
        Me.rbPPbezRepke.TabStop = True
        Me.rbPPbezRepke.UseVisualStyleBackColor = True
        '
        'dgvPP
        '
        Me.dgvPP.AllowUserToAddRows = False
        Me.dgvPP.AllowUserToDeleteRows = False
        Me.dgvPP.AllowUserToResizeColumns = False
        Me.dgvPP.AllowUserToResizeRows = False
        Me.dgvPP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Naziv, Me.StopaPP, Me.OsnovicaPP, Me.IznosPP})
        Me.dgvPP.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPP.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPP.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPP, "dgvPP")
        Me.dgvPP.Name = "dgvPP"
        Me.dgvPP.ReadOnly = True
        Me.dgvPP.RowHeadersVisible = False
        Me.dgvPP.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPP.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'StopaPP
        '
        Me.StopaPP.DataPropertyName = "StopaPP"
        resources.ApplyResources(Me.StopaPP, "StopaPP")
        Me.StopaPP.Name = "StopaPP"
        Me.StopaPP.ReadOnly = True
        '
        'OsnovicaPP
        '
        Me.OsnovicaPP.DataPropertyName = "OsnovicaPP"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.OsnovicaPP.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.OsnovicaPP, "OsnovicaPP")
        Me.OsnovicaPP.Name = "OsnovicaPP"
        Me.OsnovicaPP.ReadOnly = True
        '
        'IznosPP
        '
        Me.IznosPP.DataPropertyName = "IznosPP"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.IznosPP.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.IznosPP, "IznosPP")
        Me.IznosPP.Name = "IznosPP"
        Me.IznosPP.ReadOnly = True
        '
        'rbPPsRepkom
        '
        resources.ApplyResources(Me.rbPPsRepkom, "rbPPsRepkom")
        Me.rbPPsRepkom.ForeColor = System.Drawing.Color.White
        Me.rbPPsRepkom.Name = "rbPPsRepkom"
        Me.rbPPsRepkom.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkRazdvoji_HP)
        Me.GroupBox5.Controls.Add(Me.dgvPDV)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'chkRazdvoji_HP
        '
        resources.ApplyResources(Me.chkRazdvoji_HP, "chkRazdvoji_HP")
        Me.chkRazdvoji_HP.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkRazdvoji_HP.Name = "chkRazdvoji_HP"
        Me.chkRazdvoji_HP.UseVisualStyleBackColor = False
        '
        'dgvPDV
        '
        Me.dgvPDV.AllowUserToAddRows = False
        Me.dgvPDV.AllowUserToDeleteRows = False
        Me.dgvPDV.AllowUserToResizeColumns = False
        Me.dgvPDV.AllowUserToResizeRows = False
        Me.dgvPDV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPDV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPDV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPDV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Stopa, Me.OsnovicaUgo_H, Me.PorezUgo_H, Me.OsnovicaUgo_P, Me.PorezUgo_P, Me.OsnovicaTrg, Me.PorezTrg, Me.OsnovicaUk, Me.PorezUk})
        Me.dgvPDV.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPDV.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvPDV, "dgvPDV")
        Me.dgvPDV.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPDV.Name = "dgvPDV"
        Me.dgvPDV.ReadOnly = True
        Me.dgvPDV.RowHeadersVisible = False
        Me.dgvPDV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPDV.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPDV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPDV.TabStop = False
        '
        'Stopa
        '
        Me.Stopa.DataPropertyName = "Stopa"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Stopa.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Stopa, "Stopa")
        Me.Stopa.Name = "Stopa"
        Me.Stopa.ReadOnly = True
        '
        'OsnovicaUgo_H
        '
        Me.OsnovicaUgo_H.DataPropertyName = "OsnovicaUgoH"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.OsnovicaUgo_H.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.OsnovicaUgo_H, "OsnovicaUgo_H")
        Me.OsnovicaUgo_H.Name = "OsnovicaUgo_H"
        Me.OsnovicaUgo_H.ReadOnly = True
        '
        'PorezUgo_H
        '
        Me.PorezUgo_H.DataPropertyName = "PorezUgoH"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.PorezUgo_H.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.PorezUgo_H, "PorezUgo_H")
        Me.PorezUgo_H.Name = "PorezUgo_H"
        Me.PorezUgo_H.ReadOnly = True
        '
        'OsnovicaUgo_P
        '
        Me.OsnovicaUgo_P.DataPropertyName = "OsnovicaUgoP"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.OsnovicaUgo_P.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.OsnovicaUgo_P, "OsnovicaUgo_P")
        Me.OsnovicaUgo_P.Name = "OsnovicaUgo_P"
        Me.OsnovicaUgo_P.ReadOnly = True
        '
        'PorezUgo_P
        '
        Me.PorezUgo_P.DataPropertyName = "PorezUgoP"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.PorezUgo_P.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.PorezUgo_P, "PorezUgo_P")
        Me.PorezUgo_P.Name = "PorezUgo_P"
        Me.PorezUgo_P.ReadOnly = True
        '
        'OsnovicaTrg
        '
        Me.OsnovicaTrg.DataPropertyName = "OsnovicaTrg"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.OsnovicaTrg.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.OsnovicaTrg, "OsnovicaTrg")
        Me.OsnovicaTrg.Name = "OsnovicaTrg"
        Me.OsnovicaTrg.ReadOnly = True
        '
        'PorezTrg
        '
        Me.PorezTrg.DataPropertyName = "PorezTrg"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.PorezTrg.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.PorezTrg, "PorezTrg")
        Me.PorezTrg.Name = "PorezTrg"
        Me.PorezTrg.ReadOnly = True
        '
        'OsnovicaUk
        '
        Me.OsnovicaUk.DataPropertyName = "OsnovicaUk"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.OsnovicaUk.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.OsnovicaUk, "OsnovicaUk")
        Me.OsnovicaUk.Name = "OsnovicaUk"
        Me.OsnovicaUk.ReadOnly = True
        '
        'PorezUk
        '
        Me.PorezUk.DataPropertyName = "PorezUk"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.PorezUk.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.PorezUk, "PorezUk")
        Me.PorezUk.Name = "PorezUk"
        Me.PorezUk.ReadOnly = True
        '
        'GroupBox4
        '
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
        Me.GroupBox4.Controls.Add(Me.lblNCPicaRep)
        Me.GroupBox4.Controls.Add(Me.lblNCHranaRep)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.lblNCRep)
        Me.GroupBox4.Controls.Add(Me.lblNCRepTrg)
        Me.GroupBox4.Controls.Add(Me.lblNCRepUgo)
        Me.GroupBox4.Controls.Add(Me.lblNCPice)
        Me.GroupBox4.Controls.Add(Me.lblNabProd)
        Me.GroupBox4.Controls.Add(Me.lblNCHrana)
        Me.GroupBox4.Controls.Add(Me.lblNetto)
        Me.GroupBox4.Controls.Add(Me.lblNabProdTrg)
        Me.GroupBox4.Controls.Add(Me.lblNabProdUgo)
        Me.GroupBox4.Controls.Add(Me.lblNettoTrg)
        Me.GroupBox4.Controls.Add(Me.lblNettoUgo)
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
        'lbltxtBezPoreza
        '
        resources.ApplyResources(Me.lbltxtBezPoreza, "lbltxtBezPoreza")
        Me.lbltxtBezPoreza.ForeColor = System.Drawing.Color.White
        Me.lbltxtBezPoreza.Name = "lbltxtBezPoreza"
        '
        'lblBezPorezaUgo
        '
        resources.ApplyResources(Me.lblBezPorezaUgo, "lblBezPorezaUgo")
        Me.lblBezPorezaUgo.ForeColor = System.Drawing.Color.White
        Me.lblBezPorezaUgo.Name = "lblBezPorezaUgo"
        '
        'lblBezPorezaTrg
        '
        resources.ApplyResources(Me.lblBezPorezaTrg, "lblBezPorezaTrg")
        Me.lblBezPorezaTrg.ForeColor = System.Drawing.Color.White
        Me.lblBezPorezaTrg.Name = "lblBezPorezaTrg"
        '
        'lblBezPoreza
        '
        resources.ApplyResources(Me.lblBezPoreza, "lblBezPoreza")
        Me.lblBezPoreza.ForeColor = System.Drawing.Color.White
        Me.lblBezPoreza.Name = "lblBezPoreza"
        '
        'lblAmbalaza
        '
        resources.ApplyResources(Me.lblAmbalaza, "lblAmbalaza")
        Me.lblAmbalaza.ForeColor = System.Drawing.Color.White
        Me.lblAmbalaza.Name = "lblAmbalaza"
        '
        'lblAmbalazaTrg
        '
        resources.ApplyResources(Me.lblAmbalazaTrg, "lblAmbalazaTrg")
        Me.lblAmbalazaTrg.ForeColor = System.Drawing.Color.White
        Me.lblAmbalazaTrg.Name = "lblAmbalazaTrg"
        '
        'lblAmbalazaUgo
        '
        resources.ApplyResources(Me.lblAmbalazaUgo, "lblAmbalazaUgo")
        Me.lblAmbalazaUgo.ForeColor = System.Drawing.Color.White
        Me.lblAmbalazaUgo.Name = "lblAmbalazaUgo"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'lblPopusti
        '
        resources.ApplyResources(Me.lblPopusti, "lblPopusti")
        Me.lblPopusti.ForeColor = System.Drawing.Color.White
        Me.lblPopusti.Name = "lblPopusti"
        '
        'lblPopustiTrg
        '
        resources.ApplyResources(Me.lblPopustiTrg, "lblPopustiTrg")
        Me.lblPopustiTrg.ForeColor = System.Drawing.Color.White
        Me.lblPopustiTrg.Name = "lblPopustiTrg"
        '
        'lblPopustiUgo
        '
        resources.ApplyResources(Me.lblPopustiUgo, "lblPopustiUgo")
        Me.lblPopustiUgo.ForeColor = System.Drawing.Color.White
        Me.lblPopustiUgo.Name = "lblPopustiUgo"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'lblNCPicaRep
        '
        resources.ApplyResources(Me.lblNCPicaRep, "lblNCPicaRep")
        Me.lblNCPicaRep.ForeColor = System.Drawing.Color.White
        Me.lblNCPicaRep.Name = "lblNCPicaRep"
        '
        'lblNCHranaRep
        '
        resources.ApplyResources(Me.lblNCHranaRep, "lblNCHranaRep")
        Me.lblNCHranaRep.ForeColor = System.Drawing.Color.White
        Me.lblNCHranaRep.Name = "lblNCHranaRep"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Name = "Label53"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'lblNCRep
        '
        resources.ApplyResources(Me.lblNCRep, "lblNCRep")
        Me.lblNCRep.ForeColor = System.Drawing.Color.White
        Me.lblNCRep.Name = "lblNCRep"
        '
        'lblNCRepTrg
        '
        resources.ApplyResources(Me.lblNCRepTrg, "lblNCRepTrg")
        Me.lblNCRepTrg.ForeColor = System.Drawing.Color.White
        Me.lblNCRepTrg.Name = "lblNCRepTrg"
        '
        'lblNCRepUgo
        '
        resources.ApplyResources(Me.lblNCRepUgo, "lblNCRepUgo")
        Me.lblNCRepUgo.ForeColor = System.Drawing.Color.White
        Me.lblNCRepUgo.Name = "lblNCRepUgo"
        '
        'lblNCPice
        '
        resources.ApplyResources(Me.lblNCPice, "lblNCPice")
        Me.lblNCPice.ForeColor = System.Drawing.Color.White
        Me.lblNCPice.Name = "lblNCPice"
        '
        'lblNabProd
        '
        resources.ApplyResources(Me.lblNabProd, "lblNabProd")
        Me.lblNabProd.ForeColor = System.Drawing.Color.White
        Me.lblNabProd.Name = "lblNabProd"
        '
        'lblNCHrana
        '
        resources.ApplyResources(Me.lblNCHrana, "lblNCHrana")
        Me.lblNCHrana.ForeColor = System.Drawing.Color.White
        Me.lblNCHrana.Name = "lblNCHrana"
        '
        'lblNetto
        '
        resources.ApplyResources(Me.lblNetto, "lblNetto")
        Me.lblNetto.ForeColor = System.Drawing.Color.White
        Me.lblNetto.Name = "lblNetto"
        '
        'lblNabProdTrg
        '
        resources.ApplyResources(Me.lblNabProdTrg, "lblNabProdTrg")
        Me.lblNabProdTrg.ForeColor = System.Drawing.Color.White
        Me.lblNabProdTrg.Name = "lblNabProdTrg"
        '
        'lblNabProdUgo
        '
        resources.ApplyResources(Me.lblNabProdUgo, "lblNabProdUgo")
        Me.lblNabProdUgo.ForeColor = System.Drawing.Color.White
        Me.lblNabProdUgo.Name = "lblNabProdUgo"
        '
        'lblNettoTrg
        '
        resources.ApplyResources(Me.lblNettoTrg, "lblNettoTrg")
        Me.lblNettoTrg.ForeColor = System.Drawing.Color.White
        Me.lblNettoTrg.Name = "lblNettoTrg"
        '
        'lblNettoUgo
        '
        resources.ApplyResources(Me.lblNettoUgo, "lblNettoUgo")
        Me.lblNettoUgo.ForeColor = System.Drawing.Color.White
        Me.lblNettoUgo.Name = "lblNettoUgo"
        '
        'lblBrutto
        '
        resources.ApplyResources(Me.lblBrutto, "lblBrutto")
        Me.lblBrutto.ForeColor = System.Drawing.Color.White
        Me.lblBrutto.Name = "lblBrutto"
        '
        'lblBruttoTrg
        '
        resources.ApplyResources(Me.lblBruttoTrg, "lblBruttoTrg")
        Me.lblBruttoTrg.ForeColor = System.Drawing.Color.White
        Me.lblBruttoTrg.Name = "lblBruttoTrg"
        '
        'lblBruttoUgo
        '
        resources.ApplyResources(Me.lblBruttoUgo, "lblBruttoUgo")
        Me.lblBruttoUgo.ForeColor = System.Drawing.Color.White
        Me.lblBruttoUgo.Name = "lblBruttoUgo"
        '
        'lblUkBrutto
        '
        resources.ApplyResources(Me.lblUkBrutto, "lblUkBrutto")
        Me.lblUkBrutto.ForeColor = System.Drawing.Color.White
        Me.lblUkBrutto.Name = "lblUkBrutto"
        '
        'lblUkBruttoTrg
        '
        resources.ApplyResources(Me.lblUkBruttoTrg, "lblUkBruttoTrg")
        Me.lblUkBruttoTrg.ForeColor = System.Drawing.Color.White
        Me.lblUkBruttoTrg.Name = "lblUkBruttoTrg"
        '
        'lblUkBruttoUgo
        '
        resources.ApplyResources(Me.lblUkBruttoUgo, "lblUkBruttoUgo")
        Me.lblUkBruttoUgo.ForeColor = System.Drawing.Color.White
        Me.lblUkBruttoUgo.Name = "lblUkBruttoUgo"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'frmVanjskoKnjizenje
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
        Me.Name = "frmVanjskoKnjizenje"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvPDV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblNabProd As System.Windows.Forms.Label
    Friend WithEvents lblNCHrana As System.Windows.Forms.Label
    Friend WithEvents lblNetto As System.Windows.Forms.Label
    Friend WithEvents lblNabProdTrg As System.Windows.Forms.Label
    Friend WithEvents lblNabProdUgo As System.Windows.Forms.Label
    Friend WithEvents lblNettoTrg As System.Windows.Forms.Label
    Friend WithEvents lblNettoUgo As System.Windows.Forms.Label
    Friend WithEvents lblBrutto As System.Windows.Forms.Label
    Friend WithEvents lblBruttoTrg As System.Windows.Forms.Label
    Friend WithEvents lblBruttoUgo As System.Windows.Forms.Label
    Friend WithEvents lblUkBrutto As System.Windows.Forms.Label
    Friend WithEvents lblUkBruttoTrg As System.Windows.Forms.Label
    Friend WithEvents lblUkBruttoUgo As System.Windows.Forms.Label
    Friend WithEvents lblNCPice As System.Windows.Forms.Label
    Friend WithEvents lblNCPicaRep As System.Windows.Forms.Label
    Friend WithEvents lblNCHranaRep As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblNCRep As System.Windows.Forms.Label
    Friend WithEvents lblNCRepTrg As System.Windows.Forms.Label
    Friend WithEvents lblNCRepUgo As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPP As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPDV As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblAmbalaza As System.Windows.Forms.Label
    Friend WithEvents lblAmbalazaTrg As System.Windows.Forms.Label
    Friend WithEvents lblAmbalazaUgo As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblPopusti As System.Windows.Forms.Label
    Friend WithEvents lblPopustiTrg As System.Windows.Forms.Label
    Friend WithEvents lblPopustiUgo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbPPbezRepke As System.Windows.Forms.RadioButton
    Friend WithEvents rbPPsRepkom As System.Windows.Forms.RadioButton
    Friend WithEvents lblBezPoreza As System.Windows.Forms.Label
    Friend WithEvents lblBezPorezaTrg As System.Windows.Forms.Label
    Friend WithEvents lblBezPorezaUgo As System.Windows.Forms.Label
    Friend WithEvents lbltxtBezPoreza As System.Windows.Forms.Label
    Friend WithEvents chkRazdvoji_HP As System.Windows.Forms.CheckBox
    Friend WithEvents Stopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaUgo_H As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorezUgo_H As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaUgo_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorezUgo_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaTrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorezTrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaUk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PorezUk As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
