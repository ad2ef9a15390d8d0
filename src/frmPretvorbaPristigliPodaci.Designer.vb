<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPretvorbaPristigliPodaci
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPretvorbaPristigliPodaci))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnZakljuciTRGMS = New System.Windows.Forms.Button()
        Me.lblNazivDokumenta = New System.Windows.Forms.Label()
        Me.nudIDDokumenta = New System.Windows.Forms.NumericUpDown()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblDokument = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.IDArtiklaTRG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EANTRG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtiklaTrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KolicinaTRG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtiklaUGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtiklaUGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KolicinaUGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDDokumenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnZakljuciTRGMS)
        Me.GroupBox1.Controls.Add(Me.lblNazivDokumenta)
        Me.GroupBox1.Controls.Add(Me.nudIDDokumenta)
        Me.GroupBox1.Controls.Add(Me.btnZakljuci)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnZakljuciTRGMS
        '
        Me.btnZakljuciTRGMS.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnZakljuciTRGMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZakljuciTRGMS.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnZakljuciTRGMS.Image = My.Resources.Resources.lock_break_icon
        resources.ApplyResources(Me.btnZakljuciTRGMS, "btnZakljuciTRGMS")
        Me.btnZakljuciTRGMS.Name = "btnZakljuciTRGMS"
        Me.btnZakljuciTRGMS.TabStop = False
        Me.btnZakljuciTRGMS.UseVisualStyleBackColor = True
        '
        'lblNazivDokumenta
        '
        resources.ApplyResources(Me.lblNazivDokumenta, "lblNazivDokumenta")
        Me.lblNazivDokumenta.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNazivDokumenta.Name = "lblNazivDokumenta"
        '
        'nudIDDokumenta
        '
        resources.ApplyResources(Me.nudIDDokumenta, "nudIDDokumenta")
        Me.nudIDDokumenta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDDokumenta.Name = "nudIDDokumenta"
        '
        'btnZakljuci
        '
        Me.btnZakljuci.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnZakljuci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZakljuci.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnZakljuci.Image = My.Resources.Resources.lock_break_icon
        resources.ApplyResources(Me.btnZakljuci, "btnZakljuci")
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.TabStop = False
        Me.btnZakljuci.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDokument)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblDokument
        '
        resources.ApplyResources(Me.lblDokument, "lblDokument")
        Me.lblDokument.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblDokument.Name = "lblDokument"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.AllowUserToResizeColumns = False
        Me.dgv1.AllowUserToResizeRows = False
        Me.dgv1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtiklaTRG, Me.EANTRG, Me.NazivArtiklaTrg, Me.KolicinaTRG, Me.IDArtiklaUGO, Me.NazivArtiklaUGO, Me.KolicinaUGO})
        Me.dgv1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.dgv1, "dgv1")
        Me.dgv1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'IDArtiklaTRG
        '
        Me.IDArtiklaTRG.DataPropertyName = "IDArtiklaTRG"
        resources.ApplyResources(Me.IDArtiklaTRG, "IDArtiklaTRG")
        Me.IDArtiklaTRG.Name = "IDArtiklaTRG"
        Me.IDArtiklaTRG.ReadOnly = True
        Me.IDArtiklaTRG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IDArtiklaTRG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EANTRG
        '
        Me.EANTRG.DataPropertyName = "EANTRG"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EANTRG.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.EANTRG, "EANTRG")
        Me.EANTRG.Name = "EANTRG"
        Me.EANTRG.ReadOnly = True
        Me.EANTRG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EANTRG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtiklaTrg
        '
        Me.NazivArtiklaTrg.DataPropertyName = "NazivArtiklaTrg"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtiklaTrg.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.NazivArtiklaTrg, "NazivArtiklaTrg")
        Me.NazivArtiklaTrg.Name = "NazivArtiklaTrg"
        Me.NazivArtiklaTrg.ReadOnly = True
        Me.NazivArtiklaTrg.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NazivArtiklaTrg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KolicinaTRG
        '
        Me.KolicinaTRG.DataPropertyName = "KolicinaTRG"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N3"
        DataGridViewCellStyle11.NullValue = "0"
        Me.KolicinaTRG.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.KolicinaTRG, "KolicinaTRG")
        Me.KolicinaTRG.Name = "KolicinaTRG"
        Me.KolicinaTRG.ReadOnly = True
        Me.KolicinaTRG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KolicinaTRG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IDArtiklaUGO
        '
        Me.IDArtiklaUGO.DataPropertyName = "IDArtiklaUGO"
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Format = "0"
        DataGridViewCellStyle12.NullValue = "0"
        Me.IDArtiklaUGO.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.IDArtiklaUGO, "IDArtiklaUGO")
        Me.IDArtiklaUGO.Name = "IDArtiklaUGO"
        Me.IDArtiklaUGO.ReadOnly = True
        Me.IDArtiklaUGO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IDArtiklaUGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtiklaUGO
        '
        Me.NazivArtiklaUGO.DataPropertyName = "NazivArtiklaUGO"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NazivArtiklaUGO.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.NazivArtiklaUGO, "NazivArtiklaUGO")
        Me.NazivArtiklaUGO.Name = "NazivArtiklaUGO"
        Me.NazivArtiklaUGO.ReadOnly = True
        Me.NazivArtiklaUGO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NazivArtiklaUGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KolicinaUGO
        '
        Me.KolicinaUGO.DataPropertyName = "KolicinaUGO"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Format = "N3"
        DataGridViewCellStyle14.NullValue = "0"
        Me.KolicinaUGO.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.KolicinaUGO, "KolicinaUGO")
        Me.KolicinaUGO.Name = "KolicinaUGO"
        Me.KolicinaUGO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KolicinaUGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmPretvorbaPristigliPodaci
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPretvorbaPristigliPodaci"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDDokumenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents lblDokument As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents nudIDDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents IDArtiklaTRG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EANTRG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtiklaTrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaTRG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtiklaUGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtiklaUGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaUGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblNazivDokumenta As System.Windows.Forms.Label
    Friend WithEvents btnZakljuciTRGMS As System.Windows.Forms.Button
End Class
