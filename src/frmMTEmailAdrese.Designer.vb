<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMTEmailAdrese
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblEmailAdresa = New System.Windows.Forms.Label()
        Me.txtEmailAdresa = New System.Windows.Forms.TextBox()
        Me.lblVrstaDokumenta = New System.Windows.Forms.Label()
        Me.txtVrstaDokumenta = New System.Windows.Forms.TextBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(660, 260)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 284)
        Me.lblMT.Size = New System.Drawing.Size(130, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(146, 284)
        Me.cboMT.Size = New System.Drawing.Size(506, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblEmailAdresa
        '
        Me.lblEmailAdresa.Location = New System.Drawing.Point(12, 312)
        Me.lblEmailAdresa.Size = New System.Drawing.Size(130, 20)
        Me.lblEmailAdresa.Name = "lblEmailAdresa"
        Me.lblEmailAdresa.Text = "E-mail adresa"
        Me.lblEmailAdresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAdresa
        '
        Me.txtEmailAdresa.Location = New System.Drawing.Point(146, 312)
        Me.txtEmailAdresa.Size = New System.Drawing.Size(506, 20)
        Me.txtEmailAdresa.Name = "txtEmailAdresa"
        Me.txtEmailAdresa.MaxLength = 100
        '
        'lblVrstaDokumenta
        '
        Me.lblVrstaDokumenta.Location = New System.Drawing.Point(12, 340)
        Me.lblVrstaDokumenta.Size = New System.Drawing.Size(130, 20)
        Me.lblVrstaDokumenta.Name = "lblVrstaDokumenta"
        Me.lblVrstaDokumenta.Text = "Vrsta dokumenta"
        Me.lblVrstaDokumenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVrstaDokumenta
        '
        Me.txtVrstaDokumenta.Location = New System.Drawing.Point(146, 340)
        Me.txtVrstaDokumenta.Size = New System.Drawing.Size(506, 20)
        Me.txtVrstaDokumenta.Name = "txtVrstaDokumenta"
        Me.txtVrstaDokumenta.MaxLength = 100
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 380)
        Me.btnNoviUnos.Size = New System.Drawing.Size(110, 32)
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.Text = "Novi unos"
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(130, 380)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 380)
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
        Me.btnOdustani.Location = New System.Drawing.Point(562, 380)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmMTEmailAdrese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 428)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.txtVrstaDokumenta)
        Me.Controls.Add(Me.lblVrstaDokumenta)
        Me.Controls.Add(Me.txtEmailAdresa)
        Me.Controls.Add(Me.lblEmailAdresa)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmMTEmailAdrese"
        Me.Text = "E-mail adrese mjesta troška"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmailAdresa As System.Windows.Forms.Label
    Friend WithEvents txtEmailAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblVrstaDokumenta As System.Windows.Forms.Label
    Friend WithEvents txtVrstaDokumenta As System.Windows.Forms.TextBox
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
