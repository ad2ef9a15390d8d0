<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_knjiga_prometa_ugo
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
        Me.chk_bez_virmana = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnNazad = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'chk_bez_virmana
        '
        Me.chk_bez_virmana.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_bez_virmana.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chk_bez_virmana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_bez_virmana.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_bez_virmana.Location = New System.Drawing.Point(42, 173)
        Me.chk_bez_virmana.Name = "chk_bez_virmana"
        Me.chk_bez_virmana.Size = New System.Drawing.Size(236, 28)
        Me.chk_bez_virmana.TabIndex = 118
        Me.chk_bez_virmana.Text = "Bez virmana na rekapitulaciji poreza"
        Me.chk_bez_virmana.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Image = My.Resources.Resources.ok_32
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(195, 241)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 52)
        Me.btnOK.TabIndex = 113
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnNazad
        '
        Me.btnNazad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNazad.Image = My.Resources.Resources.cancel_32
        Me.btnNazad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNazad.Location = New System.Drawing.Point(66, 241)
        Me.btnNazad.Name = "btnNazad"
        Me.btnNazad.Size = New System.Drawing.Size(83, 52)
        Me.btnNazad.TabIndex = 114
        Me.btnNazad.TabStop = False
        Me.btnNazad.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(12, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Do datuma:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(12, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "Od datuma:"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumOd.Location = New System.Drawing.Point(172, 100)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(106, 21)
        Me.dtpDatumOd.TabIndex = 122
        Me.dtpDatumOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumDo.Location = New System.Drawing.Point(172, 132)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(106, 21)
        Me.dtpDatumDo.TabIndex = 121
        Me.dtpDatumDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(12, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Mjesto troška:"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(94, 47)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(239, 21)
        Me.cboMT.TabIndex = 124
        '
        'frm_knjiga_prometa_ugo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 323)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk_bez_virmana)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnNazad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_knjiga_prometa_ugo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Knjiga prometa za ugostiteljstvo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk_bez_virmana As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnNazad As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
End Class
