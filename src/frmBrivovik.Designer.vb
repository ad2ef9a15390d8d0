<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrivovik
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
        Me.lblBrBrivovik = New System.Windows.Forms.Label()
        Me.nudBrBrivovik = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivBrivovik = New System.Windows.Forms.Label()
        Me.txtNazivBrivovik = New System.Windows.Forms.TextBox()
        Me.lblPOSPrinterID = New System.Windows.Forms.Label()
        Me.nudPOSPrinterID = New System.Windows.Forms.NumericUpDown()
        Me.lblPOSPrinterID2 = New System.Windows.Forms.Label()
        Me.nudPOSPrinterID2 = New System.Windows.Forms.NumericUpDown()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.chkHotel = New System.Windows.Forms.CheckBox()
        Me.lblHea1 = New System.Windows.Forms.Label()
        Me.txtHea1 = New System.Windows.Forms.TextBox()
        Me.lblHea2 = New System.Windows.Forms.Label()
        Me.txtHea2 = New System.Windows.Forms.TextBox()
        Me.lblHea3 = New System.Windows.Forms.Label()
        Me.txtHea3 = New System.Windows.Forms.TextBox()
        Me.lblHea4 = New System.Windows.Forms.Label()
        Me.txtHea4 = New System.Windows.Forms.TextBox()
        Me.lblHea5 = New System.Windows.Forms.Label()
        Me.txtHea5 = New System.Windows.Forms.TextBox()
        Me.lblTra1 = New System.Windows.Forms.Label()
        Me.txtTra1 = New System.Windows.Forms.TextBox()
        Me.lblTra2 = New System.Windows.Forms.Label()
        Me.txtTra2 = New System.Windows.Forms.TextBox()
        Me.lblTra3 = New System.Windows.Forms.Label()
        Me.txtTra3 = New System.Windows.Forms.TextBox()
        Me.lblTra4 = New System.Windows.Forms.Label()
        Me.txtTra4 = New System.Windows.Forms.TextBox()
        Me.lblTra5 = New System.Windows.Forms.Label()
        Me.txtTra5 = New System.Windows.Forms.TextBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPOSPrinterID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPOSPrinterID2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 12)
        Me.dgv.Size = New System.Drawing.Size(780, 200)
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
        Me.lblMT.Location = New System.Drawing.Point(12, 224)
        Me.lblMT.Size = New System.Drawing.Size(130, 20)
        Me.lblMT.Name = "lblMT"
        Me.lblMT.Text = "Mjesto troška"
        Me.lblMT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(146, 224)
        Me.cboMT.Size = New System.Drawing.Size(236, 21)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblBrBrivovik
        '
        Me.lblBrBrivovik.Location = New System.Drawing.Point(12, 252)
        Me.lblBrBrivovik.Size = New System.Drawing.Size(130, 20)
        Me.lblBrBrivovik.Name = "lblBrBrivovik"
        Me.lblBrBrivovik.Text = "Broj blagajne"
        Me.lblBrBrivovik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudBrBrivovik
        '
        Me.nudBrBrivovik.Location = New System.Drawing.Point(146, 252)
        Me.nudBrBrivovik.Size = New System.Drawing.Size(100, 20)
        Me.nudBrBrivovik.Name = "nudBrBrivovik"
        Me.nudBrBrivovik.Maximum = New Decimal(999999999)
        Me.nudBrBrivovik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNazivBrivovik
        '
        Me.lblNazivBrivovik.Location = New System.Drawing.Point(12, 280)
        Me.lblNazivBrivovik.Size = New System.Drawing.Size(130, 20)
        Me.lblNazivBrivovik.Name = "lblNazivBrivovik"
        Me.lblNazivBrivovik.Text = "Naziv blagajne"
        Me.lblNazivBrivovik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNazivBrivovik
        '
        Me.txtNazivBrivovik.Location = New System.Drawing.Point(146, 280)
        Me.txtNazivBrivovik.Size = New System.Drawing.Size(236, 20)
        Me.txtNazivBrivovik.Name = "txtNazivBrivovik"
        Me.txtNazivBrivovik.MaxLength = 255
        '
        'lblPOSPrinterID
        '
        Me.lblPOSPrinterID.Location = New System.Drawing.Point(12, 308)
        Me.lblPOSPrinterID.Size = New System.Drawing.Size(130, 20)
        Me.lblPOSPrinterID.Name = "lblPOSPrinterID"
        Me.lblPOSPrinterID.Text = "POS printer"
        Me.lblPOSPrinterID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPOSPrinterID
        '
        Me.nudPOSPrinterID.Location = New System.Drawing.Point(146, 308)
        Me.nudPOSPrinterID.Size = New System.Drawing.Size(100, 20)
        Me.nudPOSPrinterID.Name = "nudPOSPrinterID"
        Me.nudPOSPrinterID.Maximum = New Decimal(999999999)
        Me.nudPOSPrinterID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPOSPrinterID2
        '
        Me.lblPOSPrinterID2.Location = New System.Drawing.Point(12, 336)
        Me.lblPOSPrinterID2.Size = New System.Drawing.Size(130, 20)
        Me.lblPOSPrinterID2.Name = "lblPOSPrinterID2"
        Me.lblPOSPrinterID2.Text = "POS printer 2"
        Me.lblPOSPrinterID2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudPOSPrinterID2
        '
        Me.nudPOSPrinterID2.Location = New System.Drawing.Point(146, 336)
        Me.nudPOSPrinterID2.Size = New System.Drawing.Size(100, 20)
        Me.nudPOSPrinterID2.Name = "nudPOSPrinterID2"
        Me.nudPOSPrinterID2.Maximum = New Decimal(999999999)
        Me.nudPOSPrinterID2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAktivno
        '
        Me.chkAktivno.Location = New System.Drawing.Point(146, 364)
        Me.chkAktivno.Size = New System.Drawing.Size(236, 20)
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.Text = "Aktivna"
        '
        'chkHotel
        '
        Me.chkHotel.Location = New System.Drawing.Point(146, 392)
        Me.chkHotel.Size = New System.Drawing.Size(236, 20)
        Me.chkHotel.Name = "chkHotel"
        Me.chkHotel.Text = "Hotel"
        '
        'lblHea1
        '
        Me.lblHea1.Location = New System.Drawing.Point(12, 420)
        Me.lblHea1.Size = New System.Drawing.Size(130, 20)
        Me.lblHea1.Name = "lblHea1"
        Me.lblHea1.Text = "Zaglavlje 1"
        Me.lblHea1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHea1
        '
        Me.txtHea1.Location = New System.Drawing.Point(146, 420)
        Me.txtHea1.Size = New System.Drawing.Size(236, 20)
        Me.txtHea1.Name = "txtHea1"
        Me.txtHea1.MaxLength = 255
        '
        'lblHea2
        '
        Me.lblHea2.Location = New System.Drawing.Point(12, 448)
        Me.lblHea2.Size = New System.Drawing.Size(130, 20)
        Me.lblHea2.Name = "lblHea2"
        Me.lblHea2.Text = "Zaglavlje 2"
        Me.lblHea2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHea2
        '
        Me.txtHea2.Location = New System.Drawing.Point(146, 448)
        Me.txtHea2.Size = New System.Drawing.Size(236, 20)
        Me.txtHea2.Name = "txtHea2"
        Me.txtHea2.MaxLength = 255
        '
        'lblHea3
        '
        Me.lblHea3.Location = New System.Drawing.Point(402, 224)
        Me.lblHea3.Size = New System.Drawing.Size(130, 20)
        Me.lblHea3.Name = "lblHea3"
        Me.lblHea3.Text = "Zaglavlje 3"
        Me.lblHea3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHea3
        '
        Me.txtHea3.Location = New System.Drawing.Point(536, 224)
        Me.txtHea3.Size = New System.Drawing.Size(236, 20)
        Me.txtHea3.Name = "txtHea3"
        Me.txtHea3.MaxLength = 255
        '
        'lblHea4
        '
        Me.lblHea4.Location = New System.Drawing.Point(402, 252)
        Me.lblHea4.Size = New System.Drawing.Size(130, 20)
        Me.lblHea4.Name = "lblHea4"
        Me.lblHea4.Text = "Zaglavlje 4"
        Me.lblHea4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHea4
        '
        Me.txtHea4.Location = New System.Drawing.Point(536, 252)
        Me.txtHea4.Size = New System.Drawing.Size(236, 20)
        Me.txtHea4.Name = "txtHea4"
        Me.txtHea4.MaxLength = 255
        '
        'lblHea5
        '
        Me.lblHea5.Location = New System.Drawing.Point(402, 280)
        Me.lblHea5.Size = New System.Drawing.Size(130, 20)
        Me.lblHea5.Name = "lblHea5"
        Me.lblHea5.Text = "Zaglavlje 5"
        Me.lblHea5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHea5
        '
        Me.txtHea5.Location = New System.Drawing.Point(536, 280)
        Me.txtHea5.Size = New System.Drawing.Size(236, 20)
        Me.txtHea5.Name = "txtHea5"
        Me.txtHea5.MaxLength = 255
        '
        'lblTra1
        '
        Me.lblTra1.Location = New System.Drawing.Point(402, 308)
        Me.lblTra1.Size = New System.Drawing.Size(130, 20)
        Me.lblTra1.Name = "lblTra1"
        Me.lblTra1.Text = "Podnožje 1"
        Me.lblTra1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTra1
        '
        Me.txtTra1.Location = New System.Drawing.Point(536, 308)
        Me.txtTra1.Size = New System.Drawing.Size(236, 20)
        Me.txtTra1.Name = "txtTra1"
        Me.txtTra1.MaxLength = 255
        '
        'lblTra2
        '
        Me.lblTra2.Location = New System.Drawing.Point(402, 336)
        Me.lblTra2.Size = New System.Drawing.Size(130, 20)
        Me.lblTra2.Name = "lblTra2"
        Me.lblTra2.Text = "Podnožje 2"
        Me.lblTra2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTra2
        '
        Me.txtTra2.Location = New System.Drawing.Point(536, 336)
        Me.txtTra2.Size = New System.Drawing.Size(236, 20)
        Me.txtTra2.Name = "txtTra2"
        Me.txtTra2.MaxLength = 255
        '
        'lblTra3
        '
        Me.lblTra3.Location = New System.Drawing.Point(402, 364)
        Me.lblTra3.Size = New System.Drawing.Size(130, 20)
        Me.lblTra3.Name = "lblTra3"
        Me.lblTra3.Text = "Podnožje 3"
        Me.lblTra3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTra3
        '
        Me.txtTra3.Location = New System.Drawing.Point(536, 364)
        Me.txtTra3.Size = New System.Drawing.Size(236, 20)
        Me.txtTra3.Name = "txtTra3"
        Me.txtTra3.MaxLength = 255
        '
        'lblTra4
        '
        Me.lblTra4.Location = New System.Drawing.Point(402, 392)
        Me.lblTra4.Size = New System.Drawing.Size(130, 20)
        Me.lblTra4.Name = "lblTra4"
        Me.lblTra4.Text = "Podnožje 4"
        Me.lblTra4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTra4
        '
        Me.txtTra4.Location = New System.Drawing.Point(536, 392)
        Me.txtTra4.Size = New System.Drawing.Size(236, 20)
        Me.txtTra4.Name = "txtTra4"
        Me.txtTra4.MaxLength = 255
        '
        'lblTra5
        '
        Me.lblTra5.Location = New System.Drawing.Point(402, 420)
        Me.lblTra5.Size = New System.Drawing.Size(130, 20)
        Me.lblTra5.Name = "lblTra5"
        Me.lblTra5.Text = "Podnožje 5"
        Me.lblTra5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTra5
        '
        Me.txtTra5.Location = New System.Drawing.Point(536, 420)
        Me.txtTra5.Size = New System.Drawing.Size(236, 20)
        Me.txtTra5.Name = "txtTra5"
        Me.txtTra5.MaxLength = 255
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Location = New System.Drawing.Point(12, 488)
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
        Me.btnSpremi.Location = New System.Drawing.Point(130, 488)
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
        Me.btnBrisi.Location = New System.Drawing.Point(248, 488)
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
        Me.btnOdustani.Location = New System.Drawing.Point(682, 488)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmBrivovik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 536)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.txtTra5)
        Me.Controls.Add(Me.lblTra5)
        Me.Controls.Add(Me.txtTra4)
        Me.Controls.Add(Me.lblTra4)
        Me.Controls.Add(Me.txtTra3)
        Me.Controls.Add(Me.lblTra3)
        Me.Controls.Add(Me.txtTra2)
        Me.Controls.Add(Me.lblTra2)
        Me.Controls.Add(Me.txtTra1)
        Me.Controls.Add(Me.lblTra1)
        Me.Controls.Add(Me.txtHea5)
        Me.Controls.Add(Me.lblHea5)
        Me.Controls.Add(Me.txtHea4)
        Me.Controls.Add(Me.lblHea4)
        Me.Controls.Add(Me.txtHea3)
        Me.Controls.Add(Me.lblHea3)
        Me.Controls.Add(Me.txtHea2)
        Me.Controls.Add(Me.lblHea2)
        Me.Controls.Add(Me.txtHea1)
        Me.Controls.Add(Me.lblHea1)
        Me.Controls.Add(Me.chkHotel)
        Me.Controls.Add(Me.chkAktivno)
        Me.Controls.Add(Me.nudPOSPrinterID2)
        Me.Controls.Add(Me.lblPOSPrinterID2)
        Me.Controls.Add(Me.nudPOSPrinterID)
        Me.Controls.Add(Me.lblPOSPrinterID)
        Me.Controls.Add(Me.txtNazivBrivovik)
        Me.Controls.Add(Me.lblNazivBrivovik)
        Me.Controls.Add(Me.nudBrBrivovik)
        Me.Controls.Add(Me.lblBrBrivovik)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.dgv)
        Me.KeyPreview = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmBrivovik"
        Me.Text = "Blagajne"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPOSPrinterID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPOSPrinterID2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblBrBrivovik As System.Windows.Forms.Label
    Friend WithEvents nudBrBrivovik As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivBrivovik As System.Windows.Forms.Label
    Friend WithEvents txtNazivBrivovik As System.Windows.Forms.TextBox
    Friend WithEvents lblPOSPrinterID As System.Windows.Forms.Label
    Friend WithEvents nudPOSPrinterID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPOSPrinterID2 As System.Windows.Forms.Label
    Friend WithEvents nudPOSPrinterID2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAktivno As System.Windows.Forms.CheckBox
    Friend WithEvents chkHotel As System.Windows.Forms.CheckBox
    Friend WithEvents lblHea1 As System.Windows.Forms.Label
    Friend WithEvents txtHea1 As System.Windows.Forms.TextBox
    Friend WithEvents lblHea2 As System.Windows.Forms.Label
    Friend WithEvents txtHea2 As System.Windows.Forms.TextBox
    Friend WithEvents lblHea3 As System.Windows.Forms.Label
    Friend WithEvents txtHea3 As System.Windows.Forms.TextBox
    Friend WithEvents lblHea4 As System.Windows.Forms.Label
    Friend WithEvents txtHea4 As System.Windows.Forms.TextBox
    Friend WithEvents lblHea5 As System.Windows.Forms.Label
    Friend WithEvents txtHea5 As System.Windows.Forms.TextBox
    Friend WithEvents lblTra1 As System.Windows.Forms.Label
    Friend WithEvents txtTra1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTra2 As System.Windows.Forms.Label
    Friend WithEvents txtTra2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTra3 As System.Windows.Forms.Label
    Friend WithEvents txtTra3 As System.Windows.Forms.TextBox
    Friend WithEvents lblTra4 As System.Windows.Forms.Label
    Friend WithEvents txtTra4 As System.Windows.Forms.TextBox
    Friend WithEvents lblTra5 As System.Windows.Forms.Label
    Friend WithEvents txtTra5 As System.Windows.Forms.TextBox
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
