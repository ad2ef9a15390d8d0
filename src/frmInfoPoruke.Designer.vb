<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoPoruke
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
        Me.rbPrimljene = New System.Windows.Forms.RadioButton()
        Me.rbPoslane = New System.Windows.Forms.RadioButton()
        Me.chkNeprocitane = New System.Windows.Forms.CheckBox()
        Me.btnNovaPoruka = New System.Windows.Forms.Button()
        Me.btnOtvori = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbPrimljene
        '
        Me.rbPrimljene.Location = New System.Drawing.Point(12, 12)
        Me.rbPrimljene.Size = New System.Drawing.Size(130, 20)
        Me.rbPrimljene.Name = "rbPrimljene"
        Me.rbPrimljene.Text = "Primljene"
        Me.rbPrimljene.UseVisualStyleBackColor = True
        '
        'rbPoslane
        '
        Me.rbPoslane.Location = New System.Drawing.Point(150, 12)
        Me.rbPoslane.Size = New System.Drawing.Size(130, 20)
        Me.rbPoslane.Name = "rbPoslane"
        Me.rbPoslane.Text = "Poslane"
        Me.rbPoslane.UseVisualStyleBackColor = True
        '
        'chkNeprocitane
        '
        Me.chkNeprocitane.Location = New System.Drawing.Point(290, 12)
        Me.chkNeprocitane.Size = New System.Drawing.Size(160, 20)
        Me.chkNeprocitane.Name = "chkNeprocitane"
        Me.chkNeprocitane.Text = "Samo nepročitane"
        Me.chkNeprocitane.UseVisualStyleBackColor = True
        '
        'btnNovaPoruka
        '
        Me.btnNovaPoruka.Location = New System.Drawing.Point(590, 10)
        Me.btnNovaPoruka.Size = New System.Drawing.Size(95, 28)
        Me.btnNovaPoruka.Name = "btnNovaPoruka"
        Me.btnNovaPoruka.Text = "Nova poruka"
        Me.btnNovaPoruka.UseVisualStyleBackColor = True
        '
        'btnOtvori
        '
        Me.btnOtvori.Location = New System.Drawing.Point(690, 10)
        Me.btnOtvori.Size = New System.Drawing.Size(95, 28)
        Me.btnOtvori.Name = "btnOtvori"
        Me.btnOtvori.Text = "Otvori"
        Me.btnOtvori.UseVisualStyleBackColor = True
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
        'frmInfoPoruke
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnOtvori)
        Me.Controls.Add(Me.btnNovaPoruka)
        Me.Controls.Add(Me.chkNeprocitane)
        Me.Controls.Add(Me.rbPoslane)
        Me.Controls.Add(Me.rbPrimljene)
        Me.Name = "frmInfoPoruke"
        Me.Text = "INFO PORUKE"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents rbPrimljene As System.Windows.Forms.RadioButton
    Friend WithEvents rbPoslane As System.Windows.Forms.RadioButton
    Friend WithEvents chkNeprocitane As System.Windows.Forms.CheckBox
    Friend WithEvents btnNovaPoruka As System.Windows.Forms.Button
    Friend WithEvents btnOtvori As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
