<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoPoruke_NovaPoruka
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoPoruke_NovaPoruka))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cboSalje = New System.Windows.Forms.ComboBox
        Me.lblSalje = New System.Windows.Forms.Label
        Me.lblStatusPoruke = New System.Windows.Forms.Label
        Me.lblPrima = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnProcitano = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudID = New System.Windows.Forms.NumericUpDown
        Me.chkNed = New System.Windows.Forms.CheckBox
        Me.chkSub = New System.Windows.Forms.CheckBox
        Me.chkPet = New System.Windows.Forms.CheckBox
        Me.chkCet = New System.Windows.Forms.CheckBox
        Me.chkSri = New System.Windows.Forms.CheckBox
        Me.chkUto = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPon = New System.Windows.Forms.CheckBox
        Me.txtPoruka = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNaslov = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOznaciSve)
        Me.GroupBox1.Controls.Add(Me.dgv)
        Me.GroupBox1.Controls.Add(Me.cboSalje)
        Me.GroupBox1.Controls.Add(Me.lblSalje)
        Me.GroupBox1.Controls.Add(Me.lblStatusPoruke)
        Me.GroupBox1.Controls.Add(Me.lblPrima)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkOznaciSve
        '
        Me.chkOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.chkOznaciSve, "chkOznaciSve")
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.TabStop = False
        Me.chkOznaciSve.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.MT, Me.NazivMT})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
        '
        'Odabir
        '
        Me.Odabir.DataPropertyName = "Odabir"
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MT.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        Me.MT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        Me.NazivMT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cboSalje
        '
        Me.cboSalje.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSalje, "cboSalje")
        Me.cboSalje.FormattingEnabled = True
        Me.cboSalje.Name = "cboSalje"
        '
        'lblSalje
        '
        resources.ApplyResources(Me.lblSalje, "lblSalje")
        Me.lblSalje.ForeColor = System.Drawing.Color.White
        Me.lblSalje.Name = "lblSalje"
        '
        'lblStatusPoruke
        '
        resources.ApplyResources(Me.lblStatusPoruke, "lblStatusPoruke")
        Me.lblStatusPoruke.ForeColor = System.Drawing.Color.White
        Me.lblStatusPoruke.Name = "lblStatusPoruke"
        '
        'lblPrima
        '
        resources.ApplyResources(Me.lblPrima, "lblPrima")
        Me.lblPrima.ForeColor = System.Drawing.Color.White
        Me.lblPrima.Name = "lblPrima"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnProcitano)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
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
        'btnProcitano
        '
        Me.btnProcitano.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnProcitano.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnProcitano, "btnProcitano")
        Me.btnProcitano.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnProcitano.Image = My.Resources.Resources.documents2_32x32
        Me.btnProcitano.Name = "btnProcitano"
        Me.btnProcitano.TabStop = False
        Me.btnProcitano.UseVisualStyleBackColor = True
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
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.nudID)
        Me.GroupBox3.Controls.Add(Me.chkNed)
        Me.GroupBox3.Controls.Add(Me.chkSub)
        Me.GroupBox3.Controls.Add(Me.chkPet)
        Me.GroupBox3.Controls.Add(Me.chkCet)
        Me.GroupBox3.Controls.Add(Me.chkSri)
        Me.GroupBox3.Controls.Add(Me.chkUto)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chkPon)
        Me.GroupBox3.Controls.Add(Me.txtPoruka)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtNaslov)
        Me.GroupBox3.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'chkNed
        '
        resources.ApplyResources(Me.chkNed, "chkNed")
        Me.chkNed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNed.ForeColor = System.Drawing.Color.White
        Me.chkNed.Name = "chkNed"
        Me.chkNed.UseVisualStyleBackColor = True
        '
        'chkSub
        '
        resources.ApplyResources(Me.chkSub, "chkSub")
        Me.chkSub.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSub.ForeColor = System.Drawing.Color.White
        Me.chkSub.Name = "chkSub"
        Me.chkSub.UseVisualStyleBackColor = True
        '
        'chkPet
        '
        resources.ApplyResources(Me.chkPet, "chkPet")
        Me.chkPet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPet.ForeColor = System.Drawing.Color.White
        Me.chkPet.Name = "chkPet"
        Me.chkPet.UseVisualStyleBackColor = True
        '
        'chkCet
        '
        resources.ApplyResources(Me.chkCet, "chkCet")
        Me.chkCet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCet.ForeColor = System.Drawing.Color.White
        Me.chkCet.Name = "chkCet"
        Me.chkCet.UseVisualStyleBackColor = True
        '
        'chkSri
        '
        resources.ApplyResources(Me.chkSri, "chkSri")
        Me.chkSri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSri.ForeColor = System.Drawing.Color.White
        Me.chkSri.Name = "chkSri"
        Me.chkSri.UseVisualStyleBackColor = True
        '
        'chkUto
        '
        resources.ApplyResources(Me.chkUto, "chkUto")
        Me.chkUto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUto.ForeColor = System.Drawing.Color.White
        Me.chkUto.Name = "chkUto"
        Me.chkUto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'chkPon
        '
        resources.ApplyResources(Me.chkPon, "chkPon")
        Me.chkPon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPon.ForeColor = System.Drawing.Color.White
        Me.chkPon.Name = "chkPon"
        Me.chkPon.UseVisualStyleBackColor = True
        '
        'txtPoruka
        '
        resources.ApplyResources(Me.txtPoruka, "txtPoruka")
        Me.txtPoruka.Name = "txtPoruka"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtNaslov
        '
        Me.txtNaslov.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtNaslov, "txtNaslov")
        Me.txtNaslov.Name = "txtNaslov"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'frmInfoPoruke_NovaPoruka
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoPoruke_NovaPoruka"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPrima As System.Windows.Forms.Label
    Friend WithEvents txtPoruka As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNaslov As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStatusPoruke As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents cboSalje As System.Windows.Forms.ComboBox
    Friend WithEvents lblSalje As System.Windows.Forms.Label
    Friend WithEvents btnProcitano As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPon As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNed As System.Windows.Forms.CheckBox
    Friend WithEvents chkSub As System.Windows.Forms.CheckBox
    Friend WithEvents chkPet As System.Windows.Forms.CheckBox
    Friend WithEvents chkCet As System.Windows.Forms.CheckBox
    Friend WithEvents chkSri As System.Windows.Forms.CheckBox
    Friend WithEvents chkUto As System.Windows.Forms.CheckBox
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
End Class
