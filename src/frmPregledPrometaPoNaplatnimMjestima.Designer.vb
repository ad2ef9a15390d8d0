<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledPrometaPoNaplatnimMjestima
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledPrometaPoNaplatnimMjestima))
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkHotel = New System.Windows.Forms.CheckBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gotovina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kartice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Virman = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Repka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ostalo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ukupno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkHotel)
        Me.GroupBox1.Controls.Add(Me.btnIspis)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.dtpDo)
        Me.GroupBox1.Controls.Add(Me.dtpOd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkHotel
        '
        resources.ApplyResources(Me.chkHotel, "chkHotel")
        Me.chkHotel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHotel.Name = "chkHotel"
        Me.chkHotel.UseVisualStyleBackColor = True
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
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
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dg1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeColumns = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.Kasa, Me.NazivBrivovik, Me.NC, Me.Gotovina, Me.Kartice, Me.Virman, Me.Repka, Me.Ostalo, Me.Ukupno})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dg1, "dg1")
        Me.dg1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.RowTemplate.Height = 20
        Me.dg1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.MT.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.Kasa.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivBrivovik.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Gotovina
        '
        Me.Gotovina.DataPropertyName = "Gotovina"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Gotovina.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Gotovina, "Gotovina")
        Me.Gotovina.Name = "Gotovina"
        Me.Gotovina.ReadOnly = True
        '
        'Kartice
        '
        Me.Kartice.DataPropertyName = "Kartice"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Kartice.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Kartice, "Kartice")
        Me.Kartice.Name = "Kartice"
        Me.Kartice.ReadOnly = True
        '
        'Virman
        '
        Me.Virman.DataPropertyName = "Virman"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Virman.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Virman, "Virman")
        Me.Virman.Name = "Virman"
        Me.Virman.ReadOnly = True
        '
        'Repka
        '
        Me.Repka.DataPropertyName = "Repka"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Repka.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Repka, "Repka")
        Me.Repka.Name = "Repka"
        Me.Repka.ReadOnly = True
        '
        'Ostalo
        '
        Me.Ostalo.DataPropertyName = "ostalo"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.Ostalo.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Ostalo, "Ostalo")
        Me.Ostalo.Name = "Ostalo"
        Me.Ostalo.ReadOnly = True
        '
        'Ukupno
        '
        Me.Ukupno.DataPropertyName = "Ukupno"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Ukupno.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Ukupno, "Ukupno")
        Me.Ukupno.Name = "Ukupno"
        Me.Ukupno.ReadOnly = True
        '
        'frmPregledPrometaPoNaplatnimMjestima
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledPrometaPoNaplatnimMjestima"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents chkHotel As System.Windows.Forms.CheckBox
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gotovina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kartice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Virman As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Repka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ostalo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ukupno As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
