<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoviKupac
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoviKupac))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnOdaberi = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pnlUnosKupca = New System.Windows.Forms.Panel
        Me.nudMT = New System.Windows.Forms.NumericUpDown
        Me.nudIDDrzave = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDrzava = New System.Windows.Forms.TextBox
        Me.txtPTT = New System.Windows.Forms.TextBox
        Me.txtMB = New System.Windows.Forms.TextBox
        Me.txtOIB = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNaziv = New System.Windows.Forms.TextBox
        Me.txtAdresa = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudIDRacuna = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudIDKupca = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtGrad = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlUnosKupca.SuspendLayout()
        CType(Me.nudMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDDrzave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDRacuna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDKupca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnOdaberi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdaberi.Image = My.Resources.Resources.Actions_save_all_icon
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.pnlUnosKupca)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'pnlUnosKupca
        '
        Me.pnlUnosKupca.BackColor = System.Drawing.Color.Transparent
        Me.pnlUnosKupca.Controls.Add(Me.nudMT)
        Me.pnlUnosKupca.Controls.Add(Me.nudIDDrzave)
        Me.pnlUnosKupca.Controls.Add(Me.Label7)
        Me.pnlUnosKupca.Controls.Add(Me.txtDrzava)
        Me.pnlUnosKupca.Controls.Add(Me.txtPTT)
        Me.pnlUnosKupca.Controls.Add(Me.txtMB)
        Me.pnlUnosKupca.Controls.Add(Me.txtOIB)
        Me.pnlUnosKupca.Controls.Add(Me.Label6)
        Me.pnlUnosKupca.Controls.Add(Me.txtNaziv)
        Me.pnlUnosKupca.Controls.Add(Me.txtAdresa)
        Me.pnlUnosKupca.Controls.Add(Me.Label3)
        Me.pnlUnosKupca.Controls.Add(Me.nudIDRacuna)
        Me.pnlUnosKupca.Controls.Add(Me.Label2)
        Me.pnlUnosKupca.Controls.Add(Me.Label4)
        Me.pnlUnosKupca.Controls.Add(Me.Label1)
        Me.pnlUnosKupca.Controls.Add(Me.nudIDKupca)
        Me.pnlUnosKupca.Controls.Add(Me.Label5)
        Me.pnlUnosKupca.Controls.Add(Me.txtGrad)
        resources.ApplyResources(Me.pnlUnosKupca, "pnlUnosKupca")
        Me.pnlUnosKupca.Name = "pnlUnosKupca"
        '
        'nudMT
        '
        resources.ApplyResources(Me.nudMT, "nudMT")
        Me.nudMT.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudMT.Name = "nudMT"
        '
        'nudIDDrzave
        '
        resources.ApplyResources(Me.nudIDDrzave, "nudIDDrzave")
        Me.nudIDDrzave.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDDrzave.Name = "nudIDDrzave"
        Me.nudIDDrzave.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtDrzava
        '
        resources.ApplyResources(Me.txtDrzava, "txtDrzava")
        Me.txtDrzava.Name = "txtDrzava"
        Me.txtDrzava.ReadOnly = True
        Me.txtDrzava.TabStop = False
        '
        'txtPTT
        '
        resources.ApplyResources(Me.txtPTT, "txtPTT")
        Me.txtPTT.Name = "txtPTT"
        '
        'txtMB
        '
        resources.ApplyResources(Me.txtMB, "txtMB")
        Me.txtMB.Name = "txtMB"
        '
        'txtOIB
        '
        resources.ApplyResources(Me.txtOIB, "txtOIB")
        Me.txtOIB.Name = "txtOIB"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.Name = "txtAdresa"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudIDRacuna
        '
        resources.ApplyResources(Me.nudIDRacuna, "nudIDRacuna")
        Me.nudIDRacuna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDRacuna.Name = "nudIDRacuna"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'nudIDKupca
        '
        resources.ApplyResources(Me.nudIDKupca, "nudIDKupca")
        Me.nudIDKupca.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKupca.Name = "nudIDKupca"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtGrad
        '
        resources.ApplyResources(Me.txtGrad, "txtGrad")
        Me.txtGrad.Name = "txtGrad"
        '
        'frmNoviKupac
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNoviKupac"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.pnlUnosKupca.ResumeLayout(False)
        Me.pnlUnosKupca.PerformLayout()
        CType(Me.nudMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDDrzave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDRacuna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDKupca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlUnosKupca As System.Windows.Forms.Panel
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudIDRacuna As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudIDKupca As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents txtOIB As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents txtPTT As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDrzava As System.Windows.Forms.TextBox
    Friend WithEvents nudIDDrzave As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMT As System.Windows.Forms.NumericUpDown
End Class
