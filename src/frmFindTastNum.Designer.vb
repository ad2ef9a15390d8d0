<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindTastNum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindTastNum))
        Me.txtBroj = New System.Windows.Forms.TextBox()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.lblNatpis = New System.Windows.Forms.Label()
        Me.btnBackspace = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnZarez = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtBroj
        '
        Me.txtBroj.BackColor = System.Drawing.Color.LightSlateGray
        Me.txtBroj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtBroj, "txtBroj")
        Me.txtBroj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBroj.Name = "txtBroj"
        '
        'btn0
        '
        Me.btn0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn0, "btn0")
        Me.btn0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn0.Name = "btn0"
        Me.btn0.TabStop = False
        '
        'lblNatpis
        '
        Me.lblNatpis.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblNatpis, "lblNatpis")
        Me.lblNatpis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNatpis.Name = "lblNatpis"
        '
        'btnBackspace
        '
        Me.btnBackspace.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBackspace.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBackspace, "btnBackspace")
        Me.btnBackspace.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBackspace.Name = "btnBackspace"
        Me.btnBackspace.TabStop = False
        Me.btnBackspace.UseVisualStyleBackColor = False
        '
        'btn9
        '
        Me.btn9.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn9, "btn9")
        Me.btn9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn9.Name = "btn9"
        Me.btn9.TabStop = False
        '
        'btn8
        '
        Me.btn8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn8, "btn8")
        Me.btn8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn8.Name = "btn8"
        Me.btn8.TabStop = False
        '
        'btn7
        '
        Me.btn7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn7, "btn7")
        Me.btn7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn7.Name = "btn7"
        Me.btn7.TabStop = False
        '
        'btn6
        '
        Me.btn6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn6, "btn6")
        Me.btn6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn6.Name = "btn6"
        Me.btn6.TabStop = False
        '
        'btn5
        '
        Me.btn5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn5, "btn5")
        Me.btn5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn5.Name = "btn5"
        Me.btn5.TabStop = False
        '
        'btn1
        '
        Me.btn1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn1, "btn1")
        Me.btn1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn1.Name = "btn1"
        Me.btn1.TabStop = False
        '
        'btn4
        '
        Me.btn4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn4, "btn4")
        Me.btn4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn4.Name = "btn4"
        Me.btn4.TabStop = False
        '
        'btn2
        '
        Me.btn2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn2, "btn2")
        Me.btn2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn2.Name = "btn2"
        Me.btn2.TabStop = False
        '
        'btn3
        '
        Me.btn3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn3, "btn3")
        Me.btn3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn3.Name = "btn3"
        Me.btn3.TabStop = False
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.ForeColor = System.Drawing.Color.Khaki
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.Name = "btnOdustani"
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.ForeColor = System.Drawing.Color.Khaki
        Me.btnOK.Image = My.Resources.Resources.ok_32
        Me.btnOK.Name = "btnOK"
        '
        'btnZarez
        '
        Me.btnZarez.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnZarez, "btnZarez")
        Me.btnZarez.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnZarez.Name = "btnZarez"
        Me.btnZarez.TabStop = False
        '
        'frmFindTastNum
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.btnZarez)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtBroj)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.lblNatpis)
        Me.Controls.Add(Me.btnBackspace)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmFindTastNum"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtBroj As System.Windows.Forms.TextBox
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents lblNatpis As System.Windows.Forms.Label
    Friend WithEvents btnBackspace As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnZarez As System.Windows.Forms.Button
End Class
