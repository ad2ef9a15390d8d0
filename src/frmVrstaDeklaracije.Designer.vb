<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVrstaDeklaracije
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVrstaDeklaracije))
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.rb4 = New System.Windows.Forms.RadioButton
        Me.rb5 = New System.Windows.Forms.RadioButton
        Me.rb6 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboLabelPrinter = New System.Windows.Forms.ComboBox
        Me.pnlLabelPrinter = New System.Windows.Forms.Panel
        Me.rb7 = New System.Windows.Forms.RadioButton
        Me.chkDatamaxMark2 = New System.Windows.Forms.CheckBox
        Me.chkDatamaxMark3 = New System.Windows.Forms.CheckBox
        Me.pnlLabelPrinter.SuspendLayout()
        Me.SuspendLayout()
        '
        'rb1
        '
        resources.ApplyResources(Me.rb1, "rb1")
        Me.rb1.BackColor = System.Drawing.Color.Transparent
        Me.rb1.Checked = True
        Me.rb1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb1.ForeColor = System.Drawing.Color.White
        Me.rb1.Name = "rb1"
        Me.rb1.TabStop = True
        Me.rb1.UseVisualStyleBackColor = False
        '
        'rb2
        '
        resources.ApplyResources(Me.rb2, "rb2")
        Me.rb2.BackColor = System.Drawing.Color.Transparent
        Me.rb2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb2.ForeColor = System.Drawing.Color.White
        Me.rb2.Name = "rb2"
        Me.rb2.UseVisualStyleBackColor = False
        '
        'rb3
        '
        resources.ApplyResources(Me.rb3, "rb3")
        Me.rb3.BackColor = System.Drawing.Color.Transparent
        Me.rb3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb3.ForeColor = System.Drawing.Color.White
        Me.rb3.Name = "rb3"
        Me.rb3.UseVisualStyleBackColor = False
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
        'rb4
        '
        resources.ApplyResources(Me.rb4, "rb4")
        Me.rb4.BackColor = System.Drawing.Color.Transparent
        Me.rb4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb4.ForeColor = System.Drawing.Color.White
        Me.rb4.Name = "rb4"
        Me.rb4.UseVisualStyleBackColor = False
        '
        'rb5
        '
        resources.ApplyResources(Me.rb5, "rb5")
        Me.rb5.BackColor = System.Drawing.Color.Transparent
        Me.rb5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb5.ForeColor = System.Drawing.Color.White
        Me.rb5.Name = "rb5"
        Me.rb5.UseVisualStyleBackColor = False
        '
        'rb6
        '
        resources.ApplyResources(Me.rb6, "rb6")
        Me.rb6.BackColor = System.Drawing.Color.Transparent
        Me.rb6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb6.ForeColor = System.Drawing.Color.White
        Me.rb6.Name = "rb6"
        Me.rb6.UseVisualStyleBackColor = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'cboLabelPrinter
        '
        resources.ApplyResources(Me.cboLabelPrinter, "cboLabelPrinter")
        Me.cboLabelPrinter.FormattingEnabled = True
        Me.cboLabelPrinter.Name = "cboLabelPrinter"
        '
        'pnlLabelPrinter
        '
        Me.pnlLabelPrinter.Controls.Add(Me.cboLabelPrinter)
        Me.pnlLabelPrinter.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.pnlLabelPrinter, "pnlLabelPrinter")
        Me.pnlLabelPrinter.Name = "pnlLabelPrinter"
        '
        'rb7
        '
        resources.ApplyResources(Me.rb7, "rb7")
        Me.rb7.BackColor = System.Drawing.Color.Transparent
        Me.rb7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb7.ForeColor = System.Drawing.Color.White
        Me.rb7.Name = "rb7"
        Me.rb7.UseVisualStyleBackColor = False
        '
        'chkDatamaxMark2
        '
        resources.ApplyResources(Me.chkDatamaxMark2, "chkDatamaxMark2")
        Me.chkDatamaxMark2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDatamaxMark2.ForeColor = System.Drawing.Color.White
        Me.chkDatamaxMark2.Name = "chkDatamaxMark2"
        Me.chkDatamaxMark2.UseVisualStyleBackColor = True
        '
        'chkDatamaxMark3
        '
        resources.ApplyResources(Me.chkDatamaxMark3, "chkDatamaxMark3")
        Me.chkDatamaxMark3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDatamaxMark3.ForeColor = System.Drawing.Color.White
        Me.chkDatamaxMark3.Name = "chkDatamaxMark3"
        Me.chkDatamaxMark3.UseVisualStyleBackColor = True
        '
        'frmVrstaDeklaracije
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.chkDatamaxMark3)
        Me.Controls.Add(Me.chkDatamaxMark2)
        Me.Controls.Add(Me.rb7)
        Me.Controls.Add(Me.pnlLabelPrinter)
        Me.Controls.Add(Me.rb6)
        Me.Controls.Add(Me.rb5)
        Me.Controls.Add(Me.rb4)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.rb3)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmVrstaDeklaracije"
        Me.pnlLabelPrinter.ResumeLayout(False)
        Me.pnlLabelPrinter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents rb4 As System.Windows.Forms.RadioButton
    Friend WithEvents rb5 As System.Windows.Forms.RadioButton
    Friend WithEvents rb6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboLabelPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents pnlLabelPrinter As System.Windows.Forms.Panel
    Friend WithEvents rb7 As System.Windows.Forms.RadioButton
    Friend WithEvents chkDatamaxMark2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDatamaxMark3 As System.Windows.Forms.CheckBox
End Class
