<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdjeli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdjeli))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgOdjeli = New System.Windows.Forms.DataGridView()
        Me.nudOdjelID = New System.Windows.Forms.NumericUpDown()
        Me.txtOdjelNaziv = New System.Windows.Forms.TextBox()
        Me.txtOdjelStraniNaziv = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudSort = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVanjskiID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtKratkiNaziv = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgOdjeli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOdjelID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = Global.SmartOffice.My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = Global.SmartOffice.My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgOdjeli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgOdjeli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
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
        'nudOdjelID
        '
        resources.ApplyResources(Me.nudOdjelID, "nudOdjelID")
        Me.nudOdjelID.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOdjelID.Name = "nudOdjelID"
        '
        'txtOdjelNaziv
        '
        resources.ApplyResources(Me.txtOdjelNaziv, "txtOdjelNaziv")
        Me.txtOdjelNaziv.Name = "txtOdjelNaziv"
        '
        'txtOdjelStraniNaziv
        '
        resources.ApplyResources(Me.txtOdjelStraniNaziv, "txtOdjelStraniNaziv")
        Me.txtOdjelStraniNaziv.Name = "txtOdjelStraniNaziv"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'nudSort
        '
        resources.ApplyResources(Me.nudSort, "nudSort")
        Me.nudSort.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudSort.Name = "nudSort"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'txtVanjskiID
        '
        resources.ApplyResources(Me.txtVanjskiID, "txtVanjskiID")
        Me.txtVanjskiID.Name = "txtVanjskiID"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'txtKratkiNaziv
        '
        resources.ApplyResources(Me.txtKratkiNaziv, "txtKratkiNaziv")
        Me.txtKratkiNaziv.Name = "txtKratkiNaziv"
        '
        'frmOdjeli
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtKratkiNaziv)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVanjskiID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudSort)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOdjelStraniNaziv)
        Me.Controls.Add(Me.txtOdjelNaziv)
        Me.Controls.Add(Me.nudOdjelID)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOdjeli"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgOdjeli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOdjelID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgOdjeli As System.Windows.Forms.DataGridView
    Friend WithEvents nudOdjelID As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtOdjelNaziv As System.Windows.Forms.TextBox
    Friend WithEvents txtOdjelStraniNaziv As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudSort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVanjskiID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtKratkiNaziv As System.Windows.Forms.TextBox
End Class
