<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsporedniPregledProdajnihCijena
    Inherits DevExpress.XtraEditors.XtraForm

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOdjel = New System.Windows.Forms.Label()
        Me.cboOdjeli = New System.Windows.Forms.ComboBox()
        Me.chkSamoRazlike = New System.Windows.Forms.CheckBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOdjel
        '
        Me.lblOdjel.Location = New System.Drawing.Point(12, 15)
        Me.lblOdjel.Size = New System.Drawing.Size(110, 20)
        Me.lblOdjel.Name = "lblOdjel"
        Me.lblOdjel.Text = "Odjel:"
        Me.lblOdjel.AutoSize = False
        '
        'cboOdjeli
        '
        Me.cboOdjeli.Location = New System.Drawing.Point(125, 12)
        Me.cboOdjeli.Size = New System.Drawing.Size(250, 21)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkSamoRazlike
        '
        Me.chkSamoRazlike.Location = New System.Drawing.Point(390, 13)
        Me.chkSamoRazlike.Size = New System.Drawing.Size(200, 20)
        Me.chkSamoRazlike.Name = "chkSamoRazlike"
        Me.chkSamoRazlike.Text = "Samo artikli s različitim cijenama"
        Me.chkSamoRazlike.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(690, 10)
        Me.btnPrikazi.Size = New System.Drawing.Size(95, 28)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(790, 10)
        Me.btnOdustani.Size = New System.Drawing.Size(95, 28)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 50)
        Me.dgv.Size = New System.Drawing.Size(876, 498)
        Me.dgv.Name = "dgv"
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        '
        'frmUsporedniPregledProdajnihCijena
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.chkSamoRazlike)
        Me.Controls.Add(Me.cboOdjeli)
        Me.Controls.Add(Me.lblOdjel)
        Me.Name = "frmUsporedniPregledProdajnihCijena"
        Me.Text = "USPOREDNI PREGLED PRODAJNIH CIJENA PO MJESTIMA TROŠKA"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblOdjel As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents chkSamoRazlike As System.Windows.Forms.CheckBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
