Imports SmartOffice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRobniTRG2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRobniTRG2))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboIden10 = New System.Windows.Forms.ComboBox
        Me.lblIden10 = New System.Windows.Forms.Label
        Me.chkNePrikazujNula = New System.Windows.Forms.CheckBox
        Me.chkNePrikazujMinus = New System.Windows.Forms.CheckBox
        Me.rbSortPoEanu = New System.Windows.Forms.RadioButton
        Me.rbSortPoNazivu = New System.Windows.Forms.RadioButton
        Me.rbSortPoSifri = New System.Windows.Forms.RadioButton
        Me.chkSviArtikli = New System.Windows.Forms.CheckBox
        Me.cboIden9 = New System.Windows.Forms.ComboBox
        Me.lblIden9 = New System.Windows.Forms.Label
        Me.cboIden8 = New System.Windows.Forms.ComboBox
        Me.lblIden8 = New System.Windows.Forms.Label
        Me.cboIden7 = New System.Windows.Forms.ComboBox
        Me.lblIden7 = New System.Windows.Forms.Label
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.cboIden6 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblIden6 = New System.Windows.Forms.Label
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboIden5 = New System.Windows.Forms.ComboBox
        Me.lblIden5 = New System.Windows.Forms.Label
        Me.cboIden4 = New System.Windows.Forms.ComboBox
        Me.lblIden4 = New System.Windows.Forms.Label
        Me.cboIden3 = New System.Windows.Forms.ComboBox
        Me.lblIden3 = New System.Windows.Forms.Label
        Me.cboIden2 = New System.Windows.Forms.ComboBox
        Me.lblIden2 = New System.Windows.Forms.Label
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboIden1 = New System.Windows.Forms.ComboBox
        Me.lblIden1 = New System.Windows.Forms.Label
        Me.cboOdjeli = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblPLU = New System.Windows.Forms.Label
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkKol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkNC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarzaKn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarzaP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Netto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Stanje = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPV = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popust1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popust2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkPopust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkAmb = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboIden10)
        Me.GroupBox1.Controls.Add(Me.lblIden10)
        Me.GroupBox1.Controls.Add(Me.chkNePrikazujNula)
        Me.GroupBox1.Controls.Add(Me.chkNePrikazujMinus)
        Me.GroupBox1.Controls.Add(Me.rbSortPoEanu)
        Me.GroupBox1.Controls.Add(Me.rbSortPoNazivu)
        Me.GroupBox1.Controls.Add(Me.rbSortPoSifri)
        Me.GroupBox1.Controls.Add(Me.chkSviArtikli)
        Me.GroupBox1.Controls.Add(Me.cboIden9)
        Me.GroupBox1.Controls.Add(Me.lblIden9)
        Me.GroupBox1.Controls.Add(Me.cboIden8)
        Me.GroupBox1.Controls.Add(Me.lblIden8)
        Me.GroupBox1.Controls.Add(Me.cboIden7)
        Me.GroupBox1.Controls.Add(Me.lblIden7)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.cboIden6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblIden6)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboIden5)
        Me.GroupBox1.Controls.Add(Me.lblIden5)
        Me.GroupBox1.Controls.Add(Me.cboIden4)
        Me.GroupBox1.Controls.Add(Me.lblIden4)
        Me.GroupBox1.Controls.Add(Me.cboIden3)
        Me.GroupBox1.Controls.Add(Me.lblIden3)
        Me.GroupBox1.Controls.Add(Me.cboIden2)
        Me.GroupBox1.Controls.Add(Me.lblIden2)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.cboIden1)
        Me.GroupBox1.Controls.Add(Me.lblIden1)
        Me.GroupBox1.Controls.Add(Me.cboOdjeli)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboIden10
        '
        Me.cboIden10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden10, "cboIden10")
        Me.cboIden10.FormattingEnabled = True
        Me.cboIden10.Name = "cboIden10"
        '
        'lblIden10
        '
        resources.ApplyResources(Me.lblIden10, "lblIden10")
        Me.lblIden10.ForeColor = System.Drawing.Color.White
        Me.lblIden10.Name = "lblIden10"
        '
        'chkNePrikazujNula
        '
        resources.ApplyResources(Me.chkNePrikazujNula, "chkNePrikazujNula")
        Me.chkNePrikazujNula.ForeColor = System.Drawing.Color.White
        Me.chkNePrikazujNula.Name = "chkNePrikazujNula"
        Me.chkNePrikazujNula.UseVisualStyleBackColor = True
        '
        'chkNePrikazujMinus
        '
        resources.ApplyResources(Me.chkNePrikazujMinus, "chkNePrikazujMinus")
        Me.chkNePrikazujMinus.ForeColor = System.Drawing.Color.White
        Me.chkNePrikazujMinus.Name = "chkNePrikazujMinus"
        Me.chkNePrikazujMinus.UseVisualStyleBackColor = True
        '
        'rbSortPoEanu
        '
        resources.ApplyResources(Me.rbSortPoEanu, "rbSortPoEanu")
        Me.rbSortPoEanu.ForeColor = System.Drawing.Color.White
        Me.rbSortPoEanu.Name = "rbSortPoEanu"
        Me.rbSortPoEanu.UseVisualStyleBackColor = True
        '
        'rbSortPoNazivu
        '
        resources.ApplyResources(Me.rbSortPoNazivu, "rbSortPoNazivu")
        Me.rbSortPoNazivu.ForeColor = System.Drawing.Color.White
        Me.rbSortPoNazivu.Name = "rbSortPoNazivu"
        Me.rbSortPoNazivu.UseVisualStyleBackColor = True
        '
        'rbSortPoSifri
        '
        resources.ApplyResources(Me.rbSortPoSifri, "rbSortPoSifri")
        Me.rbSortPoSifri.Checked = True
        Me.rbSortPoSifri.ForeColor = System.Drawing.Color.White
        Me.rbSortPoSifri.Name = "rbSortPoSifri"
        Me.rbSortPoSifri.TabStop = True
        Me.rbSortPoSifri.UseVisualStyleBackColor = True
        '
        'chkSviArtikli
        '
        resources.ApplyResources(Me.chkSviArtikli, "chkSviArtikli")
        Me.chkSviArtikli.Checked = True
        Me.chkSviArtikli.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSviArtikli.ForeColor = System.Drawing.Color.White
        Me.chkSviArtikli.Name = "chkSviArtikli"
        Me.chkSviArtikli.UseVisualStyleBackColor = True
        '
        'cboIden9
        '
        Me.cboIden9.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden9.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden9, "cboIden9")
        Me.cboIden9.FormattingEnabled = True
        Me.cboIden9.Name = "cboIden9"
        '
        'lblIden9
        '
        resources.ApplyResources(Me.lblIden9, "lblIden9")
        Me.lblIden9.ForeColor = System.Drawing.Color.White
        Me.lblIden9.Name = "lblIden9"
        '
        'cboIden8
        '
        Me.cboIden8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden8, "cboIden8")
        Me.cboIden8.FormattingEnabled = True
        Me.cboIden8.Name = "cboIden8"
        '
        'lblIden8
        '
        resources.ApplyResources(Me.lblIden8, "lblIden8")
        Me.lblIden8.ForeColor = System.Drawing.Color.White
        Me.lblIden8.Name = "lblIden8"
        '
        'cboIden7
        '
        Me.cboIden7.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden7.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden7, "cboIden7")
        Me.cboIden7.FormattingEnabled = True
        Me.cboIden7.Name = "cboIden7"
        '
        'lblIden7
        '
        resources.ApplyResources(Me.lblIden7, "lblIden7")
        Me.lblIden7.ForeColor = System.Drawing.Color.White
        Me.lblIden7.Name = "lblIden7"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'cboIden6
        '
        Me.cboIden6.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden6.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden6, "cboIden6")
        Me.cboIden6.FormattingEnabled = True
        Me.cboIden6.Name = "cboIden6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'lblIden6
        '
        resources.ApplyResources(Me.lblIden6, "lblIden6")
        Me.lblIden6.ForeColor = System.Drawing.Color.White
        Me.lblIden6.Name = "lblIden6"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'cboIden5
        '
        Me.cboIden5.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden5, "cboIden5")
        Me.cboIden5.FormattingEnabled = True
        Me.cboIden5.Name = "cboIden5"
        '
        'lblIden5
        '
        resources.ApplyResources(Me.lblIden5, "lblIden5")
        Me.lblIden5.ForeColor = System.Drawing.Color.White
        Me.lblIden5.Name = "lblIden5"
        '
        'cboIden4
        '
        Me.cboIden4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden4, "cboIden4")
        Me.cboIden4.FormattingEnabled = True
        Me.cboIden4.Name = "cboIden4"
        '
        'lblIden4
        '
        resources.ApplyResources(Me.lblIden4, "lblIden4")
        Me.lblIden4.ForeColor = System.Drawing.Color.White
        Me.lblIden4.Name = "lblIden4"
        '
        'cboIden3
        '
        Me.cboIden3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden3, "cboIden3")
        Me.cboIden3.FormattingEnabled = True
        Me.cboIden3.Name = "cboIden3"
        '
        'lblIden3
        '
        resources.ApplyResources(Me.lblIden3, "lblIden3")
        Me.lblIden3.ForeColor = System.Drawing.Color.White
        Me.lblIden3.Name = "lblIden3"
        '
        'cboIden2
        '
        Me.cboIden2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden2, "cboIden2")
        Me.cboIden2.FormattingEnabled = True
        Me.cboIden2.Name = "cboIden2"
        '
        'lblIden2
        '
        resources.ApplyResources(Me.lblIden2, "lblIden2")
        Me.lblIden2.ForeColor = System.Drawing.Color.White
        Me.lblIden2.Name = "lblIden2"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'cboIden1
        '
        Me.cboIden1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIden1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIden1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIden1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIden1, "cboIden1")
        Me.cboIden1.FormattingEnabled = True
        Me.cboIden1.Name = "cboIden1"
        '
        'lblIden1
        '
        resources.ApplyResources(Me.lblIden1, "lblIden1")
        Me.lblIden1.ForeColor = System.Drawing.Color.White
        Me.lblIden1.Name = "lblIden1"
        '
        'cboOdjeli
        '
        Me.cboOdjeli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOdjeli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjeli, "cboOdjeli")
        Me.cboOdjeli.FormattingEnabled = True
        Me.cboOdjeli.Name = "cboOdjeli"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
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
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblPLU)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblPLU
        '
        resources.ApplyResources(Me.lblPLU, "lblPLU")
        Me.lblPLU.Name = "lblPLU"
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = Global.SmartOffice.My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = Global.SmartOffice.My.Resources.Resources._print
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
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.Sifra, Me.EAN, Me.NazivArtikla, Me.UkKol, Me.UkNC, Me.MarzaKn, Me.MarzaP, Me.Netto, Me.Brutto, Me.PopustP, Me.Stanje, Me.MPV, Me.Popust1, Me.Popust2, Me.UkPopust, Me.UkAmb})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 16
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Sifra.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'UkKol
        '
        Me.UkKol.DataPropertyName = "UkKol"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N3"
        DataGridViewCellStyle12.NullValue = "0"
        Me.UkKol.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.UkKol, "UkKol")
        Me.UkKol.Name = "UkKol"
        Me.UkKol.ReadOnly = True
        '
        'UkNC
        '
        Me.UkNC.DataPropertyName = "UkNC"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UkNC.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.UkNC, "UkNC")
        Me.UkNC.Name = "UkNC"
        Me.UkNC.ReadOnly = True
        '
        'MarzaKn
        '
        Me.MarzaKn.DataPropertyName = "MarzaKn"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MarzaKn.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.MarzaKn, "MarzaKn")
        Me.MarzaKn.Name = "MarzaKn"
        Me.MarzaKn.ReadOnly = True
        '
        'MarzaP
        '
        Me.MarzaP.DataPropertyName = "MarzaP"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MarzaP.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.MarzaP, "MarzaP")
        Me.MarzaP.Name = "MarzaP"
        Me.MarzaP.ReadOnly = True
        '
        'Netto
        '
        Me.Netto.DataPropertyName = "Netto"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Netto.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Netto, "Netto")
        Me.Netto.Name = "Netto"
        Me.Netto.ReadOnly = True
        '
        'Brutto
        '
        Me.Brutto.DataPropertyName = "Brutto"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Brutto.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Brutto, "Brutto")
        Me.Brutto.Name = "Brutto"
        Me.Brutto.ReadOnly = True
        '
        'PopustP
        '
        Me.PopustP.DataPropertyName = "PopustP"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PopustP.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.PopustP, "PopustP")
        Me.PopustP.Name = "PopustP"
        Me.PopustP.ReadOnly = True
        '
        'Stanje
        '
        Me.Stanje.DataPropertyName = "Stanje"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = "-"
        Me.Stanje.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Stanje, "Stanje")
        Me.Stanje.Name = "Stanje"
        Me.Stanje.ReadOnly = True
        '
        'MPV
        '
        Me.MPV.DataPropertyName = "MPV"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPV.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.MPV, "MPV")
        Me.MPV.Name = "MPV"
        Me.MPV.ReadOnly = True
        '
        'Popust1
        '
        Me.Popust1.DataPropertyName = "Popust1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Popust1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Popust1, "Popust1")
        Me.Popust1.Name = "Popust1"
        Me.Popust1.ReadOnly = True
        '
        'Popust2
        '
        Me.Popust2.DataPropertyName = "Popust2"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Popust2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Popust2, "Popust2")
        Me.Popust2.Name = "Popust2"
        Me.Popust2.ReadOnly = True
        '
        'UkPopust
        '
        Me.UkPopust.DataPropertyName = "UkPopust"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UkPopust.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.UkPopust, "UkPopust")
        Me.UkPopust.Name = "UkPopust"
        Me.UkPopust.ReadOnly = True
        '
        'UkAmb
        '
        Me.UkAmb.DataPropertyName = "UkAmb"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.UkAmb.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.UkAmb, "UkAmb")
        Me.UkAmb.Name = "UkAmb"
        Me.UkAmb.ReadOnly = True
        '
        'frmPregledRobniTRG2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPregledRobniTRG2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboIden1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden1 As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboIden6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden6 As System.Windows.Forms.Label
    Friend WithEvents cboIden5 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden5 As System.Windows.Forms.Label
    Friend WithEvents cboIden4 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden4 As System.Windows.Forms.Label
    Friend WithEvents cboIden3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden3 As System.Windows.Forms.Label
    Friend WithEvents cboIden2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden2 As System.Windows.Forms.Label
    Friend WithEvents cboIden7 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden7 As System.Windows.Forms.Label
    Friend WithEvents cboIden9 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden9 As System.Windows.Forms.Label
    Friend WithEvents cboIden8 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden8 As System.Windows.Forms.Label
    Friend WithEvents chkSviArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents lblPLU As System.Windows.Forms.Label
    Friend WithEvents rbSortPoSifri As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortPoEanu As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortPoNazivu As System.Windows.Forms.RadioButton
    Friend WithEvents chkNePrikazujNula As System.Windows.Forms.CheckBox
    Friend WithEvents chkNePrikazujMinus As System.Windows.Forms.CheckBox
    Friend WithEvents cboIden10 As System.Windows.Forms.ComboBox
    Friend WithEvents lblIden10 As System.Windows.Forms.Label
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkNC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaKn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PopustP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stanje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popust1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popust2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkPopust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UkAmb As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
