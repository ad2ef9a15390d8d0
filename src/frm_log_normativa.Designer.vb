<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_log_normativa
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
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.dtpDo = New DevExpress.XtraEditors.DateEdit
        Me.dtpOd = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.txt_artikl = New System.Windows.Forms.TextBox
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.lbl_artikl = New System.Windows.Forms.Label
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton
        CType(Me.dtpDo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpDo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpOd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpOd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(71, 95)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 13)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Do:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(70, 69)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Od:"
        '
        'dtpDo
        '
        Me.dtpDo.EditValue = Nothing
        Me.dtpDo.Location = New System.Drawing.Point(100, 92)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpDo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpDo.Size = New System.Drawing.Size(100, 20)
        Me.dtpDo.TabIndex = 7
        '
        'dtpOd
        '
        Me.dtpOd.EditValue = Nothing
        Me.dtpOd.Location = New System.Drawing.Point(100, 66)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpOd.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtpOd.Size = New System.Drawing.Size(100, 20)
        Me.dtpOd.TabIndex = 6
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(60, 42)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Artikl:"
        Me.LabelControl4.Visible = False
        '
        'txt_artikl
        '
        Me.txt_artikl.Location = New System.Drawing.Point(100, 39)
        Me.txt_artikl.Name = "txt_artikl"
        Me.txt_artikl.Size = New System.Drawing.Size(50, 21)
        Me.txt_artikl.TabIndex = 14
        Me.txt_artikl.Visible = False
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(100, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(391, 21)
        Me.cboMT.TabIndex = 15
        Me.cboMT.Visible = False
        '
        'lbl_artikl
        '
        Me.lbl_artikl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_artikl.Location = New System.Drawing.Point(159, 41)
        Me.lbl_artikl.Name = "lbl_artikl"
        Me.lbl_artikl.Size = New System.Drawing.Size(334, 18)
        Me.lbl_artikl.TabIndex = 17
        Me.lbl_artikl.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(19, 15)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl3.TabIndex = 18
        Me.LabelControl3.Text = "Mjesto troška:"
        Me.LabelControl3.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        Me.btnCancel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnCancel.Location = New System.Drawing.Point(141, 140)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 41)
        Me.btnCancel.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.Image = Global.SmartOffice.My.Resources.Resources.ok_32
        Me.btnOK.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnOK.Location = New System.Drawing.Point(262, 140)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(105, 41)
        Me.btnOK.TabIndex = 10
        '
        'frm_log_normativa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 199)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.lbl_artikl)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.txt_artikl)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.dtpOd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_log_normativa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Povijest normativa"
        CType(Me.dtpDo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpDo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpOd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpOd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtpDo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpOd As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txt_artikl As System.Windows.Forms.TextBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_artikl As System.Windows.Forms.Label
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
End Class
