<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSortiranjeKopiranje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSortiranjeKopiranje))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblPodbroj = New System.Windows.Forms.Label()
        Me.lblKasa = New System.Windows.Forms.Label()
        Me.lblMT = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCopyFrom = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudPodBroj = New System.Windows.Forms.NumericUpDown()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnKopiranjeOpcija = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudPodBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblPodbroj)
        Me.GroupBox1.Controls.Add(Me.lblKasa)
        Me.GroupBox1.Controls.Add(Me.lblMT)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblPodbroj
        '
        Me.lblPodbroj.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblPodbroj, "lblPodbroj")
        Me.lblPodbroj.Name = "lblPodbroj"
        '
        'lblKasa
        '
        Me.lblKasa.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblKasa, "lblKasa")
        Me.lblKasa.Name = "lblKasa"
        '
        'lblMT
        '
        Me.lblMT.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.Name = "lblMT"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'lblCopyFrom
        '
        resources.ApplyResources(Me.lblCopyFrom, "lblCopyFrom")
        Me.lblCopyFrom.Name = "lblCopyFrom"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudPodBroj)
        Me.GroupBox2.Controls.Add(Me.cboKasa)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'nudPodBroj
        '
        resources.ApplyResources(Me.nudPodBroj, "nudPodBroj")
        Me.nudPodBroj.Name = "nudPodBroj"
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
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
        'btnKopiranjeOpcija
        '
        Me.btnKopiranjeOpcija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiranjeOpcija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiranjeOpcija.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiranjeOpcija.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopiranjeOpcija, "btnKopiranjeOpcija")
        Me.btnKopiranjeOpcija.Name = "btnKopiranjeOpcija"
        Me.btnKopiranjeOpcija.TabStop = False
        Me.btnKopiranjeOpcija.UseVisualStyleBackColor = True
        '
        'frmSortiranjeKopiranje
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnKopiranjeOpcija)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblCopyFrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSortiranjeKopiranje"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudPodBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPodbroj As System.Windows.Forms.Label
    Friend WithEvents lblKasa As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCopyFrom As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnKopiranjeOpcija As System.Windows.Forms.Button
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents nudPodBroj As System.Windows.Forms.NumericUpDown
End Class
