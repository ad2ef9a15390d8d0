<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoArtikla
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoArtikla))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvNormativ = New System.Windows.Forms.DataGridView()
        Me.NazivSast = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormativB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormativN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCijene = New System.Windows.Forms.DataGridView()
        Me.IDMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.picAktivan = New System.Windows.Forms.PictureBox()
        Me.picNeaktivan = New System.Windows.Forms.PictureBox()
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton()
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgvStatistika = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.dgvNormativ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCijene, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStatistika, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'dgvNormativ
        '
        Me.dgvNormativ.AllowUserToAddRows = False
        Me.dgvNormativ.AllowUserToDeleteRows = False
        Me.dgvNormativ.AllowUserToResizeColumns = False
        Me.dgvNormativ.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNormativ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNormativ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNormativ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivSast, Me.NormativB, Me.NormativN})
        resources.ApplyResources(Me.dgvNormativ, "dgvNormativ")
        Me.dgvNormativ.Name = "dgvNormativ"
        Me.dgvNormativ.ReadOnly = True
        Me.dgvNormativ.RowHeadersVisible = False
        Me.dgvNormativ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'NazivSast
        '
        Me.NazivSast.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.NazivSast, "NazivSast")
        Me.NazivSast.Name = "NazivSast"
        Me.NazivSast.ReadOnly = True
        '
        'NormativB
        '
        Me.NormativB.DataPropertyName = "NormativBruto"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N5"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.NormativB.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NormativB, "NormativB")
        Me.NormativB.Name = "NormativB"
        Me.NormativB.ReadOnly = True
        '
        'NormativN
        '
        Me.NormativN.DataPropertyName = "NormativNeto"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N5"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.NormativN.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NormativN, "NormativN")
        Me.NormativN.Name = "NormativN"
        Me.NormativN.ReadOnly = True
        '
        'dgvCijene
        '
        Me.dgvCijene.AllowUserToAddRows = False
        Me.dgvCijene.AllowUserToDeleteRows = False
        Me.dgvCijene.AllowUserToResizeColumns = False
        Me.dgvCijene.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCijene.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCijene.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCijene.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDMT, Me.NazivMT, Me.PDV, Me.PP, Me.MPC})
        resources.ApplyResources(Me.dgvCijene, "dgvCijene")
        Me.dgvCijene.Name = "dgvCijene"
        Me.dgvCijene.ReadOnly = True
        Me.dgvCijene.RowHeadersVisible = False
        Me.dgvCijene.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDMT
        '
        Me.IDMT.DataPropertyName = "MT"
        resources.ApplyResources(Me.IDMT, "IDMT")
        Me.IDMT.Name = "IDMT"
        Me.IDMT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'PDV
        '
        Me.PDV.DataPropertyName = "PDV"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.PDV.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.PDV, "PDV")
        Me.PDV.Name = "PDV"
        Me.PDV.ReadOnly = True
        '
        'PP
        '
        Me.PP.DataPropertyName = "PP"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.PP.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.PP, "PP")
        Me.PP.Name = "PP"
        Me.PP.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'picAktivan
        '
        Me.picAktivan.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picAktivan, "picAktivan")
        Me.picAktivan.Name = "picAktivan"
        Me.picAktivan.TabStop = False
        '
        'picNeaktivan
        '
        Me.picNeaktivan.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNeaktivan, "picNeaktivan")
        Me.picNeaktivan.Name = "picNeaktivan"
        Me.picNeaktivan.TabStop = False
        '
        'rbAktivanNE
        '
        resources.ApplyResources(Me.rbAktivanNE, "rbAktivanNE")
        Me.rbAktivanNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanNE.ForeColor = System.Drawing.Color.Black
        Me.rbAktivanNE.Name = "rbAktivanNE"
        Me.rbAktivanNE.UseVisualStyleBackColor = True
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.ForeColor = System.Drawing.Color.Black
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        Me.rbAktivanDA.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'dgvStatistika
        '
        Me.dgvStatistika.AllowUserToAddRows = False
        Me.dgvStatistika.AllowUserToDeleteRows = False
        Me.dgvStatistika.AllowUserToResizeColumns = False
        Me.dgvStatistika.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStatistika.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvStatistika.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStatistika.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        resources.ApplyResources(Me.dgvStatistika, "dgvStatistika")
        Me.dgvStatistika.Name = "dgvStatistika"
        Me.dgvStatistika.ReadOnly = True
        Me.dgvStatistika.RowHeadersVisible = False
        Me.dgvStatistika.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "MT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NazivMT"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "PrviUlaz"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "d"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ZadnjiUlaz"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "d"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NajmanjiUlaz"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'frmInfoArtikla
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvStatistika)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgvCijene)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvNormativ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmInfoArtikla"
        CType(Me.dgvNormativ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCijene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStatistika, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvNormativ As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCijene As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents picAktivan As System.Windows.Forms.PictureBox
    Friend WithEvents picNeaktivan As System.Windows.Forms.PictureBox
    Friend WithEvents rbAktivanNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivanDA As System.Windows.Forms.RadioButton
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents NazivSast As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NormativB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NormativN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvStatistika As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
