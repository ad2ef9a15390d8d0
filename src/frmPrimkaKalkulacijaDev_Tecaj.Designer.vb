<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrimkaKalkulacijaDev_Tecaj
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblDrzava = New System.Windows.Forms.Label()
        Me.cboDrzava = New System.Windows.Forms.ComboBox()
        Me.lblTecaj = New System.Windows.Forms.Label()
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(520, 200)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblDrzava
        '
        Me.lblDrzava.Location = New System.Drawing.Point(12, 224)
        Me.lblDrzava.Size = New System.Drawing.Size(130, 20)
        Me.lblDrzava.Name = "lblDrzava"
        Me.lblDrzava.Text = "Država"
        Me.lblDrzava.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDrzava
        '
        Me.cboDrzava.Location = New System.Drawing.Point(146, 224)
        Me.cboDrzava.Size = New System.Drawing.Size(366, 21)
        Me.cboDrzava.Name = "cboDrzava"
        Me.cboDrzava.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTecaj
        '
        Me.lblTecaj.Location = New System.Drawing.Point(12, 252)
        Me.lblTecaj.Size = New System.Drawing.Size(130, 20)
        Me.lblTecaj.Name = "lblTecaj"
        Me.lblTecaj.Text = "Tečaj"
        Me.lblTecaj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudTecaj
        '
        Me.nudTecaj.Location = New System.Drawing.Point(146, 252)
        Me.nudTecaj.Size = New System.Drawing.Size(140, 20)
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Maximum = New Decimal(999999999)
        Me.nudTecaj.DecimalPlaces = 7
        Me.nudTecaj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 292)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.Location = New System.Drawing.Point(130, 292)
        Me.btnBrisi.Size = New System.Drawing.Size(110, 32)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Text = "Briši"
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(422, 292)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmPrimkaKalkulacijaDev_Tecaj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 340)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.nudTecaj)
        Me.Controls.Add(Me.lblTecaj)
        Me.Controls.Add(Me.cboDrzava)
        Me.Controls.Add(Me.lblDrzava)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmPrimkaKalkulacijaDev_Tecaj"
        Me.Text = "Tečaj po državi"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblDrzava As System.Windows.Forms.Label
    Friend WithEvents cboDrzava As System.Windows.Forms.ComboBox
    Friend WithEvents lblTecaj As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
