<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledKalkulacijaPoArtiklu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledKalkulacijaPoArtiklu))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dgvPregled = New System.Windows.Forms.DataGridView
        Me.GodinaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrojDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DobavljačDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediOdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ZadnjaCijenaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RabatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarzaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FakturnaCijenaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AmbalazaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KalkulacijeArtiklaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPregled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KalkulacijeArtiklaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudGodina
        '
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2009, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        Me.GroupBox2.Controls.Add(Me.dgvPregled)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvPregled
        '
        Me.dgvPregled.AllowUserToAddRows = False
        Me.dgvPregled.AllowUserToDeleteRows = False
        Me.dgvPregled.AllowUserToResizeColumns = False
        Me.dgvPregled.AllowUserToResizeRows = False
        Me.dgvPregled.AutoGenerateColumns = False
        Me.dgvPregled.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPregled.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregled.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GodinaDataGridViewTextBoxColumn, Me.BrojDataGridViewTextBoxColumn, Me.DatumDataGridViewTextBoxColumn, Me.DobavljačDataGridViewTextBoxColumn, Me.VrijediOdDataGridViewTextBoxColumn, Me.ZadnjaCijenaDataGridViewTextBoxColumn, Me.MPCDataGridViewTextBoxColumn, Me.RabatDataGridViewTextBoxColumn, Me.NCDataGridViewTextBoxColumn, Me.MarzaDataGridViewTextBoxColumn, Me.FakturnaCijenaDataGridViewTextBoxColumn, Me.PDVDataGridViewTextBoxColumn, Me.AmbalazaDataGridViewTextBoxColumn})
        Me.dgvPregled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPregled.DataSource = Me.KalkulacijeArtiklaBindingSource
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregled.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.dgvPregled, "dgvPregled")
        Me.dgvPregled.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregled.Name = "dgvPregled"
        Me.dgvPregled.ReadOnly = True
        Me.dgvPregled.RowHeadersVisible = False
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregled.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvPregled.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregled.TabStop = False
        '
        'GodinaDataGridViewTextBoxColumn
        '
        Me.GodinaDataGridViewTextBoxColumn.DataPropertyName = "Godina"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.GodinaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.GodinaDataGridViewTextBoxColumn, "GodinaDataGridViewTextBoxColumn")
        Me.GodinaDataGridViewTextBoxColumn.Name = "GodinaDataGridViewTextBoxColumn"
        Me.GodinaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BrojDataGridViewTextBoxColumn
        '
        Me.BrojDataGridViewTextBoxColumn.DataPropertyName = "Broj"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.BrojDataGridViewTextBoxColumn, "BrojDataGridViewTextBoxColumn")
        Me.BrojDataGridViewTextBoxColumn.Name = "BrojDataGridViewTextBoxColumn"
        Me.BrojDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DatumDataGridViewTextBoxColumn
        '
        Me.DatumDataGridViewTextBoxColumn.DataPropertyName = "Datum"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DatumDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DatumDataGridViewTextBoxColumn, "DatumDataGridViewTextBoxColumn")
        Me.DatumDataGridViewTextBoxColumn.Name = "DatumDataGridViewTextBoxColumn"
        Me.DatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DobavljačDataGridViewTextBoxColumn
        '
        Me.DobavljačDataGridViewTextBoxColumn.DataPropertyName = "Dobavljač"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DobavljačDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DobavljačDataGridViewTextBoxColumn, "DobavljačDataGridViewTextBoxColumn")
        Me.DobavljačDataGridViewTextBoxColumn.Name = "DobavljačDataGridViewTextBoxColumn"
        Me.DobavljačDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VrijediOdDataGridViewTextBoxColumn
        '
        Me.VrijediOdDataGridViewTextBoxColumn.DataPropertyName = "VrijediOd"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.VrijediOdDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.VrijediOdDataGridViewTextBoxColumn, "VrijediOdDataGridViewTextBoxColumn")
        Me.VrijediOdDataGridViewTextBoxColumn.Name = "VrijediOdDataGridViewTextBoxColumn"
        Me.VrijediOdDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ZadnjaCijenaDataGridViewTextBoxColumn
        '
        Me.ZadnjaCijenaDataGridViewTextBoxColumn.DataPropertyName = "ZadnjaCijena"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ZadnjaCijenaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ZadnjaCijenaDataGridViewTextBoxColumn, "ZadnjaCijenaDataGridViewTextBoxColumn")
        Me.ZadnjaCijenaDataGridViewTextBoxColumn.Name = "ZadnjaCijenaDataGridViewTextBoxColumn"
        Me.ZadnjaCijenaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MPCDataGridViewTextBoxColumn
        '
        Me.MPCDataGridViewTextBoxColumn.DataPropertyName = "MPC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.MPCDataGridViewTextBoxColumn, "MPCDataGridViewTextBoxColumn")
        Me.MPCDataGridViewTextBoxColumn.Name = "MPCDataGridViewTextBoxColumn"
        Me.MPCDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RabatDataGridViewTextBoxColumn
        '
        Me.RabatDataGridViewTextBoxColumn.DataPropertyName = "Rabat"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RabatDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.RabatDataGridViewTextBoxColumn, "RabatDataGridViewTextBoxColumn")
        Me.RabatDataGridViewTextBoxColumn.Name = "RabatDataGridViewTextBoxColumn"
        Me.RabatDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NCDataGridViewTextBoxColumn
        '
        Me.NCDataGridViewTextBoxColumn.DataPropertyName = "NC"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.NCDataGridViewTextBoxColumn, "NCDataGridViewTextBoxColumn")
        Me.NCDataGridViewTextBoxColumn.Name = "NCDataGridViewTextBoxColumn"
        Me.NCDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MarzaDataGridViewTextBoxColumn
        '
        Me.MarzaDataGridViewTextBoxColumn.DataPropertyName = "Marza"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MarzaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.MarzaDataGridViewTextBoxColumn, "MarzaDataGridViewTextBoxColumn")
        Me.MarzaDataGridViewTextBoxColumn.Name = "MarzaDataGridViewTextBoxColumn"
        Me.MarzaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FakturnaCijenaDataGridViewTextBoxColumn
        '
        Me.FakturnaCijenaDataGridViewTextBoxColumn.DataPropertyName = "FakturnaCijena"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FakturnaCijenaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.FakturnaCijenaDataGridViewTextBoxColumn, "FakturnaCijenaDataGridViewTextBoxColumn")
        Me.FakturnaCijenaDataGridViewTextBoxColumn.Name = "FakturnaCijenaDataGridViewTextBoxColumn"
        Me.FakturnaCijenaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PDVDataGridViewTextBoxColumn
        '
        Me.PDVDataGridViewTextBoxColumn.DataPropertyName = "PDV"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PDVDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.PDVDataGridViewTextBoxColumn, "PDVDataGridViewTextBoxColumn")
        Me.PDVDataGridViewTextBoxColumn.Name = "PDVDataGridViewTextBoxColumn"
        Me.PDVDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AmbalazaDataGridViewTextBoxColumn
        '
        Me.AmbalazaDataGridViewTextBoxColumn.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AmbalazaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.AmbalazaDataGridViewTextBoxColumn, "AmbalazaDataGridViewTextBoxColumn")
        Me.AmbalazaDataGridViewTextBoxColumn.Name = "AmbalazaDataGridViewTextBoxColumn"
        Me.AmbalazaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'KalkulacijeArtiklaBindingSource
        '
        Me.KalkulacijeArtiklaBindingSource.DataMember = "KalkulacijeArtikla"
        Me.KalkulacijeArtiklaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmPregledKalkulacijaPoArtiklu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledKalkulacijaPoArtiklu"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPregled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KalkulacijeArtiklaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPregled As System.Windows.Forms.DataGridView
    Friend WithEvents RabatKNDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaKNDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KalkulacijeArtiklaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DobavljačDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediOdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZadnjaCijenaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RabatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijenaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmbalazaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
