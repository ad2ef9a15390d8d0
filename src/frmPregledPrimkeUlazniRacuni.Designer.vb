<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledPrimkeUlazniRacuni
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledPrimkeUlazniRacuni))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbPregledano = New System.Windows.Forms.RadioButton
        Me.rbNepregledano = New System.Windows.Forms.RadioButton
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvPrimkeUlRacuniPregledano = New System.Windows.Forms.DataGridView
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrojPrimke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivTvrtke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumKnjizenja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrojDok = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrojUlRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosUlRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Porez = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPrimkeUlRacuniPregledano, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbPregledano)
        Me.GroupBox3.Controls.Add(Me.rbNepregledano)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rbPregledano
        '
        resources.ApplyResources(Me.rbPregledano, "rbPregledano")
        Me.rbPregledano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPregledano.ForeColor = System.Drawing.Color.White
        Me.rbPregledano.Name = "rbPregledano"
        Me.rbPregledano.UseVisualStyleBackColor = True
        '
        'rbNepregledano
        '
        resources.ApplyResources(Me.rbNepregledano, "rbNepregledano")
        Me.rbNepregledano.Checked = True
        Me.rbNepregledano.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNepregledano.ForeColor = System.Drawing.Color.White
        Me.rbNepregledano.Name = "rbNepregledano"
        Me.rbNepregledano.TabStop = True
        Me.rbNepregledano.UseVisualStyleBackColor = True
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvPrimkeUlRacuniPregledano)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvPrimkeUlRacuniPregledano
        '
        Me.dgvPrimkeUlRacuniPregledano.AllowUserToAddRows = False
        Me.dgvPrimkeUlRacuniPregledano.AllowUserToDeleteRows = False
        Me.dgvPrimkeUlRacuniPregledano.AllowUserToResizeColumns = False
        Me.dgvPrimkeUlRacuniPregledano.AllowUserToResizeRows = False
        Me.dgvPrimkeUlRacuniPregledano.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrimkeUlRacuniPregledano.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPrimkeUlRacuniPregledano.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrimkeUlRacuniPregledano.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.BrojPrimke, Me.Datum, Me.ID, Me.NazivTvrtke, Me.DatumKnjizenja, Me.BrojDok, Me.BrojUlRacuna, Me.IznosUlRacuna, Me.Porez})
        Me.dgvPrimkeUlRacuniPregledano.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimkeUlRacuniPregledano.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgvPrimkeUlRacuniPregledano, "dgvPrimkeUlRacuniPregledano")
        Me.dgvPrimkeUlRacuniPregledano.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPrimkeUlRacuniPregledano.MultiSelect = False
        Me.dgvPrimkeUlRacuniPregledano.Name = "dgvPrimkeUlRacuniPregledano"
        Me.dgvPrimkeUlRacuniPregledano.ReadOnly = True
        Me.dgvPrimkeUlRacuniPregledano.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPrimkeUlRacuniPregledano.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPrimkeUlRacuniPregledano.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrimkeUlRacuniPregledano.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        Me.MT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        Me.NazivMT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojPrimke
        '
        Me.BrojPrimke.DataPropertyName = "BrojPrimke"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojPrimke.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.BrojPrimke, "BrojPrimke")
        Me.BrojPrimke.Name = "BrojPrimke"
        Me.BrojPrimke.ReadOnly = True
        Me.BrojPrimke.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        Me.Datum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivTvrtke
        '
        Me.NazivTvrtke.DataPropertyName = "NazivTvrtke"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivTvrtke.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.NazivTvrtke, "NazivTvrtke")
        Me.NazivTvrtke.Name = "NazivTvrtke"
        Me.NazivTvrtke.ReadOnly = True
        Me.NazivTvrtke.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DatumKnjizenja
        '
        Me.DatumKnjizenja.DataPropertyName = "DatumKnjizenja"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DatumKnjizenja.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DatumKnjizenja, "DatumKnjizenja")
        Me.DatumKnjizenja.Name = "DatumKnjizenja"
        Me.DatumKnjizenja.ReadOnly = True
        Me.DatumKnjizenja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojDok
        '
        Me.BrojDok.DataPropertyName = "BrojDok"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojDok.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.BrojDok, "BrojDok")
        Me.BrojDok.Name = "BrojDok"
        Me.BrojDok.ReadOnly = True
        Me.BrojDok.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojUlRacuna
        '
        Me.BrojUlRacuna.DataPropertyName = "BrojUlRacuna"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BrojUlRacuna.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.BrojUlRacuna, "BrojUlRacuna")
        Me.BrojUlRacuna.Name = "BrojUlRacuna"
        Me.BrojUlRacuna.ReadOnly = True
        Me.BrojUlRacuna.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IznosUlRacuna
        '
        Me.IznosUlRacuna.DataPropertyName = "IznosUlRacuna"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.IznosUlRacuna.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.IznosUlRacuna, "IznosUlRacuna")
        Me.IznosUlRacuna.Name = "IznosUlRacuna"
        Me.IznosUlRacuna.ReadOnly = True
        Me.IznosUlRacuna.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Porez
        '
        Me.Porez.DataPropertyName = "Porez"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.Porez.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Porez, "Porez")
        Me.Porez.Name = "Porez"
        Me.Porez.ReadOnly = True
        Me.Porez.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmPregledPrimkeUlazniRacuni
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledPrimkeUlazniRacuni"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvPrimkeUlRacuniPregledano, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPregledano As System.Windows.Forms.RadioButton
    Friend WithEvents rbNepregledano As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPrimkeUlRacuniPregledano As System.Windows.Forms.DataGridView
    Friend WithEvents PrimkeUlRacuniPregledanoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojPrimke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivTvrtke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumKnjizenja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojDok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojUlRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosUlRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Porez As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
