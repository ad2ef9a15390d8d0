Imports SmartOffice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperateri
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOperateri))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudID = New System.Windows.Forms.NumericUpDown
        Me.txtIme = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSifra = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudKratkaSifra = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtPretragaPoImenu = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.dgvOperateri = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ImeOperatera = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pwd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AD = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.KratkaSifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Razina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OperateriBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New RenveRiaDataSet
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnNoviUnos = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chk_oib_ctrl = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.nudVIPStol = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblPort = New System.Windows.Forms.Label
        Me.picDa = New System.Windows.Forms.PictureBox
        Me.picNe = New System.Windows.Forms.PictureBox
        Me.lblAD = New System.Windows.Forms.Label
        Me.nudSatiOdmora = New System.Windows.Forms.NumericUpDown
        Me.nudSatiRada = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnPovuciIzStepa = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOIBOper = New System.Windows.Forms.TextBox
        Me.txtPrezimeOper = New System.Windows.Forms.TextBox
        Me.txtImeOper = New System.Windows.Forms.TextBox
        Me.gbPrebacivanje = New System.Windows.Forms.GroupBox
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.chkPrebacivanjeMTKasa = New System.Windows.Forms.CheckBox
        Me.lblMT = New System.Windows.Forms.Label
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.lblKasa1 = New System.Windows.Forms.Label
        Me.cboRFIDPort = New System.Windows.Forms.ComboBox
        Me.btnProcitajRFID = New System.Windows.Forms.Button
        Me.btnOpcije = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtBrojDozvole = New System.Windows.Forms.TextBox
        Me.chk_sifra_vidljiva_samo_operateru = New System.Windows.Forms.CheckBox
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKratkaSifra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OperateriBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudVIPStol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSatiOdmora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSatiRada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrebacivanje.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'nudID
        '
        Me.nudID.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'txtIme
        '
        Me.txtIme.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtIme, "txtIme")
        Me.txtIme.Name = "txtIme"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'txtSifra
        '
        Me.txtSifra.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'txtUserName
        '
        Me.txtUserName.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        '
        'txtPwd
        '
        Me.txtPwd.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtPwd, "txtPwd")
        Me.txtPwd.Name = "txtPwd"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'nudKratkaSifra
        '
        Me.nudKratkaSifra.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.nudKratkaSifra, "nudKratkaSifra")
        Me.nudKratkaSifra.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudKratkaSifra.Name = "nudKratkaSifra"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtPretragaPoImenu)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.dgvOperateri)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtPretragaPoImenu
        '
        resources.ApplyResources(Me.txtPretragaPoImenu, "txtPretragaPoImenu")
        Me.txtPretragaPoImenu.Name = "txtPretragaPoImenu"
        Me.txtPretragaPoImenu.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Name = "Label28"
        '
        'dgvOperateri
        '
        Me.dgvOperateri.AllowUserToAddRows = False
        Me.dgvOperateri.AllowUserToDeleteRows = False
        Me.dgvOperateri.AllowUserToResizeColumns = False
        Me.dgvOperateri.AllowUserToResizeRows = False
        Me.dgvOperateri.AutoGenerateColumns = False
        Me.dgvOperateri.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOperateri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOperateri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Sifra, Me.ImeOperatera, Me.UserName, Me.Pwd, Me.AD, Me.KratkaSifra, Me.NazivGrupe, Me.Razina})
        Me.dgvOperateri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOperateri.DataSource = Me.OperateriBindingSource
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOperateri.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvOperateri.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvOperateri, "dgvOperateri")
        Me.dgvOperateri.MultiSelect = False
        Me.dgvOperateri.Name = "dgvOperateri"
        Me.dgvOperateri.ReadOnly = True
        Me.dgvOperateri.RowHeadersVisible = False
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOperateri.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvOperateri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOperateri.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        '
        'ImeOperatera
        '
        Me.ImeOperatera.DataPropertyName = "ImeOperatera"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ImeOperatera.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ImeOperatera, "ImeOperatera")
        Me.ImeOperatera.Name = "ImeOperatera"
        Me.ImeOperatera.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'Pwd
        '
        Me.Pwd.DataPropertyName = "Pwd"
        resources.ApplyResources(Me.Pwd, "Pwd")
        Me.Pwd.Name = "Pwd"
        Me.Pwd.ReadOnly = True
        '
        'AD
        '
        Me.AD.DataPropertyName = "AD"
        resources.ApplyResources(Me.AD, "AD")
        Me.AD.Name = "AD"
        Me.AD.ReadOnly = True
        '
        'KratkaSifra
        '
        Me.KratkaSifra.DataPropertyName = "KratkaSifra"
        resources.ApplyResources(Me.KratkaSifra, "KratkaSifra")
        Me.KratkaSifra.Name = "KratkaSifra"
        Me.KratkaSifra.ReadOnly = True
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        '
        'Razina
        '
        Me.Razina.DataPropertyName = "Razina"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Razina.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Razina, "Razina")
        Me.Razina.Name = "Razina"
        Me.Razina.ReadOnly = True
        '
        'OperateriBindingSource
        '
        Me.OperateriBindingSource.DataMember = "Operateri"
        Me.OperateriBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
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
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.chk_sifra_vidljiva_samo_operateru)
        Me.GroupBox3.Controls.Add(Me.chk_oib_ctrl)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtEmail)
        Me.GroupBox3.Controls.Add(Me.nudVIPStol)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.lblPort)
        Me.GroupBox3.Controls.Add(Me.picDa)
        Me.GroupBox3.Controls.Add(Me.picNe)
        Me.GroupBox3.Controls.Add(Me.lblAD)
        Me.GroupBox3.Controls.Add(Me.nudSatiOdmora)
        Me.GroupBox3.Controls.Add(Me.nudSatiRada)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.btnPovuciIzStepa)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtOIBOper)
        Me.GroupBox3.Controls.Add(Me.txtPrezimeOper)
        Me.GroupBox3.Controls.Add(Me.txtImeOper)
        Me.GroupBox3.Controls.Add(Me.gbPrebacivanje)
        Me.GroupBox3.Controls.Add(Me.cboRFIDPort)
        Me.GroupBox3.Controls.Add(Me.btnProcitajRFID)
        Me.GroupBox3.Controls.Add(Me.btnOpcije)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtSifra)
        Me.GroupBox3.Controls.Add(Me.txtBrojDozvole)
        Me.GroupBox3.Controls.Add(Me.txtIme)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.nudKratkaSifra)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.nudID)
        Me.GroupBox3.Controls.Add(Me.txtUserName)
        Me.GroupBox3.Controls.Add(Me.txtPwd)
        Me.GroupBox3.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chk_oib_ctrl
        '
        resources.ApplyResources(Me.chk_oib_ctrl, "chk_oib_ctrl")
        Me.chk_oib_ctrl.BackColor = System.Drawing.SystemColors.Control
        Me.chk_oib_ctrl.Checked = True
        Me.chk_oib_ctrl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_oib_ctrl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_oib_ctrl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_oib_ctrl.Name = "chk_oib_ctrl"
        Me.chk_oib_ctrl.TabStop = False
        Me.chk_oib_ctrl.UseVisualStyleBackColor = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'txtEmail
        '
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'nudVIPStol
        '
        Me.nudVIPStol.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.nudVIPStol, "nudVIPStol")
        Me.nudVIPStol.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudVIPStol.Name = "nudVIPStol"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPort.Name = "lblPort"
        '
        'picDa
        '
        Me.picDa.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picDa, "picDa")
        Me.picDa.Name = "picDa"
        Me.picDa.TabStop = False
        '
        'picNe
        '
        Me.picNe.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNe, "picNe")
        Me.picNe.Name = "picNe"
        Me.picNe.TabStop = False
        '
        'lblAD
        '
        resources.ApplyResources(Me.lblAD, "lblAD")
        Me.lblAD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAD.Name = "lblAD"
        '
        'nudSatiOdmora
        '
        Me.nudSatiOdmora.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.nudSatiOdmora, "nudSatiOdmora")
        Me.nudSatiOdmora.Name = "nudSatiOdmora"
        '
        'nudSatiRada
        '
        Me.nudSatiRada.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.nudSatiRada, "nudSatiRada")
        Me.nudSatiRada.Name = "nudSatiRada"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'btnPovuciIzStepa
        '
        Me.btnPovuciIzStepa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPovuciIzStepa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPovuciIzStepa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPovuciIzStepa.Image = My.Resources.Resources.first_page
        resources.ApplyResources(Me.btnPovuciIzStepa, "btnPovuciIzStepa")
        Me.btnPovuciIzStepa.Name = "btnPovuciIzStepa"
        Me.btnPovuciIzStepa.TabStop = False
        Me.btnPovuciIzStepa.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'txtOIBOper
        '
        Me.txtOIBOper.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtOIBOper, "txtOIBOper")
        Me.txtOIBOper.Name = "txtOIBOper"
        '
        'txtPrezimeOper
        '
        Me.txtPrezimeOper.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtPrezimeOper, "txtPrezimeOper")
        Me.txtPrezimeOper.Name = "txtPrezimeOper"
        '
        'txtImeOper
        '
        Me.txtImeOper.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtImeOper, "txtImeOper")
        Me.txtImeOper.Name = "txtImeOper"
        '
        'gbPrebacivanje
        '
        Me.gbPrebacivanje.Controls.Add(Me.cboMT)
        Me.gbPrebacivanje.Controls.Add(Me.chkPrebacivanjeMTKasa)
        Me.gbPrebacivanje.Controls.Add(Me.lblMT)
        Me.gbPrebacivanje.Controls.Add(Me.cboKasa)
        Me.gbPrebacivanje.Controls.Add(Me.lblKasa1)
        resources.ApplyResources(Me.gbPrebacivanje, "gbPrebacivanje")
        Me.gbPrebacivanje.Name = "gbPrebacivanje"
        Me.gbPrebacivanje.TabStop = False
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        Me.cboMT.TabStop = False
        '
        'chkPrebacivanjeMTKasa
        '
        resources.ApplyResources(Me.chkPrebacivanjeMTKasa, "chkPrebacivanjeMTKasa")
        Me.chkPrebacivanjeMTKasa.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrebacivanjeMTKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrebacivanjeMTKasa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrebacivanjeMTKasa.Name = "chkPrebacivanjeMTKasa"
        Me.chkPrebacivanjeMTKasa.TabStop = False
        Me.chkPrebacivanjeMTKasa.UseVisualStyleBackColor = False
        '
        'lblMT
        '
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMT.Name = "lblMT"
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        Me.cboKasa.TabStop = False
        '
        'lblKasa1
        '
        resources.ApplyResources(Me.lblKasa1, "lblKasa1")
        Me.lblKasa1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKasa1.Name = "lblKasa1"
        '
        'cboRFIDPort
        '
        Me.cboRFIDPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFIDPort.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cboRFIDPort.FormattingEnabled = True
        Me.cboRFIDPort.Items.AddRange(New Object() {resources.GetString("cboRFIDPort.Items"), resources.GetString("cboRFIDPort.Items1"), resources.GetString("cboRFIDPort.Items2"), resources.GetString("cboRFIDPort.Items3"), resources.GetString("cboRFIDPort.Items4"), resources.GetString("cboRFIDPort.Items5"), resources.GetString("cboRFIDPort.Items6"), resources.GetString("cboRFIDPort.Items7"), resources.GetString("cboRFIDPort.Items8"), resources.GetString("cboRFIDPort.Items9"), resources.GetString("cboRFIDPort.Items10"), resources.GetString("cboRFIDPort.Items11"), resources.GetString("cboRFIDPort.Items12"), resources.GetString("cboRFIDPort.Items13"), resources.GetString("cboRFIDPort.Items14")})
        resources.ApplyResources(Me.cboRFIDPort, "cboRFIDPort")
        Me.cboRFIDPort.Name = "cboRFIDPort"
        '
        'btnProcitajRFID
        '
        Me.btnProcitajRFID.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnProcitajRFID, "btnProcitajRFID")
        Me.btnProcitajRFID.Name = "btnProcitajRFID"
        Me.btnProcitajRFID.UseVisualStyleBackColor = True
        '
        'btnOpcije
        '
        Me.btnOpcije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpcije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOpcije.Image = My.Resources.Resources.add_user
        resources.ApplyResources(Me.btnOpcije, "btnOpcije")
        Me.btnOpcije.Name = "btnOpcije"
        Me.btnOpcije.TabStop = False
        Me.btnOpcije.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'txtBrojDozvole
        '
        Me.txtBrojDozvole.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.txtBrojDozvole, "txtBrojDozvole")
        Me.txtBrojDozvole.Name = "txtBrojDozvole"
        '
        'chk_sifra_vidljiva_samo_operateru
        '
        resources.ApplyResources(Me.chk_sifra_vidljiva_samo_operateru, "chk_sifra_vidljiva_samo_operateru")
        Me.chk_sifra_vidljiva_samo_operateru.BackColor = System.Drawing.SystemColors.Control
        Me.chk_sifra_vidljiva_samo_operateru.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_sifra_vidljiva_samo_operateru.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_sifra_vidljiva_samo_operateru.Name = "chk_sifra_vidljiva_samo_operateru"
        Me.chk_sifra_vidljiva_samo_operateru.TabStop = False
        Me.chk_sifra_vidljiva_samo_operateru.UseVisualStyleBackColor = False
        '
        'frmOperateri
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOperateri"
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKratkaSifra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OperateriBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudVIPStol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSatiOdmora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSatiRada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrebacivanje.ResumeLayout(False)
        Me.gbPrebacivanje.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSifra As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudKratkaSifra As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dgvOperateri As System.Windows.Forms.DataGridView
    Friend WithEvents OperateriBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As RenveRiaDataSet
    Friend WithEvents SamoKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDGrupeOpcijaOper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOpcije As System.Windows.Forms.Button
    Friend WithEvents chkPrebacivanjeMTKasa As System.Windows.Forms.CheckBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblKasa1 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImeOperatera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pwd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AD As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KratkaSifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Razina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboRFIDPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcitajRFID As System.Windows.Forms.Button
    Friend WithEvents gbPrebacivanje As System.Windows.Forms.GroupBox
    Friend WithEvents txtOIBOper As System.Windows.Forms.TextBox
    Friend WithEvents txtPrezimeOper As System.Windows.Forms.TextBox
    Friend WithEvents txtImeOper As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPovuciIzStepa As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudSatiOdmora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSatiRada As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAD As System.Windows.Forms.Label
    Friend WithEvents picDa As System.Windows.Forms.PictureBox
    Friend WithEvents picNe As System.Windows.Forms.PictureBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents nudVIPStol As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPretragaPoImenu As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtBrojDozvole As System.Windows.Forms.TextBox
    Friend WithEvents chk_oib_ctrl As System.Windows.Forms.CheckBox
    Friend WithEvents chk_sifra_vidljiva_samo_operateru As System.Windows.Forms.CheckBox
End Class
