<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_b2b_podaci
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
        Me.rbNovi = New System.Windows.Forms.RadioButton()
        Me.rbPreuzeti = New System.Windows.Forms.RadioButton()
        Me.rbOdbijeni = New System.Windows.Forms.RadioButton()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdbaci = New System.Windows.Forms.Button()
        Me.btnDetalji = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbNovi
        '
        Me.rbNovi.Location = New System.Drawing.Point(12, 12)
        Me.rbNovi.Size = New System.Drawing.Size(110, 20)
        Me.rbNovi.Name = "rbNovi"
        Me.rbNovi.Text = "Novi"
        Me.rbNovi.UseVisualStyleBackColor = True
        '
        'rbPreuzeti
        '
        Me.rbPreuzeti.Location = New System.Drawing.Point(130, 12)
        Me.rbPreuzeti.Size = New System.Drawing.Size(110, 20)
        Me.rbPreuzeti.Name = "rbPreuzeti"
        Me.rbPreuzeti.Text = "Preuzeti"
        Me.rbPreuzeti.UseVisualStyleBackColor = True
        '
        'rbOdbijeni
        '
        Me.rbOdbijeni.Location = New System.Drawing.Point(250, 12)
        Me.rbOdbijeni.Size = New System.Drawing.Size(110, 20)
        Me.rbOdbijeni.Name = "rbOdbijeni"
        Me.rbOdbijeni.Text = "Odbijeni"
        Me.rbOdbijeni.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.Location = New System.Drawing.Point(490, 10)
        Me.btnPrikazi.Size = New System.Drawing.Size(95, 28)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnOdbaci
        '
        Me.btnOdbaci.Location = New System.Drawing.Point(590, 10)
        Me.btnOdbaci.Size = New System.Drawing.Size(95, 28)
        Me.btnOdbaci.Name = "btnOdbaci"
        Me.btnOdbaci.Text = "Odbaci"
        Me.btnOdbaci.UseVisualStyleBackColor = True
        '
        'btnDetalji
        '
        Me.btnDetalji.Location = New System.Drawing.Point(690, 10)
        Me.btnDetalji.Size = New System.Drawing.Size(95, 28)
        Me.btnDetalji.Name = "btnDetalji"
        Me.btnDetalji.Text = "Detalji"
        Me.btnDetalji.UseVisualStyleBackColor = True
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
        'frm_b2b_podaci
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnDetalji)
        Me.Controls.Add(Me.btnOdbaci)
        Me.Controls.Add(Me.btnPrikazi)
        Me.Controls.Add(Me.rbOdbijeni)
        Me.Controls.Add(Me.rbPreuzeti)
        Me.Controls.Add(Me.rbNovi)
        Me.Name = "frm_b2b_podaci"
        Me.Text = "B2B DOKUMENTI"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents rbNovi As System.Windows.Forms.RadioButton
    Friend WithEvents rbPreuzeti As System.Windows.Forms.RadioButton
    Friend WithEvents rbOdbijeni As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdbaci As System.Windows.Forms.Button
    Friend WithEvents btnDetalji As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
End Class
