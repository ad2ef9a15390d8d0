<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSyncDB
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

    Dim dtTmp As New DataTable

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSyncDB))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSmartComm = New System.Windows.Forms.Button()
        Me.btnSync = New System.Windows.Forms.Button()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.btnUsporedi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.dgvPodaci = New System.Windows.Forms.DataGridView()
        Me.Dokument = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Izvor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odrediste = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Razlika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokVrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPodaci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSmartComm)
        Me.GroupBox1.Controls.Add(Me.btnSync)
        Me.GroupBox1.Controls.Add(Me.btnLock)
        Me.GroupBox1.Controls.Add(Me.btnUsporedi)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnSmartComm
        '
        Me.btnSmartComm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSmartComm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSmartComm.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSmartComm.Image = My.Resources.Resources._1_027
        resources.ApplyResources(Me.btnSmartComm, "btnSmartComm")
        Me.btnSmartComm.Name = "btnSmartComm"
        Me.btnSmartComm.UseVisualStyleBackColor = True
        '
        'btnSync
        '
        Me.btnSync.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSync.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSync.Image = My.Resources.Resources.sinc_32x32
        resources.ApplyResources(Me.btnSync, "btnSync")
        Me.btnSync.Name = "btnSync"
        Me.btnSync.TabStop = False
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'btnLock
        '
        Me.btnLock.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnLock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLock.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnLock.Image = My.Resources.Resources.lock_32x32
        resources.ApplyResources(Me.btnLock, "btnLock")
        Me.btnLock.Name = "btnLock"
        Me.btnLock.TabStop = False
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'btnUsporedi
        '
        Me.btnUsporedi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUsporedi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUsporedi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUsporedi.Image = My.Resources.Resources.data_table
        resources.ApplyResources(Me.btnUsporedi, "btnUsporedi")
        Me.btnUsporedi.Name = "btnUsporedi"
        Me.btnUsporedi.UseVisualStyleBackColor = True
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
        'dgvPodaci
        '
        Me.dgvPodaci.AllowUserToAddRows = False
        Me.dgvPodaci.AllowUserToDeleteRows = False
        Me.dgvPodaci.AllowUserToResizeColumns = False
        Me.dgvPodaci.AllowUserToResizeRows = False
        Me.dgvPodaci.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPodaci.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPodaci.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPodaci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPodaci.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Dokument, Me.Izvor, Me.Odrediste, Me.Status, Me.Razlika, Me.DokVrsta, Me.Kasa})
        Me.dgvPodaci.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPodaci.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvPodaci, "dgvPodaci")
        Me.dgvPodaci.Name = "dgvPodaci"
        Me.dgvPodaci.ReadOnly = True
        Me.dgvPodaci.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPodaci.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPodaci.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPodaci.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPodaci.TabStop = False
        '
        'Dokument
        '
        Me.Dokument.DataPropertyName = "Dokument"
        resources.ApplyResources(Me.Dokument, "Dokument")
        Me.Dokument.Name = "Dokument"
        Me.Dokument.ReadOnly = True
        '
        'Izvor
        '
        Me.Izvor.DataPropertyName = "Izvor"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Izvor.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Izvor, "Izvor")
        Me.Izvor.Name = "Izvor"
        Me.Izvor.ReadOnly = True
        '
        'Odrediste
        '
        Me.Odrediste.DataPropertyName = "Odrediste"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Odrediste.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Odrediste, "Odrediste")
        Me.Odrediste.Name = "Odrediste"
        Me.Odrediste.ReadOnly = True
        '
        'Status
        '
        Me.Status.DataPropertyName = "Status"
        resources.ApplyResources(Me.Status, "Status")
        Me.Status.Image = My.Resources.Resources.elements_selection
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'Razlika
        '
        Me.Razlika.DataPropertyName = "Razlika"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Razlika.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Razlika, "Razlika")
        Me.Razlika.Name = "Razlika"
        Me.Razlika.ReadOnly = True
        Me.Razlika.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Razlika.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DokVrsta
        '
        Me.DokVrsta.DataPropertyName = "DokVrsta"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DokVrsta.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DokVrsta, "DokVrsta")
        Me.DokVrsta.Name = "DokVrsta"
        Me.DokVrsta.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Kasa.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "Status"
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.elements_selection
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        '
        'frmSyncDB
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.dgvPodaci)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSyncDB"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPodaci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgvPodaci As System.Windows.Forms.DataGridView
    Friend WithEvents btnUsporedi As System.Windows.Forms.Button
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents btnLock As System.Windows.Forms.Button
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents btnSmartComm As System.Windows.Forms.Button
    Friend WithEvents Dokument As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Izvor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odrediste As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Razlika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DokVrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
