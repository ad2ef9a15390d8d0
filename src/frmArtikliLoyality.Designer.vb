<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikliLoyality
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikliLoyality))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.lblRazlogNeaktivnosti = New System.Windows.Forms.Label()
        Me.picAktivan = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.picNeaktivan = New System.Windows.Forms.PictureBox()
        Me.cboKartice = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudOdjel = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.nudnGratis = New System.Windows.Forms.NumericUpDown()
        Me.chkGratis = New System.Windows.Forms.CheckBox()
        Me.btnBrisiSve = New System.Windows.Forms.Button()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.btnOdjel = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboCijena = New System.Windows.Forms.ComboBox()
        Me.rbCijena = New System.Windows.Forms.RadioButton()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbPopust = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudPopust = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgLoyality = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odjel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Popust = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IznosPopusta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cjenik = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BrojCjenika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gratis = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nGratis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOdjel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudnGratis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgLoyality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnPrikazi)
        Me.GroupBox4.Controls.Add(Me.lblRazlogNeaktivnosti)
        Me.GroupBox4.Controls.Add(Me.picAktivan)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.picNeaktivan)
        Me.GroupBox4.Controls.Add(Me.cboKartice)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.cboMT)
        Me.GroupBox4.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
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
        'lblRazlogNeaktivnosti
        '
        resources.ApplyResources(Me.lblRazlogNeaktivnosti, "lblRazlogNeaktivnosti")
        Me.lblRazlogNeaktivnosti.ForeColor = System.Drawing.Color.White
        Me.lblRazlogNeaktivnosti.Name = "lblRazlogNeaktivnosti"
        '
        'picAktivan
        '
        Me.picAktivan.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picAktivan, "picAktivan")
        Me.picAktivan.Name = "picAktivan"
        Me.picAktivan.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button3.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'picNeaktivan
        '
        Me.picNeaktivan.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNeaktivan, "picNeaktivan")
        Me.picNeaktivan.Name = "picNeaktivan"
        Me.picNeaktivan.TabStop = False
        '
        'cboKartice
        '
        Me.cboKartice.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKartice.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKartice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKartice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKartice, "cboKartice")
        Me.cboKartice.FormattingEnabled = True
        Me.cboKartice.Name = "cboKartice"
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
        'nudOdjel
        '
        resources.ApplyResources(Me.nudOdjel, "nudOdjel")
        Me.nudOdjel.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudOdjel.Name = "nudOdjel"
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.btnBrisiSve)
        Me.GroupBox1.Controls.Add(Me.nudOdjel)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.btnOdjel)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.nudnGratis)
        Me.GroupBox6.Controls.Add(Me.chkGratis)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'nudnGratis
        '
        Me.nudnGratis.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudnGratis, "nudnGratis")
        Me.nudnGratis.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudnGratis.Name = "nudnGratis"
        '
        'chkGratis
        '
        resources.ApplyResources(Me.chkGratis, "chkGratis")
        Me.chkGratis.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkGratis.ForeColor = System.Drawing.Color.White
        Me.chkGratis.Name = "chkGratis"
        Me.chkGratis.UseVisualStyleBackColor = False
        '
        'btnBrisiSve
        '
        Me.btnBrisiSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiSve.Image = My.Resources.Resources.delete_file_32x32
        resources.ApplyResources(Me.btnBrisiSve, "btnBrisiSve")
        Me.btnBrisiSve.Name = "btnBrisiSve"
        Me.btnBrisiSve.TabStop = False
        Me.btnBrisiSve.UseVisualStyleBackColor = True
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'btnOdjel
        '
        Me.btnOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdjel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdjel.Image = My.Resources.Resources.data_scroll
        resources.ApplyResources(Me.btnOdjel, "btnOdjel")
        Me.btnOdjel.Name = "btnOdjel"
        Me.btnOdjel.TabStop = False
        Me.btnOdjel.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Image = My.Resources.Resources.obrisi
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboCijena)
        Me.GroupBox3.Controls.Add(Me.rbCijena)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cboCijena
        '
        Me.cboCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboCijena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCijena, "cboCijena")
        Me.cboCijena.FormattingEnabled = True
        Me.cboCijena.Items.AddRange(New Object() {resources.GetString("cboCijena.Items"), resources.GetString("cboCijena.Items1"), resources.GetString("cboCijena.Items2"), resources.GetString("cboCijena.Items3"), resources.GetString("cboCijena.Items4")})
        Me.cboCijena.Name = "cboCijena"
        '
        'rbCijena
        '
        resources.ApplyResources(Me.rbCijena, "rbCijena")
        Me.rbCijena.BackColor = System.Drawing.Color.LightSlateGray
        Me.rbCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCijena.ForeColor = System.Drawing.Color.White
        Me.rbCijena.Name = "rbCijena"
        Me.rbCijena.TabStop = True
        Me.rbCijena.UseVisualStyleBackColor = False
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbPopust)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.nudPopust)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbPopust
        '
        resources.ApplyResources(Me.rbPopust, "rbPopust")
        Me.rbPopust.BackColor = System.Drawing.Color.LightSlateGray
        Me.rbPopust.Checked = True
        Me.rbPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPopust.ForeColor = System.Drawing.Color.White
        Me.rbPopust.Name = "rbPopust"
        Me.rbPopust.TabStop = True
        Me.rbPopust.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'nudPopust
        '
        Me.nudPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudPopust.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPopust, "nudPopust")
        Me.nudPopust.Name = "nudPopust"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgLoyality)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgLoyality
        '
        Me.dgLoyality.AllowUserToAddRows = False
        Me.dgLoyality.AllowUserToDeleteRows = False
        Me.dgLoyality.AllowUserToResizeColumns = False
        Me.dgLoyality.AllowUserToResizeRows = False
        Me.dgLoyality.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLoyality.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgLoyality.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLoyality.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.NazivArtikla, Me.Odjel, Me.Popust, Me.IznosPopusta, Me.Cjenik, Me.BrojCjenika, Me.Gratis, Me.nGratis})
        Me.dgLoyality.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLoyality.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgLoyality, "dgLoyality")
        Me.dgLoyality.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgLoyality.MultiSelect = False
        Me.dgLoyality.Name = "dgLoyality"
        Me.dgLoyality.ReadOnly = True
        Me.dgLoyality.RowHeadersVisible = False
        Me.dgLoyality.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLoyality.TabStop = False
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Odjel
        '
        Me.Odjel.DataPropertyName = "Odjel"
        resources.ApplyResources(Me.Odjel, "Odjel")
        Me.Odjel.Name = "Odjel"
        Me.Odjel.ReadOnly = True
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        '
        'IznosPopusta
        '
        Me.IznosPopusta.DataPropertyName = "IznosPopusta"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.IznosPopusta.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.IznosPopusta, "IznosPopusta")
        Me.IznosPopusta.Name = "IznosPopusta"
        Me.IznosPopusta.ReadOnly = True
        '
        'Cjenik
        '
        Me.Cjenik.DataPropertyName = "Cjenik"
        resources.ApplyResources(Me.Cjenik, "Cjenik")
        Me.Cjenik.Name = "Cjenik"
        Me.Cjenik.ReadOnly = True
        '
        'BrojCjenika
        '
        Me.BrojCjenika.DataPropertyName = "BrojCjenika"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.BrojCjenika.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.BrojCjenika, "BrojCjenika")
        Me.BrojCjenika.Name = "BrojCjenika"
        Me.BrojCjenika.ReadOnly = True
        Me.BrojCjenika.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BrojCjenika.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Gratis
        '
        Me.Gratis.DataPropertyName = "Gratis"
        resources.ApplyResources(Me.Gratis, "Gratis")
        Me.Gratis.Name = "Gratis"
        Me.Gratis.ReadOnly = True
        '
        'nGratis
        '
        Me.nGratis.DataPropertyName = "nGratis"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "0"
        DataGridViewCellStyle4.NullValue = "0"
        Me.nGratis.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.nGratis, "nGratis")
        Me.nGratis.Name = "nGratis"
        Me.nGratis.ReadOnly = True
        '
        'frmArtikliLoyality
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmArtikliLoyality"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOdjel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudnGratis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgLoyality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKartice As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCijena As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudPopust As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPopust As System.Windows.Forms.RadioButton
    Friend WithEvents cboCijena As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgLoyality As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdjel As System.Windows.Forms.Button
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudOdjel As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnBrisiSve As System.Windows.Forms.Button
    Friend WithEvents lblRazlogNeaktivnosti As System.Windows.Forms.Label
    Friend WithEvents picAktivan As System.Windows.Forms.PictureBox
    Friend WithEvents picNeaktivan As System.Windows.Forms.PictureBox
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odjel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Popust As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IznosPopusta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cjenik As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BrojCjenika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gratis As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents nGratis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGratis As System.Windows.Forms.CheckBox
    Friend WithEvents nudnGratis As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
End Class
