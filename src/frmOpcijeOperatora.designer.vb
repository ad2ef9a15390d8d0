<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcijeOperatora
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpcijeOperatora))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudIDOper = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIme = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSkupiSve = New System.Windows.Forms.Button()
        Me.btnPrikaziSve = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tvOpcije = New System.Windows.Forms.TreeView()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDOper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudIDOper)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtIme)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudIDOper
        '
        resources.ApplyResources(Me.nudIDOper, "nudIDOper")
        Me.nudIDOper.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDOper.Name = "nudIDOper"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'txtIme
        '
        Me.txtIme.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.txtIme, "txtIme")
        Me.txtIme.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtIme.Name = "txtIme"
        Me.txtIme.ReadOnly = True
        Me.txtIme.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnSkupiSve)
        Me.GroupBox2.Controls.Add(Me.btnPrikaziSve)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnSkupiSve
        '
        Me.btnSkupiSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSkupiSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSkupiSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSkupiSve.Image = My.Resources.Resources.branch_delete
        resources.ApplyResources(Me.btnSkupiSve, "btnSkupiSve")
        Me.btnSkupiSve.Name = "btnSkupiSve"
        Me.btnSkupiSve.UseVisualStyleBackColor = True
        '
        'btnPrikaziSve
        '
        Me.btnPrikaziSve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikaziSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikaziSve.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikaziSve.Image = My.Resources.Resources.branch
        resources.ApplyResources(Me.btnPrikaziSve, "btnPrikaziSve")
        Me.btnPrikaziSve.Name = "btnPrikaziSve"
        Me.btnPrikaziSve.UseVisualStyleBackColor = True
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.tvOpcije)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'tvOpcije
        '
        Me.tvOpcije.CheckBoxes = True
        Me.tvOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.tvOpcije, "tvOpcije")
        Me.tvOpcije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tvOpcije.HotTracking = True
        Me.tvOpcije.LineColor = System.Drawing.Color.LightSteelBlue
        Me.tvOpcije.Name = "tvOpcije"
        '
        'frmOpcijeOperatora
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpcijeOperatora"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDOper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tvOpcije As System.Windows.Forms.TreeView
    Friend WithEvents nudIDOper As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIme As System.Windows.Forms.TextBox
    Friend WithEvents btnSkupiSve As System.Windows.Forms.Button
    Friend WithEvents btnPrikaziSve As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
