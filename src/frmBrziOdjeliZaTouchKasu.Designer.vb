<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrziOdjeliZaTouchKasu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrziOdjeliZaTouchKasu))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgOdjeli = New System.Windows.Forms.DataGridView()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnBrisiTipku = New System.Windows.Forms.Button()
        Me.btnBrisiSveTipke = New System.Windows.Forms.Button()
        Me.nudTipka = New System.Windows.Forms.NumericUpDown()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgOdjeli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTipka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button24)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button23)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button22)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button21)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button19)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button18)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button17)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button16)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button15)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button14)
        Me.Panel1.Controls.Add(Me.Button13)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button1
        '
        Me.Button1.AllowDrop = True
        Me.Button1.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.Tag = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.AllowDrop = True
        Me.Button2.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.TabStop = False
        Me.Button2.Tag = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.AllowDrop = True
        Me.Button24.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button24, "Button24")
        Me.Button24.Name = "Button24"
        Me.Button24.TabStop = False
        Me.Button24.Tag = "24"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.AllowDrop = True
        Me.Button3.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.TabStop = False
        Me.Button3.Tag = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.AllowDrop = True
        Me.Button23.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button23, "Button23")
        Me.Button23.Name = "Button23"
        Me.Button23.TabStop = False
        Me.Button23.Tag = "23"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.AllowDrop = True
        Me.Button4.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.TabStop = False
        Me.Button4.Tag = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.AllowDrop = True
        Me.Button22.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button22, "Button22")
        Me.Button22.Name = "Button22"
        Me.Button22.TabStop = False
        Me.Button22.Tag = "22"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.AllowDrop = True
        Me.Button5.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.TabStop = False
        Me.Button5.Tag = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.AllowDrop = True
        Me.Button21.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button21, "Button21")
        Me.Button21.Name = "Button21"
        Me.Button21.TabStop = False
        Me.Button21.Tag = "21"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.AllowDrop = True
        Me.Button6.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.TabStop = False
        Me.Button6.Tag = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.AllowDrop = True
        Me.Button20.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button20, "Button20")
        Me.Button20.Name = "Button20"
        Me.Button20.TabStop = False
        Me.Button20.Tag = "20"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.AllowDrop = True
        Me.Button7.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.TabStop = False
        Me.Button7.Tag = "7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.AllowDrop = True
        Me.Button19.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button19, "Button19")
        Me.Button19.Name = "Button19"
        Me.Button19.TabStop = False
        Me.Button19.Tag = "19"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.AllowDrop = True
        Me.Button8.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.TabStop = False
        Me.Button8.Tag = "8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.AllowDrop = True
        Me.Button18.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button18, "Button18")
        Me.Button18.Name = "Button18"
        Me.Button18.TabStop = False
        Me.Button18.Tag = "18"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.AllowDrop = True
        Me.Button9.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.TabStop = False
        Me.Button9.Tag = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.AllowDrop = True
        Me.Button17.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button17, "Button17")
        Me.Button17.Name = "Button17"
        Me.Button17.TabStop = False
        Me.Button17.Tag = "17"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.AllowDrop = True
        Me.Button10.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.TabStop = False
        Me.Button10.Tag = "10"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.AllowDrop = True
        Me.Button16.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        Me.Button16.TabStop = False
        Me.Button16.Tag = "16"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.AllowDrop = True
        Me.Button11.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.Button11.TabStop = False
        Me.Button11.Tag = "11"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.AllowDrop = True
        Me.Button15.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.Button15.TabStop = False
        Me.Button15.Tag = "15"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.AllowDrop = True
        Me.Button12.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.Button12.TabStop = False
        Me.Button12.Tag = "12"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.AllowDrop = True
        Me.Button14.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.Button14.TabStop = False
        Me.Button14.Tag = "14"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.AllowDrop = True
        Me.Button13.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.Button13.TabStop = False
        Me.Button13.Tag = "13"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgOdjeli)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgOdjeli
        '
        Me.dgOdjeli.AllowUserToAddRows = False
        Me.dgOdjeli.AllowUserToDeleteRows = False
        Me.dgOdjeli.AllowUserToResizeColumns = False
        Me.dgOdjeli.AllowUserToResizeRows = False
        Me.dgOdjeli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgOdjeli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgOdjeli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgOdjeli.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgOdjeli, "dgOdjeli")
        Me.dgOdjeli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgOdjeli.MultiSelect = False
        Me.dgOdjeli.Name = "dgOdjeli"
        Me.dgOdjeli.ReadOnly = True
        Me.dgOdjeli.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgOdjeli.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgOdjeli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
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
        'btnBrisiTipku
        '
        Me.btnBrisiTipku.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiTipku.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiTipku.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiTipku.Image = My.Resources.Resources.delete_file_32x32
        resources.ApplyResources(Me.btnBrisiTipku, "btnBrisiTipku")
        Me.btnBrisiTipku.Name = "btnBrisiTipku"
        Me.btnBrisiTipku.TabStop = False
        Me.btnBrisiTipku.UseVisualStyleBackColor = True
        '
        'btnBrisiSveTipke
        '
        Me.btnBrisiSveTipke.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiSveTipke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiSveTipke.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiSveTipke.Image = My.Resources.Resources.obrisi
        resources.ApplyResources(Me.btnBrisiSveTipke, "btnBrisiSveTipke")
        Me.btnBrisiSveTipke.Name = "btnBrisiSveTipke"
        Me.btnBrisiSveTipke.TabStop = False
        Me.btnBrisiSveTipke.UseVisualStyleBackColor = True
        '
        'nudTipka
        '
        resources.ApplyResources(Me.nudTipka, "nudTipka")
        Me.nudTipka.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudTipka.Name = "nudTipka"
        '
        'frmBrziOdjeliZaTouchKasu
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.nudTipka)
        Me.Controls.Add(Me.btnBrisiSveTipke)
        Me.Controls.Add(Me.btnBrisiTipku)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmBrziOdjeliZaTouchKasu"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgOdjeli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTipka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgOdjeli As System.Windows.Forms.DataGridView
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnBrisiTipku As System.Windows.Forms.Button
    Friend WithEvents btnBrisiSveTipke As System.Windows.Forms.Button
    Friend WithEvents nudTipka As System.Windows.Forms.NumericUpDown


End Class
