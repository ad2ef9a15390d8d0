<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStanjeSkladista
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStanjeSkladista))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.JMJ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Donos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DonosInv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ulaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Izlaz = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prodano = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Knjige = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popis = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Razlika = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hrana = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnUcitajExcel = New System.Windows.Forms.Button
        Me.btnUcitajInventureSankSBrivovik = New System.Windows.Forms.Button
        Me.btnIspisPice = New System.Windows.Forms.Button
        Me.btnIspisHrana = New System.Windows.Forms.Button
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.rbA_Z = New System.Windows.Forms.RadioButton
        Me.rbOdjel = New System.Windows.Forms.RadioButton
        Me.rbPiceHrana = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboZ = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblZadnjiDatum = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pb1
        '
        resources.ApplyResources(Me.pb1, "pb1")
        Me.pb1.Name = "pb1"
        Me.pb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DataGridView2.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.NazivArtikla, Me.JMJ, Me.Donos, Me.DonosInv, Me.Ulaz, Me.Izlaz, Me.Prodano, Me.Knjige, Me.Popis, Me.Razlika, Me.Hrana})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 18
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.ShowCellErrors = False
        Me.DataGridView2.ShowCellToolTips = False
        Me.DataGridView2.ShowEditingIcon = False
        Me.DataGridView2.ShowRowErrors = False
        Me.DataGridView2.TabStop = False
        '
        'IDArtikla
        '
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'NazivArtikla
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'JMJ
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.JMJ.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.JMJ, "JMJ")
        Me.JMJ.Name = "JMJ"
        Me.JMJ.ReadOnly = True
        '
        'Donos
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Donos.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Donos, "Donos")
        Me.Donos.Name = "Donos"
        Me.Donos.ReadOnly = True
        '
        'DonosInv
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DonosInv.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DonosInv, "DonosInv")
        Me.DonosInv.Name = "DonosInv"
        Me.DonosInv.ReadOnly = True
        '
        'Ulaz
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Ulaz.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ulaz, "Ulaz")
        Me.Ulaz.Name = "Ulaz"
        Me.Ulaz.ReadOnly = True
        '
        'Izlaz
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Izlaz.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Izlaz, "Izlaz")
        Me.Izlaz.Name = "Izlaz"
        Me.Izlaz.ReadOnly = True
        '
        'Prodano
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N3"
        DataGridViewCellStyle8.NullValue = "0"
        Me.Prodano.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Prodano, "Prodano")
        Me.Prodano.Name = "Prodano"
        Me.Prodano.ReadOnly = True
        '
        'Knjige
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Knjige.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Knjige, "Knjige")
        Me.Knjige.Name = "Knjige"
        Me.Knjige.ReadOnly = True
        '
        'Popis
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N3"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Popis.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Popis, "Popis")
        Me.Popis.Name = "Popis"
        Me.Popis.ReadOnly = True
        '
        'Razlika
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N3"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Razlika.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Razlika, "Razlika")
        Me.Razlika.Name = "Razlika"
        Me.Razlika.ReadOnly = True
        '
        'Hrana
        '
        resources.ApplyResources(Me.Hrana, "Hrana")
        Me.Hrana.Name = "Hrana"
        Me.Hrana.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnUcitajExcel)
        Me.GroupBox3.Controls.Add(Me.btnUcitajInventureSankSBrivovik)
        Me.GroupBox3.Controls.Add(Me.btnIspisPice)
        Me.GroupBox3.Controls.Add(Me.btnIspisHrana)
        Me.GroupBox3.Controls.Add(Me.pb1)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnSpremi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnUcitajExcel
        '
        Me.btnUcitajExcel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitajExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitajExcel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitajExcel.Image = My.Resources.Resources.tables
        resources.ApplyResources(Me.btnUcitajExcel, "btnUcitajExcel")
        Me.btnUcitajExcel.Name = "btnUcitajExcel"
        Me.btnUcitajExcel.UseVisualStyleBackColor = True
        '
        'btnUcitajInventureSankSBrivovik
        '
        Me.btnUcitajInventureSankSBrivovik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitajInventureSankSBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitajInventureSankSBrivovik.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitajInventureSankSBrivovik.Image = My.Resources.Resources.down
        resources.ApplyResources(Me.btnUcitajInventureSankSBrivovik, "btnUcitajInventureSankSBrivovik")
        Me.btnUcitajInventureSankSBrivovik.Name = "btnUcitajInventureSankSBrivovik"
        Me.btnUcitajInventureSankSBrivovik.UseVisualStyleBackColor = True
        '
        'btnIspisPice
        '
        Me.btnIspisPice.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisPice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisPice.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisPice.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisPice, "btnIspisPice")
        Me.btnIspisPice.Name = "btnIspisPice"
        Me.btnIspisPice.TabStop = False
        Me.btnIspisPice.UseVisualStyleBackColor = True
        '
        'btnIspisHrana
        '
        Me.btnIspisHrana.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisHrana.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisHrana.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisHrana, "btnIspisHrana")
        Me.btnIspisHrana.Name = "btnIspisHrana"
        Me.btnIspisHrana.TabStop = False
        Me.btnIspisHrana.UseVisualStyleBackColor = True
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
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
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
        'rbA_Z
        '
        resources.ApplyResources(Me.rbA_Z, "rbA_Z")
        Me.rbA_Z.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbA_Z.ForeColor = System.Drawing.Color.White
        Me.rbA_Z.Name = "rbA_Z"
        Me.rbA_Z.UseVisualStyleBackColor = True
        '
        'rbOdjel
        '
        resources.ApplyResources(Me.rbOdjel, "rbOdjel")
        Me.rbOdjel.Checked = True
        Me.rbOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOdjel.ForeColor = System.Drawing.Color.White
        Me.rbOdjel.Name = "rbOdjel"
        Me.rbOdjel.TabStop = True
        Me.rbOdjel.UseVisualStyleBackColor = True
        '
        'rbPiceHrana
        '
        resources.ApplyResources(Me.rbPiceHrana, "rbPiceHrana")
        Me.rbPiceHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPiceHrana.ForeColor = System.Drawing.Color.White
        Me.rbPiceHrana.Name = "rbPiceHrana"
        Me.rbPiceHrana.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'cboZ
        '
        Me.cboZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboZ, "cboZ")
        Me.cboZ.FormattingEnabled = True
        Me.cboZ.Name = "cboZ"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblZadnjiDatum)
        Me.GroupBox1.Controls.Add(Me.cboZ)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rbPiceHrana)
        Me.GroupBox1.Controls.Add(Me.rbOdjel)
        Me.GroupBox1.Controls.Add(Me.rbA_Z)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'lblZadnjiDatum
        '
        resources.ApplyResources(Me.lblZadnjiDatum, "lblZadnjiDatum")
        Me.lblZadnjiDatum.ForeColor = System.Drawing.Color.White
        Me.lblZadnjiDatum.Name = "lblZadnjiDatum"
        '
        'frmStanjeSkladista
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmStanjeSkladista"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnIspisPice As System.Windows.Forms.Button
    Friend WithEvents btnIspisHrana As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents rbA_Z As System.Windows.Forms.RadioButton
    Friend WithEvents rbOdjel As System.Windows.Forms.RadioButton
    Friend WithEvents rbPiceHrana As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboZ As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblZadnjiDatum As System.Windows.Forms.Label
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Donos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DonosInv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ulaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Izlaz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prodano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Knjige As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Razlika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hrana As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnUcitajInventureSankSBrivovik As System.Windows.Forms.Button
    Friend WithEvents btnUcitajExcel As System.Windows.Forms.Button
End Class
