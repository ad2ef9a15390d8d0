<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZalihaNaUdaljenimLokacijama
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
        Me.lblEAN = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEAN
        '
        Me.lblEAN.Location = New System.Drawing.Point(12, 15)
        Me.lblEAN.Size = New System.Drawing.Size(110, 20)
        Me.lblEAN.Name = "lblEAN"
        Me.lblEAN.Text = "EAN / šifra:"
        Me.lblEAN.AutoSize = False
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(125, 12)
        Me.txtEAN.Size = New System.Drawing.Size(150, 20)
        Me.txtEAN.Name = "txtEAN"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.Location = New System.Drawing.Point(280, 15)
        Me.lblNazivArtikla.Size = New System.Drawing.Size(400, 20)
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        Me.lblNazivArtikla.Text = ""
        Me.lblNazivArtikla.AutoSize = False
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
        'frmZalihaNaUdaljenimLokacijama
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lblEAN)
        Me.Name = "frmZalihaNaUdaljenimLokacijama"
        Me.Text = "ZALIHA NA UDALJENIM LOKACIJAMA"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblEAN As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
