' Dialog that collects settings for a data transfer: a cost centre from the active MT rows plus an
' all-centres entry valued 0, a from/to date range, and a location typed into txtLokacija.
' InitializeComponent builds the controls and applies their layout and text from the form's
' resources. On load the combo is filled and the range is set to the current month, and the cancel
' button closes the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrijenosPodatakaSYVEREL
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Nothing check skips the container when no component container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs even if disposing the components throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrijenosPodatakaSYVEREL))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnPrijenosPodataka = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.prog = New System.Windows.Forms.ProgressBar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnLokacija = New System.Windows.Forms.Button
        Me.txtLokacija = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnPrijenosPodataka)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnPrijenosPodataka
        '
        Me.btnPrijenosPodataka.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrijenosPodataka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrijenosPodataka.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrijenosPodataka.Image = Global.SmartOffice.My.Resources.Resources.server_out
        resources.ApplyResources(Me.btnPrijenosPodataka, "btnPrijenosPodataka")
        Me.btnPrijenosPodataka.Name = "btnPrijenosPodataka"
        Me.btnPrijenosPodataka.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Name = "lblStatus"
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnLokacija)
        Me.GroupBox2.Controls.Add(Me.txtLokacija)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dtpOd)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.lblStatus)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.prog)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtpDo)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnLokacija
        '
        Me.btnLokacija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnLokacija.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLokacija, "btnLokacija")
        Me.btnLokacija.Image = Global.SmartOffice.My.Resources.Resources.search_16x16
        Me.btnLokacija.Name = "btnLokacija"
        Me.btnLokacija.TabStop = False
        Me.btnLokacija.UseVisualStyleBackColor = True
        '
        'txtLokacija
        '
        resources.ApplyResources(Me.txtLokacija, "txtLokacija")
        Me.txtLokacija.Name = "txtLokacija"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'frmPrijenosPodatakaSYVEREL
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPrijenosPodatakaSYVEREL"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind to these controls, such as
    ''' btnOdustani.Click.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrijenosPodataka As System.Windows.Forms.Button
    Friend WithEvents txtLokacija As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnLokacija As System.Windows.Forms.Button

    Private Sub frmPrijenosPodatakaSYVEREL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The all-centres row has MT 0 and is read from Config, so it appears once per Config row
        ' and is missing when Config is empty. ORDER BY MT puts it first only while every active
        ' MT is above 0.
        Dim _dtMT As DataTable = SelectResult("SELECT 0 as MT,' SVA MJESTA TROŠKA' as NazivMT from Config union all select MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        ' DataSource is assigned first, and the display and value members are named after it;
        ' SelectedValue then yields the MT number, which is 0 for the all-centres row.
        cboMT.DataSource = _dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Needs at least one row; setting index 0 on an empty list throws.
        cboMT.SelectedIndex = 0

        ' For a 30-day month the range runs from day 1 to day 30; in a leap-year February, from
        ' day 1 to day 29.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' Both pickers get a midnight time, and these values replace the fixed designer dates.
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closes the form without reading any of its fields.
        Me.Close()
    End Sub

End Class
