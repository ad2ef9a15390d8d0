<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledNovcanika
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledNovcanika))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvNovcanikG = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDDjelatnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Djelatnik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumZaklj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserZaklj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumOtklj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserOtklj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvNovcanikS = New System.Windows.Forms.DataGridView()
        Me.IDPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgvPlacanja = New System.Windows.Forms.DataGridView()
        Me.IDPlacanja1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivPlacanja1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvNovcanikG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvNovcanikS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvNovcanikG)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvNovcanikG
        '
        Me.dgvNovcanikG.AllowUserToAddRows = False
        Me.dgvNovcanikG.AllowUserToDeleteRows = False
        Me.dgvNovcanikG.AllowUserToResizeColumns = False
        Me.dgvNovcanikG.AllowUserToResizeRows = False
        Me.dgvNovcanikG.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNovcanikG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvNovcanikG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNovcanikG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.IDDjelatnika, Me.Djelatnik, Me.Kasa, Me.NazivBrivovik, Me.RB, Me.DatumZaklj, Me.UserZaklj, Me.DatumOtklj, Me.UserOtklj})
        Me.dgvNovcanikG.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvNovcanikG.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.dgvNovcanikG, "dgvNovcanikG")
        Me.dgvNovcanikG.Name = "dgvNovcanikG"
        Me.dgvNovcanikG.ReadOnly = True
        Me.dgvNovcanikG.RowHeadersVisible = False
        Me.dgvNovcanikG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IDDjelatnika
        '
        Me.IDDjelatnika.DataPropertyName = "IDDjelatnika"
        resources.ApplyResources(Me.IDDjelatnika, "IDDjelatnika")
        Me.IDDjelatnika.Name = "IDDjelatnika"
        Me.IDDjelatnika.ReadOnly = True
        Me.IDDjelatnika.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Djelatnik
        '
        Me.Djelatnik.DataPropertyName = "Djelatnik"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Djelatnik.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Djelatnik, "Djelatnik")
        Me.Djelatnik.Name = "Djelatnik"
        Me.Djelatnik.ReadOnly = True
        Me.Djelatnik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Kasa.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        Me.Kasa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivBrivovik.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        Me.NazivBrivovik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RB.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        Me.RB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DatumZaklj
        '
        Me.DatumZaklj.DataPropertyName = "DatumZaklj"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "G"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.DatumZaklj.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DatumZaklj, "DatumZaklj")
        Me.DatumZaklj.Name = "DatumZaklj"
        Me.DatumZaklj.ReadOnly = True
        Me.DatumZaklj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UserZaklj
        '
        Me.UserZaklj.DataPropertyName = "UserZaklj"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UserZaklj.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.UserZaklj, "UserZaklj")
        Me.UserZaklj.Name = "UserZaklj"
        Me.UserZaklj.ReadOnly = True
        Me.UserZaklj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DatumOtklj
        '
        Me.DatumOtklj.DataPropertyName = "DatumOtklj"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "G"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DatumOtklj.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DatumOtklj, "DatumOtklj")
        Me.DatumOtklj.Name = "DatumOtklj"
        Me.DatumOtklj.ReadOnly = True
        Me.DatumOtklj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UserOtklj
        '
        Me.UserOtklj.DataPropertyName = "UserOtklj"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UserOtklj.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.UserOtklj, "UserOtklj")
        Me.UserOtklj.Name = "UserOtklj"
        Me.UserOtklj.ReadOnly = True
        Me.UserOtklj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvNovcanikS)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvNovcanikS
        '
        Me.dgvNovcanikS.AllowUserToAddRows = False
        Me.dgvNovcanikS.AllowUserToDeleteRows = False
        Me.dgvNovcanikS.AllowUserToResizeColumns = False
        Me.dgvNovcanikS.AllowUserToResizeRows = False
        Me.dgvNovcanikS.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNovcanikS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvNovcanikS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNovcanikS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPlacanja, Me.NazivPlacanja, Me.Iznos})
        Me.dgvNovcanikS.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dgvNovcanikS, "dgvNovcanikS")
        Me.dgvNovcanikS.Name = "dgvNovcanikS"
        Me.dgvNovcanikS.ReadOnly = True
        Me.dgvNovcanikS.RowHeadersVisible = False
        Me.dgvNovcanikS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDPlacanja
        '
        Me.IDPlacanja.DataPropertyName = "IDPlacanja"
        resources.ApplyResources(Me.IDPlacanja, "IDPlacanja")
        Me.IDPlacanja.Name = "IDPlacanja"
        Me.IDPlacanja.ReadOnly = True
        Me.IDPlacanja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivPlacanja
        '
        Me.NazivPlacanja.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NazivPlacanja.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.NazivPlacanja, "NazivPlacanja")
        Me.NazivPlacanja.Name = "NazivPlacanja"
        Me.NazivPlacanja.ReadOnly = True
        Me.NazivPlacanja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        Me.Iznos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgvPlacanja)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgvPlacanja
        '
        Me.dgvPlacanja.AllowUserToAddRows = False
        Me.dgvPlacanja.AllowUserToDeleteRows = False
        Me.dgvPlacanja.AllowUserToResizeColumns = False
        Me.dgvPlacanja.AllowUserToResizeRows = False
        Me.dgvPlacanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlacanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPlacanja1, Me.NazivPlacanja1, Me.Iznos1})
        Me.dgvPlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dgvPlacanja, "dgvPlacanja")
        Me.dgvPlacanja.Name = "dgvPlacanja"
        Me.dgvPlacanja.ReadOnly = True
        Me.dgvPlacanja.RowHeadersVisible = False
        Me.dgvPlacanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDPlacanja1
        '
        Me.IDPlacanja1.DataPropertyName = "IDPlacanja1"
        resources.ApplyResources(Me.IDPlacanja1, "IDPlacanja1")
        Me.IDPlacanja1.Name = "IDPlacanja1"
        Me.IDPlacanja1.ReadOnly = True
        Me.IDPlacanja1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivPlacanja1
        '
        Me.NazivPlacanja1.DataPropertyName = "NazivPlacanja1"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NazivPlacanja1.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.NazivPlacanja1, "NazivPlacanja1")
        Me.NazivPlacanja1.Name = "NazivPlacanja1"
        Me.NazivPlacanja1.ReadOnly = True
        Me.NazivPlacanja1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iznos1
        '
        Me.Iznos1.DataPropertyName = "Iznos1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Iznos1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Iznos1, "Iznos1")
        Me.Iznos1.Name = "Iznos1"
        Me.Iznos1.ReadOnly = True
        Me.Iznos1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmPregledNovcanika
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledNovcanika"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvNovcanikG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvNovcanikS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvNovcanikG As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvNovcanikS As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents IDPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDPlacanja1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanja1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDjelatnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Djelatnik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumZaklj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserZaklj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumOtklj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserOtklj As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
