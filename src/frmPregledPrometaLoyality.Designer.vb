<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledPrometaLoyality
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledPrometaLoyality))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnIspisRealiziranihPopusta = New System.Windows.Forms.Button()
        Me.btnIspisVrstePlacanja = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudUkIznos = New System.Windows.Forms.NumericUpDown()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblGratis = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblIskoristeniBodovi = New System.Windows.Forms.Label()
        Me.lblSakupljeniBodovi = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblOdabir = New System.Windows.Forms.Label()
        Me.cboKartica = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Loyalty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivKorisnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdresaKorisnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrijediOd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrijediDo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SkupljaBodove = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudUkIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnIspisRealiziranihPopusta)
        Me.GroupBox2.Controls.Add(Me.btnIspisVrstePlacanja)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.nudUkIznos)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnIspisRealiziranihPopusta
        '
        Me.btnIspisRealiziranihPopusta.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisRealiziranihPopusta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisRealiziranihPopusta.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisRealiziranihPopusta.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisRealiziranihPopusta, "btnIspisRealiziranihPopusta")
        Me.btnIspisRealiziranihPopusta.Name = "btnIspisRealiziranihPopusta"
        Me.btnIspisRealiziranihPopusta.TabStop = False
        Me.btnIspisRealiziranihPopusta.UseVisualStyleBackColor = True
        '
        'btnIspisVrstePlacanja
        '
        Me.btnIspisVrstePlacanja.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisVrstePlacanja.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisVrstePlacanja.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisVrstePlacanja, "btnIspisVrstePlacanja")
        Me.btnIspisVrstePlacanja.Name = "btnIspisVrstePlacanja"
        Me.btnIspisVrstePlacanja.TabStop = False
        Me.btnIspisVrstePlacanja.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudUkIznos
        '
        Me.nudUkIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkIznos, "nudUkIznos")
        Me.nudUkIznos.InterceptArrowKeys = False
        Me.nudUkIznos.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudUkIznos.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudUkIznos.Name = "nudUkIznos"
        Me.nudUkIznos.TabStop = False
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblGratis)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblIskoristeniBodovi)
        Me.GroupBox1.Controls.Add(Me.lblSakupljeniBodovi)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblOdabir)
        Me.GroupBox1.Controls.Add(Me.cboKartica)
        Me.GroupBox1.Controls.Add(Me.Label5)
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
        'lblGratis
        '
        resources.ApplyResources(Me.lblGratis, "lblGratis")
        Me.lblGratis.ForeColor = System.Drawing.Color.White
        Me.lblGratis.Name = "lblGratis"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'lblIskoristeniBodovi
        '
        resources.ApplyResources(Me.lblIskoristeniBodovi, "lblIskoristeniBodovi")
        Me.lblIskoristeniBodovi.ForeColor = System.Drawing.Color.White
        Me.lblIskoristeniBodovi.Name = "lblIskoristeniBodovi"
        '
        'lblSakupljeniBodovi
        '
        resources.ApplyResources(Me.lblSakupljeniBodovi, "lblSakupljeniBodovi")
        Me.lblSakupljeniBodovi.ForeColor = System.Drawing.Color.White
        Me.lblSakupljeniBodovi.Name = "lblSakupljeniBodovi"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'lblOdabir
        '
        resources.ApplyResources(Me.lblOdabir, "lblOdabir")
        Me.lblOdabir.ForeColor = System.Drawing.Color.White
        Me.lblOdabir.Name = "lblOdabir"
        '
        'cboKartica
        '
        Me.cboKartica.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKartica.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKartica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKartica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKartica, "cboKartica")
        Me.cboKartica.FormattingEnabled = True
        Me.cboKartica.Name = "cboKartica"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.AllowUserToResizeColumns = False
        Me.dgv1.AllowUserToResizeRows = False
        Me.dgv1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Loyalty, Me.NazivKorisnika, Me.AdresaKorisnika, Me.Grad, Me.Email, Me.VrijediOd, Me.VrijediDo, Me.Aktivan, Me.SkupljaBodove, Me.Iznos})
        Me.dgv1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.dgv1, "dgv1")
        Me.dgv1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.TabStop = False
        '
        'Loyalty
        '
        Me.Loyalty.DataPropertyName = "Loyalty"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Loyalty.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Loyalty, "Loyalty")
        Me.Loyalty.Name = "Loyalty"
        Me.Loyalty.ReadOnly = True
        '
        'NazivKorisnika
        '
        Me.NazivKorisnika.DataPropertyName = "NazivKorisnika"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivKorisnika.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NazivKorisnika, "NazivKorisnika")
        Me.NazivKorisnika.Name = "NazivKorisnika"
        Me.NazivKorisnika.ReadOnly = True
        '
        'AdresaKorisnika
        '
        Me.AdresaKorisnika.DataPropertyName = "AdresaKorisnika"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AdresaKorisnika.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.AdresaKorisnika, "AdresaKorisnika")
        Me.AdresaKorisnika.Name = "AdresaKorisnika"
        Me.AdresaKorisnika.ReadOnly = True
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Grad.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Email.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'VrijediOd
        '
        Me.VrijediOd.DataPropertyName = "VrijediOd"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.VrijediOd.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.VrijediOd, "VrijediOd")
        Me.VrijediOd.Name = "VrijediOd"
        Me.VrijediOd.ReadOnly = True
        '
        'VrijediDo
        '
        Me.VrijediDo.DataPropertyName = "VrijediDo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.VrijediDo.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.VrijediDo, "VrijediDo")
        Me.VrijediDo.Name = "VrijediDo"
        Me.VrijediDo.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'SkupljaBodove
        '
        Me.SkupljaBodove.DataPropertyName = "SkupljaBodove"
        resources.ApplyResources(Me.SkupljaBodove, "SkupljaBodove")
        Me.SkupljaBodove.Name = "SkupljaBodove"
        Me.SkupljaBodove.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'frmPregledPrometaLoyality
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledPrometaLoyality"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudUkIznos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKartica As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblOdabir As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblIskoristeniBodovi As System.Windows.Forms.Label
    Friend WithEvents lblSakupljeniBodovi As System.Windows.Forms.Label
    Friend WithEvents Loyalty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivKorisnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdresaKorisnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediDo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivan As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SkupljaBodove As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudUkIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblGratis As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnIspisVrstePlacanja As System.Windows.Forms.Button
    Friend WithEvents btnIspisRealiziranihPopusta As System.Windows.Forms.Button
End Class
