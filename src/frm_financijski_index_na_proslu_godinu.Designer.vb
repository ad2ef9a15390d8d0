<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_financijski_index_na_proslu_godinu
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbBezRepke = New System.Windows.Forms.RadioButton()
        Me.rbSrepkom = New System.Windows.Forms.RadioButton()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_indexi_poslovanja = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_close = New DevExpress.XtraEditors.SimpleButton()
        Me.btn_prodaja_artikala = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbBezRepke)
        Me.GroupBox1.Controls.Add(Me.rbSrepkom)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 79)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'rbBezRepke
        '
        Me.rbBezRepke.AutoSize = True
        Me.rbBezRepke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbBezRepke.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbBezRepke.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbBezRepke.Location = New System.Drawing.Point(859, 48)
        Me.rbBezRepke.Name = "rbBezRepke"
        Me.rbBezRepke.Size = New System.Drawing.Size(114, 17)
        Me.rbBezRepke.TabIndex = 14
        Me.rbBezRepke.Text = "Bez reprezentacije"
        Me.rbBezRepke.UseVisualStyleBackColor = True
        '
        'rbSrepkom
        '
        Me.rbSrepkom.AutoSize = True
        Me.rbSrepkom.Checked = True
        Me.rbSrepkom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSrepkom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSrepkom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rbSrepkom.Location = New System.Drawing.Point(724, 48)
        Me.rbSrepkom.Name = "rbSrepkom"
        Me.rbSrepkom.Size = New System.Drawing.Size(111, 17)
        Me.rbSrepkom.TabIndex = 13
        Me.rbSrepkom.TabStop = True
        Me.rbSrepkom.Text = "S reprezentacijom"
        Me.rbSrepkom.UseVisualStyleBackColor = True
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKasa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Location = New System.Drawing.Point(398, 22)
        Me.cboKasa.Name = "cboKasa"
        Me.cboKasa.Size = New System.Drawing.Size(193, 21)
        Me.cboKasa.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(358, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Kasa:"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumOd.Location = New System.Drawing.Point(672, 22)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(112, 21)
        Me.dtpDatumOd.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(604, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Od datuma:"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumDo.Location = New System.Drawing.Point(858, 22)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(112, 21)
        Me.dtpDatumDo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(790, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Do datuma:"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(88, 22)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(255, 21)
        Me.cboMT.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mjesto troška:"
        '
        'btn_indexi_poslovanja
        '
        Me.btn_indexi_poslovanja.Location = New System.Drawing.Point(12, 94)
        Me.btn_indexi_poslovanja.Name = "btn_indexi_poslovanja"
        Me.btn_indexi_poslovanja.Size = New System.Drawing.Size(212, 46)
        Me.btn_indexi_poslovanja.TabIndex = 6
        Me.btn_indexi_poslovanja.Text = "Indexi poslovanja"
        '
        'btn_close
        '
        Me.btn_close.Image = My.Resources.Resources.cancel_32
        Me.btn_close.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(835, 506)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(134, 44)
        Me.btn_close.TabIndex = 7
        '
        'btn_prodaja_artikala
        '
        Me.btn_prodaja_artikala.Location = New System.Drawing.Point(12, 146)
        Me.btn_prodaja_artikala.Name = "btn_prodaja_artikala"
        Me.btn_prodaja_artikala.Size = New System.Drawing.Size(212, 46)
        Me.btn_prodaja_artikala.TabIndex = 8
        Me.btn_prodaja_artikala.Text = "Prodaja artikala s udjelima u prodaji"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(12, 198)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(212, 46)
        Me.SimpleButton1.TabIndex = 9
        Me.SimpleButton1.Text = "Nabava i prodaja po lokacijama"
        '
        'frm_financijski_index_na_proslu_godinu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.btn_prodaja_artikala)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_indexi_poslovanja)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_financijski_index_na_proslu_godinu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financijski pregledi za management"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBezRepke As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrepkom As System.Windows.Forms.RadioButton
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_indexi_poslovanja As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_close As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_prodaja_artikala As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
End Class
