<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pregled_subvencija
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pregled_subvencija))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_nezakljuceni = New System.Windows.Forms.RadioButton()
        Me.rb_zakljuceni = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboDjelatnik = New System.Windows.Forms.ComboBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv_sub = New System.Windows.Forms.DataGridView()
        Me.id_djelatnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_djelatnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_mt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datum_subvencije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.broj_racuna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iznos_racuna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iznos_subvencije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv_sub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_nezakljuceni)
        Me.GroupBox1.Controls.Add(Me.rb_zakljuceni)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboDjelatnik)
        Me.GroupBox1.Controls.Add(Me.OK)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rb_nezakljuceni
        '
        resources.ApplyResources(Me.rb_nezakljuceni, "rb_nezakljuceni")
        Me.rb_nezakljuceni.Name = "rb_nezakljuceni"
        Me.rb_nezakljuceni.UseVisualStyleBackColor = True
        '
        'rb_zakljuceni
        '
        resources.ApplyResources(Me.rb_zakljuceni, "rb_zakljuceni")
        Me.rb_zakljuceni.Checked = True
        Me.rb_zakljuceni.Name = "rb_zakljuceni"
        Me.rb_zakljuceni.TabStop = True
        Me.rb_zakljuceni.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'cboDjelatnik
        '
        Me.cboDjelatnik.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDjelatnik.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDjelatnik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDjelatnik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDjelatnik, "cboDjelatnik")
        Me.cboDjelatnik.FormattingEnabled = True
        Me.cboDjelatnik.Name = "cboDjelatnik"
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OK.ForeColor = System.Drawing.Color.MidnightBlue
        Me.OK.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.OK, "OK")
        Me.OK.Name = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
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
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv_sub)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgv_sub
        '
        Me.dgv_sub.AllowUserToAddRows = False
        Me.dgv_sub.AllowUserToDeleteRows = False
        Me.dgv_sub.AllowUserToResizeColumns = False
        Me.dgv_sub.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_sub.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_sub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_djelatnika, Me.naziv_djelatnika, Me.naziv_mt, Me.datum_subvencije, Me.broj_racuna, Me.iznos_racuna, Me.iznos_subvencije})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_sub.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgv_sub, "dgv_sub")
        Me.dgv_sub.Name = "dgv_sub"
        Me.dgv_sub.ReadOnly = True
        Me.dgv_sub.RowHeadersVisible = False
        Me.dgv_sub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'id_djelatnika
        '
        Me.id_djelatnika.DataPropertyName = "loycardid"
        resources.ApplyResources(Me.id_djelatnika, "id_djelatnika")
        Me.id_djelatnika.Name = "id_djelatnika"
        Me.id_djelatnika.ReadOnly = True
        '
        'naziv_djelatnika
        '
        Me.naziv_djelatnika.DataPropertyName = "NazivKorisnika"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_djelatnika.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.naziv_djelatnika, "naziv_djelatnika")
        Me.naziv_djelatnika.Name = "naziv_djelatnika"
        Me.naziv_djelatnika.ReadOnly = True
        '
        'naziv_mt
        '
        Me.naziv_mt.DataPropertyName = "naziv_mt"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_mt.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.naziv_mt, "naziv_mt")
        Me.naziv_mt.Name = "naziv_mt"
        Me.naziv_mt.ReadOnly = True
        '
        'datum_subvencije
        '
        Me.datum_subvencije.DataPropertyName = "Datum"
        resources.ApplyResources(Me.datum_subvencije, "datum_subvencije")
        Me.datum_subvencije.Name = "datum_subvencije"
        Me.datum_subvencije.ReadOnly = True
        '
        'broj_racuna
        '
        Me.broj_racuna.DataPropertyName = "BrRacuna"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.broj_racuna.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.broj_racuna, "broj_racuna")
        Me.broj_racuna.Name = "broj_racuna"
        Me.broj_racuna.ReadOnly = True
        '
        'iznos_racuna
        '
        Me.iznos_racuna.DataPropertyName = "izn_racuna"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.iznos_racuna.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.iznos_racuna, "iznos_racuna")
        Me.iznos_racuna.Name = "iznos_racuna"
        Me.iznos_racuna.ReadOnly = True
        '
        'iznos_subvencije
        '
        Me.iznos_subvencije.DataPropertyName = "izn_subv"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.iznos_subvencije.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.iznos_subvencije, "iznos_subvencije")
        Me.iznos_subvencije.Name = "iznos_subvencije"
        Me.iznos_subvencije.ReadOnly = True
        '
        'frm_pregled_subvencija
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frm_pregled_subvencija"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgv_sub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv_sub As System.Windows.Forms.DataGridView
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDjelatnik As System.Windows.Forms.ComboBox
    Friend WithEvents rb_nezakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents rb_zakljuceni As System.Windows.Forms.RadioButton
    Friend WithEvents id_djelatnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_djelatnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_mt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datum_subvencije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents broj_racuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iznos_racuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iznos_subvencije As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
