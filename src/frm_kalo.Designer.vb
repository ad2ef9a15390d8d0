<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_kalo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_kalo))
        Dim dg_kaloCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg_kaloCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg_kaloCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg_kaloCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dg_kaloCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudIDKala = New System.Windows.Forms.NumericUpDown()
        Me.btnZaglavlje = New DevExpress.XtraEditors.SimpleButton()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSpremi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnZakljuci = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBrisi = New DevExpress.XtraEditors.SimpleButton()
        Me.btnIspis = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOdustani = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnIzracunaj = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpPeriodDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpPeriodOd = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dg_kalo = New System.Windows.Forms.DataGridView()
        Me.idartikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idkala = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.utrosak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nazivkala = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.postotak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kalo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDKala, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dg_kalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudIDKala)
        Me.GroupBox1.Controls.Add(Me.btnZaglavlje)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudIDKala
        '
        Me.nudIDKala.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudIDKala, "nudIDKala")
        Me.nudIDKala.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKala.Name = "nudIDKala"
        '
        'btnZaglavlje
        '
        Me.btnZaglavlje.Image = My.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnZaglavlje, "btnZaglavlje")
        Me.btnZaglavlje.Name = "btnZaglavlje"
        Me.btnZaglavlje.TabStop = False
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Name = "dtpDatum"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'nudGodina
        '
        Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBrisi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnSpremi
        '
        Me.btnSpremi.Image = My.Resources.Actions_save_all_icon
        Me.btnSpremi.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.Image = My.Resources.lock_break_icon
        Me.btnZakljuci.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnZakljuci, "btnZakljuci")
        Me.btnZakljuci.Name = "btnZakljuci"
        '
        'btnBrisi
        '
        Me.btnBrisi.Image = My.Resources.obrisi
        Me.btnBrisi.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        '
        'btnIspis
        '
        Me.btnIspis.Image = My.Resources._print
        Me.btnIspis.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        '
        'btnOdustani
        '
        Me.btnOdustani.Image = My.Resources.cancel_32
        Me.btnOdustani.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnIzracunaj)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.dtpPeriodDo)
        Me.GroupBox3.Controls.Add(Me.dtpPeriodOd)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.dg_kalo)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnIzracunaj
        '
        Me.btnIzracunaj.Image = My.Resources.cal
        Me.btnIzracunaj.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        resources.ApplyResources(Me.btnIzracunaj, "btnIzracunaj")
        Me.btnIzracunaj.Name = "btnIzracunaj"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'dtpPeriodDo
        '
        Me.dtpPeriodDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpPeriodDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpPeriodDo, "dtpPeriodDo")
        Me.dtpPeriodDo.Name = "dtpPeriodDo"
        '
        'dtpPeriodOd
        '
        Me.dtpPeriodOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpPeriodOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpPeriodOd, "dtpPeriodOd")
        Me.dtpPeriodOd.Name = "dtpPeriodOd"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'dg_kalo
        '
        Me.dg_kalo.AllowUserToAddRows = False
        Me.dg_kalo.AllowUserToDeleteRows = False
        Me.dg_kalo.AllowUserToResizeColumns = False
        Me.dg_kalo.AllowUserToResizeRows = False
        Me.dg_kalo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_kalo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idartikla, Me.idkala, Me.naziv, Me.utrosak, Me.nazivkala, Me.postotak, Me.kalo, Me.porez, Me.nc, Me.iznos})
        resources.ApplyResources(Me.dg_kalo, "dg_kalo")
        Me.dg_kalo.Name = "dg_kalo"
        Me.dg_kalo.ReadOnly = True
        Me.dg_kalo.RowHeadersVisible = False
        Me.dg_kalo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_kalo.TabStop = False
        '
        'idartikla
        '
        Me.idartikla.DataPropertyName = "idartikla"
        resources.ApplyResources(Me.idartikla, "idartikla")
        Me.idartikla.Name = "idartikla"
        Me.idartikla.ReadOnly = True
        '
        'idkala
        '
        Me.idkala.DataPropertyName = "idkala"
        resources.ApplyResources(Me.idkala, "idkala")
        Me.idkala.Name = "idkala"
        Me.idkala.ReadOnly = True
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        dg_kaloCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv.DefaultCellStyle = dg_kaloCellStyle8
        resources.ApplyResources(Me.naziv, "naziv")
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        '
        'utrosak
        '
        Me.utrosak.DataPropertyName = "utrosak"
        dg_kaloCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg_kaloCellStyle9.Format = "N5"
        dg_kaloCellStyle9.NullValue = Nothing
        Me.utrosak.DefaultCellStyle = dg_kaloCellStyle9
        resources.ApplyResources(Me.utrosak, "utrosak")
        Me.utrosak.Name = "utrosak"
        Me.utrosak.ReadOnly = True
        '
        'nazivkala
        '
        Me.nazivkala.DataPropertyName = "nazivkala"
        dg_kaloCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.nazivkala.DefaultCellStyle = dg_kaloCellStyle10
        resources.ApplyResources(Me.nazivkala, "nazivkala")
        Me.nazivkala.Name = "nazivkala"
        Me.nazivkala.ReadOnly = True
        '
        'postotak
        '
        Me.postotak.DataPropertyName = "postotak"
        dg_kaloCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg_kaloCellStyle11.Format = "N2"
        dg_kaloCellStyle11.NullValue = Nothing
        Me.postotak.DefaultCellStyle = dg_kaloCellStyle11
        resources.ApplyResources(Me.postotak, "postotak")
        Me.postotak.Name = "postotak"
        Me.postotak.ReadOnly = True
        '
        'kalo
        '
        Me.kalo.DataPropertyName = "kalo"
        dg_kaloCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dg_kaloCellStyle12.Format = "N5"
        dg_kaloCellStyle12.NullValue = Nothing
        Me.kalo.DefaultCellStyle = dg_kaloCellStyle12
        resources.ApplyResources(Me.kalo, "kalo")
        Me.kalo.Name = "kalo"
        Me.kalo.ReadOnly = True
        '
        'porez
        '
        Me.porez.DataPropertyName = "porez"
        resources.ApplyResources(Me.porez, "porez")
        Me.porez.Name = "porez"
        Me.porez.ReadOnly = True
        '
        'nc
        '
        Me.nc.DataPropertyName = "nc"
        resources.ApplyResources(Me.nc, "nc")
        Me.nc.Name = "nc"
        Me.nc.ReadOnly = True
        '
        'iznos
        '
        Me.iznos.DataPropertyName = "iznos"
        resources.ApplyResources(Me.iznos, "iznos")
        Me.iznos.Name = "iznos"
        Me.iznos.ReadOnly = True
        '
        'frm_kalo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_kalo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDKala, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dg_kalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIspis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOdustani As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnZakljuci As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnZaglavlje As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpPeriodDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpPeriodOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dg_kalo As System.Windows.Forms.DataGridView
    Friend WithEvents btnSpremi As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIzracunaj As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents nudIDKala As System.Windows.Forms.NumericUpDown
    Friend WithEvents idartikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idkala As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utrosak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nazivkala As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents postotak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kalo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porez As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iznos As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
