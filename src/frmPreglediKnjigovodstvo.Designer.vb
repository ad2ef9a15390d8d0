<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreglediKnjigovodstvo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreglediKnjigovodstvo))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DefaultCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim PaddingStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbRepka = New System.Windows.Forms.CheckBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ce_popust = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ce_nabava_dob = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ce_knjiga_popisa = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ce_pp_obrazac = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ce_pregled_vk = New System.Windows.Forms.CheckBox()
        Me.chk_pdv_na_repku = New System.Windows.Forms.CheckBox()
        Me.chk_razdvoji_po_vrstama = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chk_s_repkom = New System.Windows.Forms.CheckBox()
        Me.ce_pregled_obr_blag = New System.Windows.Forms.CheckBox()
        Me.dgvporezpp = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_grp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stopa_pp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Osnovica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDPP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chk_pp_na_repku = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvporezpp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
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
        Me.btnIspis.Image = My.Resources.Resources.email_small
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chbRepka)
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
        'chbRepka
        '
        resources.ApplyResources(Me.chbRepka, "chbRepka")
        Me.chbRepka.Checked = True
        Me.chbRepka.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbRepka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chbRepka.Name = "chbRepka"
        Me.chbRepka.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox9)
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.dgvporezpp)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ce_popust)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'ce_popust
        '
        resources.ApplyResources(Me.ce_popust, "ce_popust")
        Me.ce_popust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_popust.Name = "ce_popust"
        Me.ce_popust.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ce_nabava_dob)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'ce_nabava_dob
        '
        resources.ApplyResources(Me.ce_nabava_dob, "ce_nabava_dob")
        Me.ce_nabava_dob.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_nabava_dob.Name = "ce_nabava_dob"
        Me.ce_nabava_dob.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ce_knjiga_popisa)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'ce_knjiga_popisa
        '
        resources.ApplyResources(Me.ce_knjiga_popisa, "ce_knjiga_popisa")
        Me.ce_knjiga_popisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_knjiga_popisa.Name = "ce_knjiga_popisa"
        Me.ce_knjiga_popisa.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ce_pp_obrazac)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'ce_pp_obrazac
        '
        resources.ApplyResources(Me.ce_pp_obrazac, "ce_pp_obrazac")
        Me.ce_pp_obrazac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_pp_obrazac.Name = "ce_pp_obrazac"
        Me.ce_pp_obrazac.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chk_pp_na_repku)
        Me.GroupBox5.Controls.Add(Me.ce_pregled_vk)
        Me.GroupBox5.Controls.Add(Me.chk_pdv_na_repku)
        Me.GroupBox5.Controls.Add(Me.chk_razdvoji_po_vrstama)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'ce_pregled_vk
        '
        resources.ApplyResources(Me.ce_pregled_vk, "ce_pregled_vk")
        Me.ce_pregled_vk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_pregled_vk.Name = "ce_pregled_vk"
        Me.ce_pregled_vk.UseVisualStyleBackColor = True
        '
        'chk_pdv_na_repku
        '
        resources.ApplyResources(Me.chk_pdv_na_repku, "chk_pdv_na_repku")
        Me.chk_pdv_na_repku.Checked = True
        Me.chk_pdv_na_repku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_pdv_na_repku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_pdv_na_repku.Name = "chk_pdv_na_repku"
        Me.chk_pdv_na_repku.UseVisualStyleBackColor = True
        '
        'chk_razdvoji_po_vrstama
        '
        resources.ApplyResources(Me.chk_razdvoji_po_vrstama, "chk_razdvoji_po_vrstama")
        Me.chk_razdvoji_po_vrstama.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_razdvoji_po_vrstama.Name = "chk_razdvoji_po_vrstama"
        Me.chk_razdvoji_po_vrstama.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chk_s_repkom)
        Me.GroupBox4.Controls.Add(Me.ce_pregled_obr_blag)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chk_s_repkom
        '
        resources.ApplyResources(Me.chk_s_repkom, "chk_s_repkom")
        Me.chk_s_repkom.Checked = True
        Me.chk_s_repkom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_s_repkom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_s_repkom.Name = "chk_s_repkom"
        Me.chk_s_repkom.UseVisualStyleBackColor = True
        '
        'ce_pregled_obr_blag
        '
        resources.ApplyResources(Me.ce_pregled_obr_blag, "ce_pregled_obr_blag")
        Me.ce_pregled_obr_blag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ce_pregled_obr_blag.Name = "ce_pregled_obr_blag"
        Me.ce_pregled_obr_blag.UseVisualStyleBackColor = True
        '
        'dgvporezpp
        '
        Me.dgvporezpp.AllowUserToAddRows = False
        Me.dgvporezpp.AllowUserToDeleteRows = False
        Me.dgvporezpp.AllowUserToResizeColumns = False
        Me.dgvporezpp.AllowUserToResizeRows = False
        Me.dgvporezpp.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvporezpp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvporezpp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvporezpp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.naziv_grp, Me.stopa_pp, Me.Osnovica, Me.Iznos, Me.IDPP})
        Me.dgvporezpp.Cursor = System.Windows.Forms.Cursors.Hand
        DefaultCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DefaultCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DefaultCellStyle14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        DefaultCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DefaultCellStyle14.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DefaultCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DefaultCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvporezpp.DefaultCellStyle = DefaultCellStyle14
        Me.dgvporezpp.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvporezpp, "dgvporezpp")
        Me.dgvporezpp.MultiSelect = False
        Me.dgvporezpp.Name = "dgvporezpp"
        Me.dgvporezpp.ReadOnly = True
        Me.dgvporezpp.RowHeadersVisible = False
        PaddingStyle16.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvporezpp.RowsDefaultCellStyle = PaddingStyle16
        Me.dgvporezpp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvporezpp.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle9.Format = "N0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.MT.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'naziv_grp
        '
        Me.naziv_grp.DataPropertyName = "Naziv"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_grp.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.naziv_grp, "naziv_grp")
        Me.naziv_grp.Name = "naziv_grp"
        Me.naziv_grp.ReadOnly = True
        '
        'stopa_pp
        '
        Me.stopa_pp.DataPropertyName = "Stopa"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = "0"
        Me.stopa_pp.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.stopa_pp, "stopa_pp")
        Me.stopa_pp.Name = "stopa_pp"
        Me.stopa_pp.ReadOnly = True
        '
        'Osnovica
        '
        Me.Osnovica.DataPropertyName = "Osnovica"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.Osnovica.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Osnovica, "Osnovica")
        Me.Osnovica.Name = "Osnovica"
        Me.Osnovica.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'IDPP
        '
        Me.IDPP.DataPropertyName = "IDPP"
        resources.ApplyResources(Me.IDPP, "IDPP")
        Me.IDPP.Name = "IDPP"
        Me.IDPP.ReadOnly = True
        '
        'chk_pp_na_repku
        '
        resources.ApplyResources(Me.chk_pp_na_repku, "chk_pp_na_repku")
        Me.chk_pp_na_repku.Checked = True
        Me.chk_pp_na_repku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_pp_na_repku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_pp_na_repku.Name = "chk_pp_na_repku"
        Me.chk_pp_na_repku.UseVisualStyleBackColor = True
        '
        'frmPreglediKnjigovodstvo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPreglediKnjigovodstvo"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvporezpp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chbRepka As System.Windows.Forms.CheckBox
    Friend WithEvents dgvporezpp As System.Windows.Forms.DataGridView
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_grp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stopa_pp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Osnovica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ce_pp_obrazac As System.Windows.Forms.CheckBox
    Friend WithEvents ce_pregled_vk As System.Windows.Forms.CheckBox
    Friend WithEvents ce_pregled_obr_blag As System.Windows.Forms.CheckBox
    Friend WithEvents ce_popust As System.Windows.Forms.CheckBox
    Friend WithEvents ce_nabava_dob As System.Windows.Forms.CheckBox
    Friend WithEvents ce_knjiga_popisa As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_razdvoji_po_vrstama As System.Windows.Forms.CheckBox
    Friend WithEvents chk_pdv_na_repku As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_s_repkom As System.Windows.Forms.CheckBox
    Friend WithEvents chk_pp_na_repku As System.Windows.Forms.CheckBox
End Class
