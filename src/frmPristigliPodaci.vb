<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component container is disposed only on an explicit Dispose, not from the
            ' finalizer, and it may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base dispose sits in Finally, so the form is still released even if disposing
            ' the component container throws.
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPristigliPodaci))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvPristigliPodaci = New System.Windows.Forms.DataGridView
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Broj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediOd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediDo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Aktivacija = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Pregled = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Odbaci = New System.Windows.Forms.DataGridViewButtonColumn
        Me.NazivDatoteke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrstaSkladista = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PristigliPodaciBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.prog = New System.Windows.Forms.ProgressBar
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPristigliPodaci, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PristigliPodaciBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgvPristigliPodaci)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvPristigliPodaci
        '
        Me.dgvPristigliPodaci.AllowUserToAddRows = False
        Me.dgvPristigliPodaci.AllowUserToDeleteRows = False
        Me.dgvPristigliPodaci.AllowUserToResizeColumns = False
        Me.dgvPristigliPodaci.AllowUserToResizeRows = False
        Me.dgvPristigliPodaci.AutoGenerateColumns = False
        Me.dgvPristigliPodaci.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPristigliPodaci.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvPristigliPodaci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPristigliPodaci.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Naziv, Me.Broj, Me.Datum, Me.ID, Me.VrijediOd, Me.VrijediDo, Me.Aktivacija, Me.Pregled, Me.Odbaci, Me.NazivDatoteke, Me.VrstaSkladista})
        Me.dgvPristigliPodaci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPristigliPodaci.DataSource = Me.PristigliPodaciBindingSource
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPristigliPodaci.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvPristigliPodaci, "dgvPristigliPodaci")
        Me.dgvPristigliPodaci.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPristigliPodaci.MultiSelect = False
        Me.dgvPristigliPodaci.Name = "dgvPristigliPodaci"
        Me.dgvPristigliPodaci.ReadOnly = True
        Me.dgvPristigliPodaci.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPristigliPodaci.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPristigliPodaci.RowTemplate.Height = 31
        Me.dgvPristigliPodaci.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Broj
        '
        Me.Broj.DataPropertyName = "Broj"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Broj.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Broj, "Broj")
        Me.Broj.Name = "Broj"
        Me.Broj.ReadOnly = True
        Me.Broj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Format = "G"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        Me.Datum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrijediOd
        '
        Me.VrijediOd.DataPropertyName = "VrijediOd"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Format = "G"
        DataGridViewCellStyle3.NullValue = "0"
        Me.VrijediOd.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.VrijediOd, "VrijediOd")
        Me.VrijediOd.Name = "VrijediOd"
        Me.VrijediOd.ReadOnly = True
        Me.VrijediOd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrijediDo
        '
        Me.VrijediDo.DataPropertyName = "VrijediDo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Format = "G"
        DataGridViewCellStyle9.NullValue = "0"
        Me.VrijediDo.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.VrijediDo, "VrijediDo")
        Me.VrijediDo.Name = "VrijediDo"
        Me.VrijediDo.ReadOnly = True
        Me.VrijediDo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aktivacija
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.NullValue = "Aktiviraj"
        Me.Aktivacija.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Aktivacija, "Aktivacija")
        Me.Aktivacija.Name = "Aktivacija"
        Me.Aktivacija.ReadOnly = True
        Me.Aktivacija.Text = ""
        '
        'Pregled
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.NullValue = "Pregledaj"
        Me.Pregled.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Pregled, "Pregled")
        Me.Pregled.Name = "Pregled"
        Me.Pregled.ReadOnly = True
        Me.Pregled.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Odbaci
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.NullValue = "Odbaci"
        Me.Odbaci.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Odbaci, "Odbaci")
        Me.Odbaci.Name = "Odbaci"
        Me.Odbaci.ReadOnly = True
        '
        'NazivDatoteke
        '
        Me.NazivDatoteke.DataPropertyName = "NazivDatoteke"
        resources.ApplyResources(Me.NazivDatoteke, "NazivDatoteke")
        Me.NazivDatoteke.Name = "NazivDatoteke"
        Me.NazivDatoteke.ReadOnly = True
        Me.NazivDatoteke.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrstaSkladista
        '
        Me.VrstaSkladista.DataPropertyName = "VrstaSkladista"
        resources.ApplyResources(Me.VrstaSkladista, "VrstaSkladista")
        Me.VrstaSkladista.Name = "VrstaSkladista"
        Me.VrstaSkladista.ReadOnly = True
        Me.VrstaSkladista.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PristigliPodaciBindingSource
        '
        Me.PristigliPodaciBindingSource.DataMember = "PristigliPodaci"
        Me.PristigliPodaciBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'frmPristigliPodaci
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.prog)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPristigliPodaci"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPristigliPodaci, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PristigliPodaciBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvPristigliPodaci As System.Windows.Forms.DataGridView
    Friend WithEvents PristigliPodaciBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Created in InitializeComponent and set as the BindingSource's DataSource with DataMember
    ''' PristigliPodaci, so the grid reads that table only through the binding, never directly.
    ''' </summary>
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediDo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The three button columns have no DataPropertyName, so their cells stay null and the grid
    ''' shows each column style's NullValue (Aktiviraj, Pregledaj, Odbaci) as the button caption.
    ''' </summary>
    Friend WithEvents Aktivacija As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Pregled As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Odbaci As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents NazivDatoteke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrstaSkladista As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub frmPristigliPodaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This only sees Escape while the grid has focus because KeyPreview is set to True in
        ' InitializeComponent.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPristigliPodaci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        poruka_radim(False, "", "")
        ' Pumps pending messages so the busy message can repaint before Prikaz runs on the UI
        ' thread. Queued user input is also handled here.
        Application.DoEvents()
        ' Runs synchronously inside Load, so the form is not first shown until Prikaz returns.
        Prikaz()
        ' Reached only if Prikaz returns without throwing.
        poruka_radim(True, "", "")
    End Sub

End Class
