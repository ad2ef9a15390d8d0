<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInventuraSKasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventuraSKasa))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblStavkeBezKalkulacije = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnKalkulacijePonovo = New System.Windows.Forms.Button()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvInvBrivovik = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KalkulacijaOK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InventuraSKasaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New RenveRiaDataSet()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.cboLista = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.lblBrivovik = New System.Windows.Forms.Label()
        Me.lblListe = New System.Windows.Forms.Label()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspisListe = New System.Windows.Forms.Button()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.btnDodajNaknadno = New System.Windows.Forms.Button()
        Me.lblInvTRG = New System.Windows.Forms.Label()
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvInvBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InventuraSKasaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblStavkeBezKalkulacije)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblStavkeBezKalkulacije
        '
        resources.ApplyResources(Me.lblStavkeBezKalkulacije, "lblStavkeBezKalkulacije")
        Me.lblStavkeBezKalkulacije.ForeColor = System.Drawing.Color.White
        Me.lblStavkeBezKalkulacije.Name = "lblStavkeBezKalkulacije"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Image = My.Resources.Resources.calculator_32x32
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnKalkulacijePonovo
        '
        Me.btnKalkulacijePonovo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKalkulacijePonovo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKalkulacijePonovo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKalkulacijePonovo.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnKalkulacijePonovo, "btnKalkulacijePonovo")
        Me.btnKalkulacijePonovo.Name = "btnKalkulacijePonovo"
        Me.btnKalkulacijePonovo.TabStop = False
        Me.btnKalkulacijePonovo.UseVisualStyleBackColor = True
        '
        'btnUcitaj
        '
        Me.btnUcitaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitaj.Image = My.Resources.Resources.button_back_32x32
        resources.ApplyResources(Me.btnUcitaj, "btnUcitaj")
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.TabStop = False
        Me.btnUcitaj.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvInvBrivovik)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvInvBrivovik
        '
        Me.dgvInvBrivovik.AllowUserToAddRows = False
        Me.dgvInvBrivovik.AllowUserToDeleteRows = False
        Me.dgvInvBrivovik.AllowUserToResizeColumns = False
        Me.dgvInvBrivovik.AllowUserToResizeRows = False
        Me.dgvInvBrivovik.AutoGenerateColumns = False
        Me.dgvInvBrivovik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInvBrivovik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInvBrivovik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.RB, Me.EAN, Me.IDArtikla, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.KalkulacijaOK})
        Me.dgvInvBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInvBrivovik.DataSource = Me.InventuraSKasaBindingSource
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInvBrivovik.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvInvBrivovik, "dgvInvBrivovik")
        Me.dgvInvBrivovik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvInvBrivovik.MultiSelect = False
        Me.dgvInvBrivovik.Name = "dgvInvBrivovik"
        Me.dgvInvBrivovik.ReadOnly = True
        Me.dgvInvBrivovik.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvInvBrivovik.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvInvBrivovik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInvBrivovik.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "MT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Kolicina"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N5"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "MPC"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'KalkulacijaOK
        '
        Me.KalkulacijaOK.DataPropertyName = "KalkulacijaOK"
        resources.ApplyResources(Me.KalkulacijaOK, "KalkulacijaOK")
        Me.KalkulacijaOK.Name = "KalkulacijaOK"
        Me.KalkulacijaOK.ReadOnly = True
        '
        'InventuraSKasaBindingSource
        '
        Me.InventuraSKasaBindingSource.DataMember = "InventuraSKasa"
        Me.InventuraSKasaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cboKasa
        '
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'cboLista
        '
        Me.cboLista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboLista, "cboLista")
        Me.cboLista.FormattingEnabled = True
        Me.cboLista.Name = "cboLista"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'lblMT
        '
        Me.lblMT.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lblMT.Name = "lblMT"
        '
        'lblBrivovik
        '
        resources.ApplyResources(Me.lblBrivovik, "lblBrivovik")
        Me.lblBrivovik.BackColor = System.Drawing.Color.Transparent
        Me.lblBrivovik.ForeColor = System.Drawing.Color.White
        Me.lblBrivovik.Name = "lblBrivovik"
        '
        'lblListe
        '
        resources.ApplyResources(Me.lblListe, "lblListe")
        Me.lblListe.BackColor = System.Drawing.Color.Transparent
        Me.lblListe.ForeColor = System.Drawing.Color.White
        Me.lblListe.Name = "lblListe"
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
        'btnIspisListe
        '
        Me.btnIspisListe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisListe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisListe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisListe.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisListe, "btnIspisListe")
        Me.btnIspisListe.Name = "btnIspisListe"
        Me.btnIspisListe.TabStop = False
        Me.btnIspisListe.UseVisualStyleBackColor = True
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Yellow
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'btnDodajNaknadno
        '
        Me.btnDodajNaknadno.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDodajNaknadno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDodajNaknadno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDodajNaknadno.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnDodajNaknadno, "btnDodajNaknadno")
        Me.btnDodajNaknadno.Name = "btnDodajNaknadno"
        Me.btnDodajNaknadno.TabStop = False
        Me.btnDodajNaknadno.UseVisualStyleBackColor = True
        '
        'lblInvTRG
        '
        resources.ApplyResources(Me.lblInvTRG, "lblInvTRG")
        Me.lblInvTRG.Name = "lblInvTRG"
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.ForeColor = System.Drawing.Color.White
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
        '
        'frmInventuraSKasa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.chkKonsignacija)
        Me.Controls.Add(Me.lblInvTRG)
        Me.Controls.Add(Me.btnDodajNaknadno)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.prog)
        Me.Controls.Add(Me.btnIspisListe)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.lblListe)
        Me.Controls.Add(Me.lblBrivovik)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboLista)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnKalkulacijePonovo)
        Me.Controls.Add(Me.btnUcitaj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmInventuraSKasa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvInvBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InventuraSKasaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgvInvBrivovik As System.Windows.Forms.DataGridView
    Friend WithEvents InventuraSKasaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As RenveRiaDataSet
    Friend WithEvents btnKalkulacijePonovo As System.Windows.Forms.Button
    Friend WithEvents lblStavkeBezKalkulacije As System.Windows.Forms.Label
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents cboLista As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents lblBrivovik As System.Windows.Forms.Label
    Friend WithEvents lblListe As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspisListe As System.Windows.Forms.Button
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KalkulacijaOK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnDodajNaknadno As System.Windows.Forms.Button
    Friend WithEvents lblInvTRG As System.Windows.Forms.Label
    Friend WithEvents chkKonsignacija As System.Windows.Forms.CheckBox
End Class
