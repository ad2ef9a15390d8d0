<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdabirEmailAdrese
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdabirEmailAdrese))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtPrimatelj = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_salji = New System.Windows.Forms.Button()
        Me.gvPrimatelji = New System.Windows.Forms.DataGridView()
        Me.EmailAdresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gvPrimatelji, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPrimatelj)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btn_salji)
        Me.SplitContainer1.Panel1.ForeColor = System.Drawing.Color.Black
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.gvPrimatelji)
        '
        'txtPrimatelj
        '
        resources.ApplyResources(Me.txtPrimatelj, "txtPrimatelj")
        Me.txtPrimatelj.Name = "txtPrimatelj"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'btn_salji
        '
        Me.btn_salji.Image = Global.SmartOffice.My.Resources.Resources.email_small
        resources.ApplyResources(Me.btn_salji, "btn_salji")
        Me.btn_salji.Name = "btn_salji"
        Me.btn_salji.UseVisualStyleBackColor = True
        '
        'gvPrimatelji
        '
        Me.gvPrimatelji.AllowUserToAddRows = False
        Me.gvPrimatelji.AllowUserToDeleteRows = False
        Me.gvPrimatelji.AllowUserToResizeColumns = False
        Me.gvPrimatelji.AllowUserToResizeRows = False
        Me.gvPrimatelji.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvPrimatelji.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmailAdresa, Me.odabir})
        resources.ApplyResources(Me.gvPrimatelji, "gvPrimatelji")
        Me.gvPrimatelji.Name = "gvPrimatelji"
        Me.gvPrimatelji.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'EmailAdresa
        '
        Me.EmailAdresa.DataPropertyName = "EmailAdresa"
        resources.ApplyResources(Me.EmailAdresa, "EmailAdresa")
        Me.EmailAdresa.Name = "EmailAdresa"
        '
        'odabir
        '
        resources.ApplyResources(Me.odabir, "odabir")
        Me.odabir.Name = "odabir"
        '
        'frmOdabirEmailAdrese
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOdabirEmailAdrese"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gvPrimatelji, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtPrimatelj As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_salji As System.Windows.Forms.Button
    Friend WithEvents gvPrimatelji As System.Windows.Forms.DataGridView
    Friend WithEvents EmailAdresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
