<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nud_podbroj = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbo_kasa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.chk_dostava = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblVerzija = New System.Windows.Forms.Label()
        Me.btnSpremiPrikaz = New System.Windows.Forms.Button()
        Me.btnDodajNaPlan = New System.Windows.Forms.Button()
        Me.picStol = New System.Windows.Forms.PictureBox()
        Me.btnNaprijed = New System.Windows.Forms.Button()
        Me.btnNazad = New System.Windows.Forms.Button()
        Me.btnBrisiPrikaz = New System.Windows.Forms.Button()
        Me.btnKopirajPrikaz = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnUcitajStol = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnTlocrt = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.H_Top_Right = New System.Windows.Forms.Label()
        Me.H_Top_Left = New System.Windows.Forms.Label()
        Me.H_Bottom_Right = New System.Windows.Forms.Label()
        Me.H_Bottom_Left = New System.Windows.Forms.Label()
        Me.Mover = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_podbroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.nud_podbroj)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbo_kasa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.chk_dostava)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblVerzija)
        Me.GroupBox1.Controls.Add(Me.btnSpremiPrikaz)
        Me.GroupBox1.Controls.Add(Me.btnDodajNaPlan)
        Me.GroupBox1.Controls.Add(Me.picStol)
        Me.GroupBox1.Controls.Add(Me.btnNaprijed)
        Me.GroupBox1.Controls.Add(Me.btnNazad)
        Me.GroupBox1.Controls.Add(Me.btnBrisiPrikaz)
        Me.GroupBox1.Controls.Add(Me.btnKopirajPrikaz)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.btnUcitajStol)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.btnTlocrt)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nud_podbroj
        '
        resources.ApplyResources(Me.nud_podbroj, "nud_podbroj")
        Me.nud_podbroj.Name = "nud_podbroj"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'cbo_kasa
        '
        Me.cbo_kasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbo_kasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbo_kasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbo_kasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_kasa, "cbo_kasa")
        Me.cbo_kasa.FormattingEnabled = True
        Me.cbo_kasa.Name = "cbo_kasa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        'chk_dostava
        '
        resources.ApplyResources(Me.chk_dostava, "chk_dostava")
        Me.chk_dostava.ForeColor = System.Drawing.Color.Yellow
        Me.chk_dostava.Name = "chk_dostava"
        Me.chk_dostava.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'lblVerzija
        '
        resources.ApplyResources(Me.lblVerzija, "lblVerzija")
        Me.lblVerzija.BackColor = System.Drawing.Color.Transparent
        Me.lblVerzija.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVerzija.Name = "lblVerzija"
        '
        'btnSpremiPrikaz
        '
        Me.btnSpremiPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSpremiPrikaz, "btnSpremiPrikaz")
        Me.btnSpremiPrikaz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSpremiPrikaz.Name = "btnSpremiPrikaz"
        Me.btnSpremiPrikaz.UseVisualStyleBackColor = False
        '
        'btnDodajNaPlan
        '
        Me.btnDodajNaPlan.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDodajNaPlan, "btnDodajNaPlan")
        Me.btnDodajNaPlan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDodajNaPlan.Name = "btnDodajNaPlan"
        Me.btnDodajNaPlan.UseVisualStyleBackColor = False
        '
        'picStol
        '
        resources.ApplyResources(Me.picStol, "picStol")
        Me.picStol.Name = "picStol"
        Me.picStol.TabStop = False
        '
        'btnNaprijed
        '
        Me.btnNaprijed.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNaprijed, "btnNaprijed")
        Me.btnNaprijed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNaprijed.Image = My.Resources.Resources.forward_24x24
        Me.btnNaprijed.Name = "btnNaprijed"
        Me.btnNaprijed.UseVisualStyleBackColor = False
        '
        'btnNazad
        '
        Me.btnNazad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNazad, "btnNazad")
        Me.btnNazad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNazad.Image = My.Resources.Resources.backward0_24x24
        Me.btnNazad.Name = "btnNazad"
        Me.btnNazad.UseVisualStyleBackColor = False
        '
        'btnBrisiPrikaz
        '
        Me.btnBrisiPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiPrikaz, "btnBrisiPrikaz")
        Me.btnBrisiPrikaz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBrisiPrikaz.Name = "btnBrisiPrikaz"
        Me.btnBrisiPrikaz.UseVisualStyleBackColor = False
        '
        'btnKopirajPrikaz
        '
        Me.btnKopirajPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnKopirajPrikaz, "btnKopirajPrikaz")
        Me.btnKopirajPrikaz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnKopirajPrikaz.Name = "btnKopirajPrikaz"
        Me.btnKopirajPrikaz.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'ComboBox1
        '
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'btnUcitajStol
        '
        Me.btnUcitajStol.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnUcitajStol, "btnUcitajStol")
        Me.btnUcitajStol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUcitajStol.Name = "btnUcitajStol"
        Me.btnUcitajStol.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btnTlocrt
        '
        Me.btnTlocrt.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnTlocrt, "btnTlocrt")
        Me.btnTlocrt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnTlocrt.Name = "btnTlocrt"
        Me.btnTlocrt.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.H_Top_Right)
        Me.GroupBox2.Controls.Add(Me.H_Top_Left)
        Me.GroupBox2.Controls.Add(Me.H_Bottom_Right)
        Me.GroupBox2.Controls.Add(Me.H_Bottom_Left)
        Me.GroupBox2.Controls.Add(Me.Mover)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.UseCompatibleTextRendering = True
        '
        'H_Top_Right
        '
        Me.H_Top_Right.BackColor = System.Drawing.Color.Black
        Me.H_Top_Right.Cursor = System.Windows.Forms.Cursors.SizeNESW
        resources.ApplyResources(Me.H_Top_Right, "H_Top_Right")
        Me.H_Top_Right.Name = "H_Top_Right"
        '
        'H_Top_Left
        '
        Me.H_Top_Left.BackColor = System.Drawing.Color.Black
        Me.H_Top_Left.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        resources.ApplyResources(Me.H_Top_Left, "H_Top_Left")
        Me.H_Top_Left.Name = "H_Top_Left"
        '
        'H_Bottom_Right
        '
        Me.H_Bottom_Right.BackColor = System.Drawing.Color.Black
        Me.H_Bottom_Right.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        resources.ApplyResources(Me.H_Bottom_Right, "H_Bottom_Right")
        Me.H_Bottom_Right.Name = "H_Bottom_Right"
        '
        'H_Bottom_Left
        '
        Me.H_Bottom_Left.BackColor = System.Drawing.Color.Black
        Me.H_Bottom_Left.Cursor = System.Windows.Forms.Cursors.SizeNESW
        resources.ApplyResources(Me.H_Bottom_Left, "H_Bottom_Left")
        Me.H_Bottom_Left.Name = "H_Bottom_Left"
        '
        'Mover
        '
        Me.Mover.BackColor = System.Drawing.Color.White
        Me.Mover.Cursor = System.Windows.Forms.Cursors.SizeAll
        resources.ApplyResources(Me.Mover, "Mover")
        Me.Mover.Name = "Mover"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmLayout
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmLayout"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_podbroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Mover As System.Windows.Forms.Label
    Friend WithEvents H_Bottom_Left As System.Windows.Forms.Label
    Friend WithEvents H_Bottom_Right As System.Windows.Forms.Label
    Friend WithEvents H_Top_Left As System.Windows.Forms.Label
    Friend WithEvents H_Top_Right As System.Windows.Forms.Label
    Friend WithEvents btnTlocrt As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnUcitajStol As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBrisiPrikaz As System.Windows.Forms.Button
    Friend WithEvents btnKopirajPrikaz As System.Windows.Forms.Button
    Friend WithEvents picStol As System.Windows.Forms.PictureBox
    Friend WithEvents btnNaprijed As System.Windows.Forms.Button
    Friend WithEvents btnNazad As System.Windows.Forms.Button
    Friend WithEvents btnDodajNaPlan As System.Windows.Forms.Button
    Friend WithEvents btnSpremiPrikaz As System.Windows.Forms.Button
    Friend WithEvents lblVerzija As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_dostava As System.Windows.Forms.CheckBox
    Friend WithEvents nud_podbroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbo_kasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
