<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRacunaLoyality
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

    'A plain layout set in code (no resources).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNazivKorisnika = New System.Windows.Forms.Label()
        Me.dgvRacuni = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUkupno = New System.Windows.Forms.Label()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnZatvori = New System.Windows.Forms.Button()
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.Text = "Korisnik kartice:"
        '
        'lblNazivKorisnika
        '
        Me.lblNazivKorisnika.ForeColor = System.Drawing.Color.White
        Me.lblNazivKorisnika.Location = New System.Drawing.Point(140, 12)
        Me.lblNazivKorisnika.Name = "lblNazivKorisnika"
        Me.lblNazivKorisnika.Size = New System.Drawing.Size(408, 18)
        Me.lblNazivKorisnika.Text = ""
        Me.lblNazivKorisnika.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'dgvRacuni
        '
        Me.dgvRacuni.AllowUserToAddRows = False
        Me.dgvRacuni.AllowUserToDeleteRows = False
        Me.dgvRacuni.BackgroundColor = System.Drawing.Color.White
        Me.dgvRacuni.MultiSelect = False
        Me.dgvRacuni.RowHeadersVisible = False
        Me.dgvRacuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRacuni.Location = New System.Drawing.Point(12, 38)
        Me.dgvRacuni.Name = "dgvRacuni"
        Me.dgvRacuni.Size = New System.Drawing.Size(536, 340)
        Me.dgvRacuni.TabIndex = 0
        Me.dgvRacuni.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(300, 386)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Ukupno:"
        '
        'lblUkupno
        '
        Me.lblUkupno.ForeColor = System.Drawing.Color.White
        Me.lblUkupno.Location = New System.Drawing.Point(428, 386)
        Me.lblUkupno.Name = "lblUkupno"
        Me.lblUkupno.Size = New System.Drawing.Size(120, 18)
        Me.lblUkupno.Text = ""
        Me.lblUkupno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblUkupno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnIspis
        '
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.Location = New System.Drawing.Point(332, 414)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(105, 34)
        Me.btnIspis.TabIndex = 1
        Me.btnIspis.Text = "Ispis"
        '
        'btnZatvori
        '
        Me.btnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZatvori.Location = New System.Drawing.Point(443, 414)
        Me.btnZatvori.Name = "btnZatvori"
        Me.btnZatvori.Size = New System.Drawing.Size(105, 34)
        Me.btnZatvori.TabIndex = 2
        Me.btnZatvori.Text = "Zatvori"
        '
        'frmPregledRacunaLoyality
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(560, 460)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNazivKorisnika)
        Me.Controls.Add(Me.dgvRacuni)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblUkupno)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnZatvori)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmPregledRacunaLoyality"
        Me.Text = "Računi loyalty kartice"
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNazivKorisnika As System.Windows.Forms.Label
    Friend WithEvents dgvRacuni As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUkupno As System.Windows.Forms.Label
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnZatvori As System.Windows.Forms.Button
End Class
