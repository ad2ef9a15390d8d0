<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtpisUGOProdajniArtikli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtpisUGOProdajniArtikli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvOtpisUGOProdajniArtikli = New System.Windows.Forms.DataGridView()
        Me.IDSastojka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivSastojka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormativNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EANSastojka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtpisUGOProdajniArtikliBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvOtpisUGOProdajniArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtpisUGOProdajniArtikliBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox2.Controls.Add(Me.nudKolicina)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtEAN)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'nudKolicina
        '
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvOtpisUGOProdajniArtikli)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvOtpisUGOProdajniArtikli
        '
        Me.dgvOtpisUGOProdajniArtikli.AllowUserToAddRows = False
        Me.dgvOtpisUGOProdajniArtikli.AllowUserToDeleteRows = False
        Me.dgvOtpisUGOProdajniArtikli.AllowUserToResizeColumns = False
        Me.dgvOtpisUGOProdajniArtikli.AllowUserToResizeRows = False
        Me.dgvOtpisUGOProdajniArtikli.AutoGenerateColumns = False
        Me.dgvOtpisUGOProdajniArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOtpisUGOProdajniArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtpisUGOProdajniArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDSastojka, Me.NazivSastojka, Me.NormativNeto, Me.EANSastojka})
        Me.dgvOtpisUGOProdajniArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOtpisUGOProdajniArtikli.DataSource = Me.OtpisUGOProdajniArtikliBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOtpisUGOProdajniArtikli.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvOtpisUGOProdajniArtikli, "dgvOtpisUGOProdajniArtikli")
        Me.dgvOtpisUGOProdajniArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOtpisUGOProdajniArtikli.MultiSelect = False
        Me.dgvOtpisUGOProdajniArtikli.Name = "dgvOtpisUGOProdajniArtikli"
        Me.dgvOtpisUGOProdajniArtikli.ReadOnly = True
        Me.dgvOtpisUGOProdajniArtikli.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOtpisUGOProdajniArtikli.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOtpisUGOProdajniArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtpisUGOProdajniArtikli.TabStop = False
        '
        'IDSastojka
        '
        Me.IDSastojka.DataPropertyName = "IDSastojka"
        resources.ApplyResources(Me.IDSastojka, "IDSastojka")
        Me.IDSastojka.Name = "IDSastojka"
        Me.IDSastojka.ReadOnly = True
        '
        'NazivSastojka
        '
        Me.NazivSastojka.DataPropertyName = "NazivSastojka"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivSastojka.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NazivSastojka, "NazivSastojka")
        Me.NazivSastojka.Name = "NazivSastojka"
        Me.NazivSastojka.ReadOnly = True
        '
        'NormativNeto
        '
        Me.NormativNeto.DataPropertyName = "NormativNeto"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NormativNeto.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NormativNeto, "NormativNeto")
        Me.NormativNeto.Name = "NormativNeto"
        Me.NormativNeto.ReadOnly = True
        '
        'EANSastojka
        '
        Me.EANSastojka.DataPropertyName = "EANSastojka"
        resources.ApplyResources(Me.EANSastojka, "EANSastojka")
        Me.EANSastojka.Name = "EANSastojka"
        Me.EANSastojka.ReadOnly = True
        '
        'OtpisUGOProdajniArtikliBindingSource
        '
        Me.OtpisUGOProdajniArtikliBindingSource.DataMember = "OtpisUGOProdajniArtikli"
        Me.OtpisUGOProdajniArtikliBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmOtpisUGOProdajniArtikli
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOtpisUGOProdajniArtikli"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvOtpisUGOProdajniArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtpisUGOProdajniArtikliBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvOtpisUGOProdajniArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents OtpisUGOProdajniArtikliBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDSastojka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivSastojka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NormativNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EANSastojka As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
