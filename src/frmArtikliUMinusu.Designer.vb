<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArtikliUMinusu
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVrstaDok = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBrojDok = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDatumDok = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnZatvori = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.Text = "Mjesto troška:"
        '
        'lblMT
        '
        Me.lblMT.ForeColor = System.Drawing.Color.White
        Me.lblMT.Location = New System.Drawing.Point(140, 12)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Size = New System.Drawing.Size(488, 18)
        Me.lblMT.Text = ""
        Me.lblMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Vrsta dokumenta:"
        '
        'lblVrstaDok
        '
        Me.lblVrstaDok.ForeColor = System.Drawing.Color.White
        Me.lblVrstaDok.Location = New System.Drawing.Point(140, 34)
        Me.lblVrstaDok.Name = "lblVrstaDok"
        Me.lblVrstaDok.Size = New System.Drawing.Size(488, 18)
        Me.lblVrstaDok.Text = ""
        Me.lblVrstaDok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.Text = "Broj dokumenta:"
        '
        'lblBrojDok
        '
        Me.lblBrojDok.ForeColor = System.Drawing.Color.White
        Me.lblBrojDok.Location = New System.Drawing.Point(140, 56)
        Me.lblBrojDok.Name = "lblBrojDok"
        Me.lblBrojDok.Size = New System.Drawing.Size(488, 18)
        Me.lblBrojDok.Text = ""
        Me.lblBrojDok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 18)
        Me.Label4.Text = "Datum dokumenta:"
        '
        'lblDatumDok
        '
        Me.lblDatumDok.ForeColor = System.Drawing.Color.White
        Me.lblDatumDok.Location = New System.Drawing.Point(140, 78)
        Me.lblDatumDok.Name = "lblDatumDok"
        Me.lblDatumDok.Size = New System.Drawing.Size(488, 18)
        Me.lblDatumDok.Text = ""
        Me.lblDatumDok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Location = New System.Drawing.Point(12, 104)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(616, 300)
        Me.dgv.TabIndex = 0
        Me.dgv.ReadOnly = True
        '
        'btnIspis
        '
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.Location = New System.Drawing.Point(412, 414)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(105, 34)
        Me.btnIspis.TabIndex = 1
        Me.btnIspis.Text = "Ispis"
        '
        'btnZatvori
        '
        Me.btnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZatvori.Location = New System.Drawing.Point(523, 414)
        Me.btnZatvori.Name = "btnZatvori"
        Me.btnZatvori.Size = New System.Drawing.Size(105, 34)
        Me.btnZatvori.TabIndex = 2
        Me.btnZatvori.Text = "Zatvori"
        '
        'frmArtikliUMinusu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVrstaDok)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblBrojDok)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDatumDok)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.btnZatvori)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmArtikliUMinusu"
        Me.Text = "Artikli u minusu"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVrstaDok As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblBrojDok As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDatumDok As System.Windows.Forms.Label
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnZatvori As System.Windows.Forms.Button
End Class
