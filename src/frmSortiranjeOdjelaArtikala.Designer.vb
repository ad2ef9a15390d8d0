<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSortiranjeOdjelaArtikala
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
        Me.lblMT = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblKasa = New System.Windows.Forms.Label()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.lblPodBroj = New System.Windows.Forms.Label()
        Me.nudPodBroj = New System.Windows.Forms.NumericUpDown()
        Me.rbOdjeli = New System.Windows.Forms.RadioButton()
        Me.rbArtikli = New System.Windows.Forms.RadioButton()
        Me.cboOdjel = New System.Windows.Forms.ComboBox()
        Me.btnGore = New System.Windows.Forms.Button()
        Me.btnDolje = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.nudPodBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMT
        '
        Me.lblMT.Location = New System.Drawing.Point(12, 18)
        Me.lblMT.Size = New System.Drawing.Size(30, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "MT"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(50, 18)
        Me.cboMT.Size = New System.Drawing.Size(180, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblKasa
        '
        Me.lblKasa.Location = New System.Drawing.Point(238, 18)
        Me.lblKasa.Size = New System.Drawing.Size(34, 20)
        Me.lblKasa.Name = "lblKasa"
        Me.lblKasa.Text = "Kasa"
        Me.lblKasa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboKasa
        '
        Me.cboKasa.Location = New System.Drawing.Point(280, 18)
        Me.cboKasa.Size = New System.Drawing.Size(150, 21)
        Me.cboKasa.Name = "cboKasa"
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblPodBroj
        '
        Me.lblPodBroj.Location = New System.Drawing.Point(438, 18)
        Me.lblPodBroj.Size = New System.Drawing.Size(50, 20)
        Me.lblPodBroj.Name = "lblPodBroj"
        Me.lblPodBroj.Text = "Podbroj"
        Me.lblPodBroj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPodBroj
        '
        Me.nudPodBroj.Location = New System.Drawing.Point(496, 18)
        Me.nudPodBroj.Size = New System.Drawing.Size(60, 20)
        Me.nudPodBroj.Name = "nudPodBroj"
        Me.nudPodBroj.Maximum = New Decimal(999999999)
        Me.nudPodBroj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbOdjeli
        '
        Me.rbOdjeli.Location = New System.Drawing.Point(12, 58)
        Me.rbOdjeli.Size = New System.Drawing.Size(80, 20)
        Me.rbOdjeli.Name = "rbOdjeli"
        Me.rbOdjeli.Text = "Odjeli"
        '
        'rbArtikli
        '
        Me.rbArtikli.Location = New System.Drawing.Point(100, 58)
        Me.rbArtikli.Size = New System.Drawing.Size(110, 20)
        Me.rbArtikli.Name = "rbArtikli"
        Me.rbArtikli.Text = "Artikli odjela"
        '
        'cboOdjel
        '
        Me.cboOdjel.Location = New System.Drawing.Point(218, 58)
        Me.cboOdjel.Size = New System.Drawing.Size(200, 21)
        Me.cboOdjel.Name = "cboOdjel"
        Me.cboOdjel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnGore
        '
        Me.btnGore.Location = New System.Drawing.Point(426, 52)
        Me.btnGore.Size = New System.Drawing.Size(70, 32)
        Me.btnGore.Name = "btnGore"
        Me.btnGore.Text = "Gore"
        Me.btnGore.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGore.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGore.UseVisualStyleBackColor = True
        '
        'btnDolje
        '
        Me.btnDolje.Location = New System.Drawing.Point(504, 52)
        Me.btnDolje.Size = New System.Drawing.Size(70, 32)
        Me.btnDolje.Name = "btnDolje"
        Me.btnDolje.Text = "Dolje"
        Me.btnDolje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDolje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDolje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDolje.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 92)
        Me.dgv.Size = New System.Drawing.Size(680, 340)
        Me.dgv.Name = "dgv"
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ReadOnly = True
        Me.dgv.MultiSelect = False
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.BackgroundColor = System.Drawing.Color.White
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 456)
        Me.btnNoviUnos.Size = New System.Drawing.Size(110, 32)
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.Text = "Dodaj nove"
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(130, 456)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 456)
        Me.btnBrisi.Size = New System.Drawing.Size(110, 32)
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.Text = "Briši"
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnKopiraj
        '
        Me.btnKopiraj.Location = New System.Drawing.Point(366, 456)
        Me.btnKopiraj.Size = New System.Drawing.Size(110, 32)
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.Text = "Kopiraj"
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(582, 456)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmSortiranjeOdjelaArtikala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 504)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnDolje)
        Me.Controls.Add(Me.btnGore)
        Me.Controls.Add(Me.cboOdjel)
        Me.Controls.Add(Me.rbArtikli)
        Me.Controls.Add(Me.rbOdjeli)
        Me.Controls.Add(Me.nudPodBroj)
        Me.Controls.Add(Me.lblPodBroj)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.lblKasa)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmSortiranjeOdjelaArtikala"
        Me.Text = "Sortiranje odjela i artikala"
        CType(Me.nudPodBroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblKasa As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents lblPodBroj As System.Windows.Forms.Label
    Friend WithEvents nudPodBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbOdjeli As System.Windows.Forms.RadioButton
    Friend WithEvents rbArtikli As System.Windows.Forms.RadioButton
    Friend WithEvents cboOdjel As System.Windows.Forms.ComboBox
    Friend WithEvents btnGore As System.Windows.Forms.Button
    Friend WithEvents btnDolje As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
