<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_konzumacija_personal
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg_grupe = New System.Windows.Forms.DataGridView()
        Me.id_grupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_grupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kolicina_grupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg_artikli = New System.Windows.Forms.DataGridView()
        Me.id_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_add_grupa = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_delete_grupa = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_ok_grupa = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_ok_artikl = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_delete_artikl = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_add_artikl = New DevExpress.XtraEditors.SimpleButton()
        Me.txt_naziv_grupe = New System.Windows.Forms.TextBox()
        Me.txt_naziv_artikla = New System.Windows.Forms.TextBox()
        Me.nud_kolicina_grupe = New System.Windows.Forms.NumericUpDown()
        Me.nud_kolicina_artikla = New System.Windows.Forms.NumericUpDown()
        Me.nud_cijena_artikla = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.dg_grupe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_artikli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_kolicina_grupe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_kolicina_artikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_cijena_artikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_grupe
        '
        Me.dg_grupe.AllowUserToAddRows = False
        Me.dg_grupe.AllowUserToDeleteRows = False
        Me.dg_grupe.AllowUserToResizeColumns = False
        Me.dg_grupe.AllowUserToResizeRows = False
        Me.dg_grupe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_grupe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_grupe, Me.naziv_grupe, Me.kolicina_grupe})
        Me.dg_grupe.Location = New System.Drawing.Point(12, 12)
        Me.dg_grupe.MultiSelect = False
        Me.dg_grupe.Name = "dg_grupe"
        Me.dg_grupe.ReadOnly = True
        Me.dg_grupe.RowHeadersVisible = False
        Me.dg_grupe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_grupe.Size = New System.Drawing.Size(424, 403)
        Me.dg_grupe.TabIndex = 0
        Me.dg_grupe.TabStop = False
        '
        'id_grupe
        '
        Me.id_grupe.DataPropertyName = "id_grupe"
        Me.id_grupe.HeaderText = "id_grupe"
        Me.id_grupe.Name = "id_grupe"
        Me.id_grupe.ReadOnly = True
        Me.id_grupe.Visible = False
        '
        'naziv_grupe
        '
        Me.naziv_grupe.DataPropertyName = "naziv_grupe"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_grupe.DefaultCellStyle = DataGridViewCellStyle1
        Me.naziv_grupe.HeaderText = "naziv"
        Me.naziv_grupe.Name = "naziv_grupe"
        Me.naziv_grupe.ReadOnly = True
        Me.naziv_grupe.Width = 300
        '
        'kolicina_grupe
        '
        Me.kolicina_grupe.DataPropertyName = "kolicina"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.kolicina_grupe.DefaultCellStyle = DataGridViewCellStyle2
        Me.kolicina_grupe.HeaderText = "količina"
        Me.kolicina_grupe.Name = "kolicina_grupe"
        Me.kolicina_grupe.ReadOnly = True
        '
        'dg_artikli
        '
        Me.dg_artikli.AllowUserToAddRows = False
        Me.dg_artikli.AllowUserToDeleteRows = False
        Me.dg_artikli.AllowUserToResizeColumns = False
        Me.dg_artikli.AllowUserToResizeRows = False
        Me.dg_artikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_artikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_artikla, Me.naziv, Me.kolicina, Me.cijena})
        Me.dg_artikli.Location = New System.Drawing.Point(466, 12)
        Me.dg_artikli.MultiSelect = False
        Me.dg_artikli.Name = "dg_artikli"
        Me.dg_artikli.ReadOnly = True
        Me.dg_artikli.RowHeadersVisible = False
        Me.dg_artikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_artikli.Size = New System.Drawing.Size(524, 403)
        Me.dg_artikli.TabIndex = 1
        Me.dg_artikli.TabStop = False
        '
        'id_artikla
        '
        Me.id_artikla.DataPropertyName = "id_artikla"
        Me.id_artikla.HeaderText = "id_artikla"
        Me.id_artikla.Name = "id_artikla"
        Me.id_artikla.ReadOnly = True
        Me.id_artikla.Visible = False
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv.DefaultCellStyle = DataGridViewCellStyle3
        Me.naziv.HeaderText = "naziv"
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        Me.naziv.Width = 300
        '
        'kolicina
        '
        Me.kolicina.DataPropertyName = "dnevna_kolicina"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.kolicina.DefaultCellStyle = DataGridViewCellStyle4
        Me.kolicina.HeaderText = "količina"
        Me.kolicina.Name = "kolicina"
        Me.kolicina.ReadOnly = True
        '
        'cijena
        '
        Me.cijena.DataPropertyName = "cijena"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.cijena.DefaultCellStyle = DataGridViewCellStyle5
        Me.cijena.HeaderText = "cijena"
        Me.cijena.Name = "cijena"
        Me.cijena.ReadOnly = True
        '
        'btn_add_grupa
        '
        Me.btn_add_grupa.Image = My.Resources.Resources.add_database_32x32
        Me.btn_add_grupa.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_add_grupa.Location = New System.Drawing.Point(164, 475)
        Me.btn_add_grupa.Name = "btn_add_grupa"
        Me.btn_add_grupa.Size = New System.Drawing.Size(66, 42)
        Me.btn_add_grupa.TabIndex = 2
        '
        'btn_delete_grupa
        '
        Me.btn_delete_grupa.Image = My.Resources.Resources.delete_database_32x32
        Me.btn_delete_grupa.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_delete_grupa.Location = New System.Drawing.Point(236, 475)
        Me.btn_delete_grupa.Name = "btn_delete_grupa"
        Me.btn_delete_grupa.Size = New System.Drawing.Size(66, 42)
        Me.btn_delete_grupa.TabIndex = 3
        '
        'btn_ok_grupa
        '
        Me.btn_ok_grupa.Image = My.Resources.Resources.ok_32
        Me.btn_ok_grupa.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_ok_grupa.Location = New System.Drawing.Point(312, 475)
        Me.btn_ok_grupa.Name = "btn_ok_grupa"
        Me.btn_ok_grupa.Size = New System.Drawing.Size(66, 42)
        Me.btn_ok_grupa.TabIndex = 4
        '
        'btn_ok_artikl
        '
        Me.btn_ok_artikl.Image = My.Resources.Resources.ok_32
        Me.btn_ok_artikl.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_ok_artikl.Location = New System.Drawing.Point(773, 475)
        Me.btn_ok_artikl.Name = "btn_ok_artikl"
        Me.btn_ok_artikl.Size = New System.Drawing.Size(66, 42)
        Me.btn_ok_artikl.TabIndex = 10
        '
        'btn_delete_artikl
        '
        Me.btn_delete_artikl.Image = My.Resources.Resources.delete_database_32x32
        Me.btn_delete_artikl.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_delete_artikl.Location = New System.Drawing.Point(701, 475)
        Me.btn_delete_artikl.Name = "btn_delete_artikl"
        Me.btn_delete_artikl.Size = New System.Drawing.Size(66, 42)
        Me.btn_delete_artikl.TabIndex = 9
        '
        'btn_add_artikl
        '
        Me.btn_add_artikl.Image = My.Resources.Resources.add_database_32x32
        Me.btn_add_artikl.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btn_add_artikl.Location = New System.Drawing.Point(629, 475)
        Me.btn_add_artikl.Name = "btn_add_artikl"
        Me.btn_add_artikl.Size = New System.Drawing.Size(66, 42)
        Me.btn_add_artikl.TabIndex = 8
        '
        'txt_naziv_grupe
        '
        Me.txt_naziv_grupe.Location = New System.Drawing.Point(13, 443)
        Me.txt_naziv_grupe.Name = "txt_naziv_grupe"
        Me.txt_naziv_grupe.Size = New System.Drawing.Size(289, 21)
        Me.txt_naziv_grupe.TabIndex = 0
        '
        'txt_naziv_artikla
        '
        Me.txt_naziv_artikla.Enabled = False
        Me.txt_naziv_artikla.Location = New System.Drawing.Point(466, 443)
        Me.txt_naziv_artikla.Name = "txt_naziv_artikla"
        Me.txt_naziv_artikla.Size = New System.Drawing.Size(301, 21)
        Me.txt_naziv_artikla.TabIndex = 5
        '
        'nud_kolicina_grupe
        '
        Me.nud_kolicina_grupe.Location = New System.Drawing.Point(312, 443)
        Me.nud_kolicina_grupe.Name = "nud_kolicina_grupe"
        Me.nud_kolicina_grupe.Size = New System.Drawing.Size(106, 21)
        Me.nud_kolicina_grupe.TabIndex = 1
        Me.nud_kolicina_grupe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nud_kolicina_artikla
        '
        Me.nud_kolicina_artikla.Location = New System.Drawing.Point(773, 443)
        Me.nud_kolicina_artikla.Name = "nud_kolicina_artikla"
        Me.nud_kolicina_artikla.Size = New System.Drawing.Size(98, 21)
        Me.nud_kolicina_artikla.TabIndex = 6
        Me.nud_kolicina_artikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nud_cijena_artikla
        '
        Me.nud_cijena_artikla.DecimalPlaces = 2
        Me.nud_cijena_artikla.Location = New System.Drawing.Point(882, 443)
        Me.nud_cijena_artikla.Name = "nud_cijena_artikla"
        Me.nud_cijena_artikla.Size = New System.Drawing.Size(88, 21)
        Me.nud_cijena_artikla.TabIndex = 7
        Me.nud_cijena_artikla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 427)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Naziv grupe:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(313, 427)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Količina:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(772, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Količina:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(466, 427)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Naziv artikla:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(883, 427)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Cijena:"
        '
        'frm_konzumacija_personal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1001, 529)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nud_cijena_artikla)
        Me.Controls.Add(Me.nud_kolicina_artikla)
        Me.Controls.Add(Me.nud_kolicina_grupe)
        Me.Controls.Add(Me.txt_naziv_artikla)
        Me.Controls.Add(Me.txt_naziv_grupe)
        Me.Controls.Add(Me.btn_ok_artikl)
        Me.Controls.Add(Me.btn_delete_artikl)
        Me.Controls.Add(Me.btn_add_artikl)
        Me.Controls.Add(Me.btn_ok_grupa)
        Me.Controls.Add(Me.btn_delete_grupa)
        Me.Controls.Add(Me.btn_add_grupa)
        Me.Controls.Add(Me.dg_artikli)
        Me.Controls.Add(Me.dg_grupe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_konzumacija_personal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konzumacija za osoblje"
        CType(Me.dg_grupe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_artikli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_kolicina_grupe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_kolicina_artikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_cijena_artikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dg_grupe As System.Windows.Forms.DataGridView
    Friend WithEvents dg_artikli As System.Windows.Forms.DataGridView
    Friend WithEvents btn_add_grupa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_delete_grupa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok_grupa As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_ok_artikl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_delete_artikl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_add_artikl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txt_naziv_grupe As System.Windows.Forms.TextBox
    Friend WithEvents txt_naziv_artikla As System.Windows.Forms.TextBox
    Friend WithEvents nud_kolicina_grupe As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_kolicina_artikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_cijena_artikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents id_grupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_grupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina_grupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_artikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
