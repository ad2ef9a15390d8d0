<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrimkaKalkulacijaDev_Troskovi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrimkaKalkulacijaDev_Troskovi))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudIDKalk = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.nudIznosPDV = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPDV = New System.Windows.Forms.ComboBox()
        Me.nudIznosKn = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudIznosValuta = New System.Windows.Forms.NumericUpDown()
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown()
        Me.lblTecaj = New System.Windows.Forms.Label()
        Me.txtValuta = New System.Windows.Forms.TextBox()
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.lblIznosValuta = New System.Windows.Forms.Label()
        Me.txtNazivTroska = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgTroskovi = New System.Windows.Forms.DataGridView()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivTroska = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosKn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosValuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosPDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nudUkIznosTroska = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIznosPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosKn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosValuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgTroskovi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudUkIznosTroska, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'nudIDKalk
        '
        Me.nudIDKalk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDKalk, "nudIDKalk")
        Me.nudIDKalk.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKalk.Name = "nudIDKalk"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.nudIznosPDV)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboPDV)
        Me.GroupBox1.Controls.Add(Me.nudIznosKn)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudIznosValuta)
        Me.GroupBox1.Controls.Add(Me.nudTecaj)
        Me.GroupBox1.Controls.Add(Me.lblTecaj)
        Me.GroupBox1.Controls.Add(Me.txtValuta)
        Me.GroupBox1.Controls.Add(Me.lblValuta)
        Me.GroupBox1.Controls.Add(Me.lblIznosValuta)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtNazivTroska)
        Me.GroupBox1.Controls.Add(Me.nudIDKalk)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.nudRB)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'nudIznosPDV
        '
        Me.nudIznosPDV.DecimalPlaces = 5
        resources.ApplyResources(Me.nudIznosPDV, "nudIznosPDV")
        Me.nudIznosPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosPDV.Name = "nudIznosPDV"
        Me.nudIznosPDV.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'cboPDV
        '
        Me.cboPDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPDV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPDV, "cboPDV")
        Me.cboPDV.FormattingEnabled = True
        Me.cboPDV.Name = "cboPDV"
        '
        'nudIznosKn
        '
        Me.nudIznosKn.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosKn, "nudIznosKn")
        Me.nudIznosKn.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosKn.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosKn.Name = "nudIznosKn"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudIznosValuta
        '
        Me.nudIznosValuta.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosValuta, "nudIznosValuta")
        Me.nudIznosValuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosValuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosValuta.Name = "nudIznosValuta"
        '
        'nudTecaj
        '
        Me.nudTecaj.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudTecaj.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTecaj, "nudTecaj")
        Me.nudTecaj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTecaj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblTecaj
        '
        resources.ApplyResources(Me.lblTecaj, "lblTecaj")
        Me.lblTecaj.ForeColor = System.Drawing.Color.White
        Me.lblTecaj.Name = "lblTecaj"
        '
        'txtValuta
        '
        Me.txtValuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtValuta, "txtValuta")
        Me.txtValuta.Name = "txtValuta"
        '
        'lblValuta
        '
        resources.ApplyResources(Me.lblValuta, "lblValuta")
        Me.lblValuta.ForeColor = System.Drawing.Color.White
        Me.lblValuta.Name = "lblValuta"
        '
        'lblIznosValuta
        '
        resources.ApplyResources(Me.lblIznosValuta, "lblIznosValuta")
        Me.lblIznosValuta.BackColor = System.Drawing.Color.Transparent
        Me.lblIznosValuta.ForeColor = System.Drawing.Color.White
        Me.lblIznosValuta.Name = "lblIznosValuta"
        '
        'txtNazivTroska
        '
        resources.ApplyResources(Me.txtNazivTroska, "txtNazivTroska")
        Me.txtNazivTroska.Name = "txtNazivTroska"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        Me.nudRB.TabStop = False
        Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgTroskovi)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgTroskovi
        '
        Me.dgTroskovi.AllowUserToAddRows = False
        Me.dgTroskovi.AllowUserToDeleteRows = False
        Me.dgTroskovi.AllowUserToResizeColumns = False
        Me.dgTroskovi.AllowUserToResizeRows = False
        Me.dgTroskovi.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgTroskovi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgTroskovi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTroskovi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RB, Me.NazivTroska, Me.IznosKn, Me.IznosValuta, Me.PDVID, Me.StopaPDV, Me.IznosPDV})
        Me.dgTroskovi.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTroskovi.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgTroskovi, "dgTroskovi")
        Me.dgTroskovi.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgTroskovi.MultiSelect = False
        Me.dgTroskovi.Name = "dgTroskovi"
        Me.dgTroskovi.ReadOnly = True
        Me.dgTroskovi.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgTroskovi.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgTroskovi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTroskovi.TabStop = False
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.RB.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
        '
        'NazivTroska
        '
        Me.NazivTroska.DataPropertyName = "NazivTroska"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivTroska.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NazivTroska, "NazivTroska")
        Me.NazivTroska.Name = "NazivTroska"
        Me.NazivTroska.ReadOnly = True
        '
        'IznosKn
        '
        Me.IznosKn.DataPropertyName = "IznosKn"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.IznosKn.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.IznosKn, "IznosKn")
        Me.IznosKn.Name = "IznosKn"
        Me.IznosKn.ReadOnly = True
        '
        'IznosValuta
        '
        Me.IznosValuta.DataPropertyName = "IznosValuta"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.IznosValuta.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.IznosValuta, "IznosValuta")
        Me.IznosValuta.Name = "IznosValuta"
        Me.IznosValuta.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'StopaPDV
        '
        Me.StopaPDV.DataPropertyName = "StopaPDV"
        resources.ApplyResources(Me.StopaPDV, "StopaPDV")
        Me.StopaPDV.Name = "StopaPDV"
        Me.StopaPDV.ReadOnly = True
        '
        'IznosPDV
        '
        Me.IznosPDV.DataPropertyName = "IznosPDV"
        resources.ApplyResources(Me.IznosPDV, "IznosPDV")
        Me.IznosPDV.Name = "IznosPDV"
        Me.IznosPDV.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.nudUkIznosTroska)
        Me.GroupBox4.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'nudUkIznosTroska
        '
        Me.nudUkIznosTroska.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkIznosTroska, "nudUkIznosTroska")
        Me.nudUkIznosTroska.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkIznosTroska.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUkIznosTroska.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUkIznosTroska.Name = "nudUkIznosTroska"
        Me.nudUkIznosTroska.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'frmPrimkaKalkulacijaDev_Troskovi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrimkaKalkulacijaDev_Troskovi"
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIznosPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosKn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosValuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgTroskovi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudUkIznosTroska, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudIDKalk As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIznosValuta As System.Windows.Forms.Label
    Friend WithEvents txtNazivTroska As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTecaj As System.Windows.Forms.Label
    Friend WithEvents txtValuta As System.Windows.Forms.TextBox
    Friend WithEvents lblValuta As System.Windows.Forms.Label
    Friend WithEvents nudIznosKn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudIznosValuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgTroskovi As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudUkIznosTroska As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPDV As System.Windows.Forms.ComboBox
    Friend WithEvents nudIznosPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivTroska As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosKn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosValuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPDV As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
