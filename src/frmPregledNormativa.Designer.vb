Imports SmartOffice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledNormativa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledNormativa))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbProizvodni = New System.Windows.Forms.RadioButton
        Me.rbProdajni = New System.Windows.Forms.RadioButton
        Me.btnOdznaciSve = New System.Windows.Forms.Button
        Me.btnOznaciSve = New System.Windows.Forms.Button
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.rbAktivniNormativi = New System.Windows.Forms.RadioButton
        Me.rbSviNormativi = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkIspisujSCijenomNula = New System.Windows.Forms.CheckBox
        Me.chkIspisujOpisJela = New System.Windows.Forms.CheckBox
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StraniNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Aktivan = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.btnOdznaciSve)
        Me.GroupBox1.Controls.Add(Me.btnOznaciSve)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.rbAktivniNormativi)
        Me.GroupBox1.Controls.Add(Me.rbSviNormativi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbProizvodni)
        Me.GroupBox3.Controls.Add(Me.rbProdajni)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rbProizvodni
        '
        resources.ApplyResources(Me.rbProizvodni, "rbProizvodni")
        Me.rbProizvodni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProizvodni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbProizvodni.Name = "rbProizvodni"
        Me.rbProizvodni.UseVisualStyleBackColor = True
        '
        'rbProdajni
        '
        resources.ApplyResources(Me.rbProdajni, "rbProdajni")
        Me.rbProdajni.Checked = True
        Me.rbProdajni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProdajni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbProdajni.Name = "rbProdajni"
        Me.rbProdajni.TabStop = True
        Me.rbProdajni.UseVisualStyleBackColor = True
        '
        'btnOdznaciSve
        '
        Me.btnOdznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdznaciSve.Image = My.Resources.Resources.remove_file
        resources.ApplyResources(Me.btnOdznaciSve, "btnOdznaciSve")
        Me.btnOdznaciSve.Name = "btnOdznaciSve"
        Me.btnOdznaciSve.TabStop = False
        Me.btnOdznaciSve.UseVisualStyleBackColor = True
        '
        'btnOznaciSve
        '
        Me.btnOznaciSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOznaciSve.Image = My.Resources.Resources.first_page
        resources.ApplyResources(Me.btnOznaciSve, "btnOznaciSve")
        Me.btnOznaciSve.Name = "btnOznaciSve"
        Me.btnOznaciSve.TabStop = False
        Me.btnOznaciSve.UseVisualStyleBackColor = True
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
        'rbAktivniNormativi
        '
        resources.ApplyResources(Me.rbAktivniNormativi, "rbAktivniNormativi")
        Me.rbAktivniNormativi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivniNormativi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAktivniNormativi.Name = "rbAktivniNormativi"
        Me.rbAktivniNormativi.UseVisualStyleBackColor = True
        '
        'rbSviNormativi
        '
        resources.ApplyResources(Me.rbSviNormativi, "rbSviNormativi")
        Me.rbSviNormativi.Checked = True
        Me.rbSviNormativi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSviNormativi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSviNormativi.Name = "rbSviNormativi"
        Me.rbSviNormativi.TabStop = True
        Me.rbSviNormativi.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkIspisujSCijenomNula)
        Me.GroupBox2.Controls.Add(Me.chkIspisujOpisJela)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkIspisujSCijenomNula
        '
        resources.ApplyResources(Me.chkIspisujSCijenomNula, "chkIspisujSCijenomNula")
        Me.chkIspisujSCijenomNula.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisujSCijenomNula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIspisujSCijenomNula.Name = "chkIspisujSCijenomNula"
        Me.chkIspisujSCijenomNula.UseVisualStyleBackColor = True
        '
        'chkIspisujOpisJela
        '
        resources.ApplyResources(Me.chkIspisujOpisJela, "chkIspisujOpisJela")
        Me.chkIspisujOpisJela.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisujOpisJela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIspisujOpisJela.Name = "chkIspisujOpisJela"
        Me.chkIspisujOpisJela.UseVisualStyleBackColor = True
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
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.ID, Me.Naziv, Me.StraniNaziv, Me.Aktivan})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Odabir
        '
        Me.Odabir.DataPropertyName = "Odabir"
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'StraniNaziv
        '
        Me.StraniNaziv.DataPropertyName = "StraniNaziv"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StraniNaziv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.StraniNaziv, "StraniNaziv")
        Me.StraniNaziv.Name = "StraniNaziv"
        Me.StraniNaziv.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'frmPregledNormativa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.CausesValidation = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledNormativa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbAktivniNormativi As System.Windows.Forms.RadioButton
    Friend WithEvents rbSviNormativi As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents btnOdznaciSve As System.Windows.Forms.Button
    Friend WithEvents btnOznaciSve As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbProizvodni As System.Windows.Forms.RadioButton
    Friend WithEvents rbProdajni As System.Windows.Forms.RadioButton
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents chkIspisujOpisJela As System.Windows.Forms.CheckBox
    Friend WithEvents chkIspisujSCijenomNula As System.Windows.Forms.CheckBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StraniNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivan As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
