<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventura_ListaBezPripreme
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblVrstaSkladista = New System.Windows.Forms.Label()
        Me.cboVrstaSkladista = New System.Windows.Forms.ComboBox()
        Me.lblOdjel = New System.Windows.Forms.Label()
        Me.cboOdjeli = New System.Windows.Forms.ComboBox()
        Me.lblMjestoUnosa = New System.Windows.Forms.Label()
        Me.txtMjestoUnosa = New System.Windows.Forms.TextBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 15)
        Me.lblMT.Size = New System.Drawing.Size(110, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška:"
        Me.lblMT.AutoSize = False
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(125, 12)
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblVrstaSkladista
        '
        Me.lblVrstaSkladista.Location = New System.Drawing.Point(12, 42)
        Me.lblVrstaSkladista.Size = New System.Drawing.Size(110, 20)
        Me.lblVrstaSkladista.Name = "lblVrstaSkladista"
        Me.lblVrstaSkladista.Text = "Skladište:"
        Me.lblVrstaSkladista.AutoSize = False
        '
        'cboVrstaSkladista
        '
        Me.cboVrstaSkladista.Location = New System.Drawing.Point(125, 39)
        Me.cboVrstaSkladista.Size = New System.Drawing.Size(250, 21)
        Me.cboVrstaSkladista.Name = "cboVrstaSkladista"
        Me.cboVrstaSkladista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblOdjel
        '
        Me.lblOdjel.Location = New System.Drawing.Point(390, 15)
        Me.lblOdjel.Size = New System.Drawing.Size(60, 20)
        Me.lblOdjel.Name = "lblOdjel"
        Me.lblOdjel.Text = "Odjel:"
        Me.lblOdjel.AutoSize = False
        '
        'cboOdjeli
        '
        Me.cboOdjeli.Location = New System.Drawing.Point(450, 12)
        Me.cboOdjeli.Size = New System.Drawing.Size(230, 21)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblMjestoUnosa
        '
        Me.lblMjestoUnosa.Location = New System.Drawing.Point(390, 42)
        Me.lblMjestoUnosa.Size = New System.Drawing.Size(60, 20)
        Me.lblMjestoUnosa.Name = "lblMjestoUnosa"
        Me.lblMjestoUnosa.Text = "Mjesto unosa:"
        Me.lblMjestoUnosa.AutoSize = False
        '
        'txtMjestoUnosa
        '
        Me.txtMjestoUnosa.Location = New System.Drawing.Point(450, 39)
        Me.txtMjestoUnosa.Size = New System.Drawing.Size(230, 20)
        Me.txtMjestoUnosa.Name = "txtMjestoUnosa"
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(690, 10)
        Me.btnPrikazi.Size = New System.Drawing.Size(95, 28)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.Location = New System.Drawing.Point(790, 10)
        Me.btnIspis.Size = New System.Drawing.Size(95, 28)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Text = "Ispis"
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(790, 42)
        Me.btnOdustani.Size = New System.Drawing.Size(95, 28)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 78)
        Me.dgv.Size = New System.Drawing.Size(876, 470)
        Me.dgv.Name = "dgv"
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        '
        'frmInventura_ListaBezPripreme
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.txtMjestoUnosa)
        Me.Controls.Add(Me.lblMjestoUnosa)
        Me.Controls.Add(Me.cboOdjeli)
        Me.Controls.Add(Me.lblOdjel)
        Me.Controls.Add(Me.cboVrstaSkladista)
        Me.Controls.Add(Me.lblVrstaSkladista)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Name = "frmInventura_ListaBezPripreme"
        Me.Text = "INVENTURNA LISTA BEZ PRIPREME"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblVrstaSkladista As System.Windows.Forms.Label
    Friend WithEvents cboVrstaSkladista As System.Windows.Forms.ComboBox
    Friend WithEvents lblOdjel As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents lblMjestoUnosa As System.Windows.Forms.Label
    Friend WithEvents txtMjestoUnosa As System.Windows.Forms.TextBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
