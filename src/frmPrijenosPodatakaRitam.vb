' A dialog for choosing what to export and where: a cost centre, a date range, a document type, a
' target folder and, for one transfer type, XLS or CSV. The constructor stores the transfer type.
' Load then fills both combo boxes from database queries, sets the dates to the current month and
' makes sure the default folder exists. It also picks the output path and shows the export button
' and format choice that match that type.
Imports CrystalDecisions.Shared
Imports DevExpress.XtraReports.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrijenosPodatakaRitam
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally, so it still runs if disposing the component container
        ' throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrijenosPodatakaRitam))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btn_prijenos_ufaifa = New System.Windows.Forms.Button
        Me.btnPrijenosPodatakaNew = New System.Windows.Forms.Button
        Me.btnPrijenosPodataka = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.gb_format = New System.Windows.Forms.GroupBox
        Me.rbCSV = New System.Windows.Forms.RadioButton
        Me.rbXLS = New System.Windows.Forms.RadioButton
        Me.cboVRD = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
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
        Me.gb_format.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btn_prijenos_ufaifa)
        Me.GroupBox1.Controls.Add(Me.btnPrijenosPodatakaNew)
        Me.GroupBox1.Controls.Add(Me.btnPrijenosPodataka)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btn_prijenos_ufaifa
        '
        Me.btn_prijenos_ufaifa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_prijenos_ufaifa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_prijenos_ufaifa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_prijenos_ufaifa.Image = My.Resources.Resources.server_out
        resources.ApplyResources(Me.btn_prijenos_ufaifa, "btn_prijenos_ufaifa")
        Me.btn_prijenos_ufaifa.Name = "btn_prijenos_ufaifa"
        Me.btn_prijenos_ufaifa.UseVisualStyleBackColor = True
        '
        'btnPrijenosPodatakaNew
        '
        Me.btnPrijenosPodatakaNew.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrijenosPodatakaNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrijenosPodatakaNew.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrijenosPodatakaNew.Image = My.Resources.Resources.server_out
        resources.ApplyResources(Me.btnPrijenosPodatakaNew, "btnPrijenosPodatakaNew")
        Me.btnPrijenosPodatakaNew.Name = "btnPrijenosPodatakaNew"
        Me.btnPrijenosPodatakaNew.UseVisualStyleBackColor = True
        '
        'btnPrijenosPodataka
        '
        Me.btnPrijenosPodataka.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrijenosPodataka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrijenosPodataka.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrijenosPodataka.Image = My.Resources.Resources.server_out
        resources.ApplyResources(Me.btnPrijenosPodataka, "btnPrijenosPodataka")
        Me.btnPrijenosPodataka.Name = "btnPrijenosPodataka"
        Me.btnPrijenosPodataka.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.gb_format)
        Me.GroupBox2.Controls.Add(Me.cboVRD)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.btnLokacija)
        Me.GroupBox2.Controls.Add(Me.txtLokacija)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dtpOd)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtpDo)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'gb_format
        '
        Me.gb_format.Controls.Add(Me.rbCSV)
        Me.gb_format.Controls.Add(Me.rbXLS)
        Me.gb_format.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gb_format, "gb_format")
        Me.gb_format.Name = "gb_format"
        Me.gb_format.TabStop = False
        '
        'rbCSV
        '
        resources.ApplyResources(Me.rbCSV, "rbCSV")
        Me.rbCSV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCSV.Name = "rbCSV"
        Me.rbCSV.UseVisualStyleBackColor = True
        '
        'rbXLS
        '
        resources.ApplyResources(Me.rbXLS, "rbXLS")
        Me.rbXLS.Checked = True
        Me.rbXLS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbXLS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbXLS.Name = "rbXLS"
        Me.rbXLS.TabStop = True
        Me.rbXLS.UseVisualStyleBackColor = True
        '
        'cboVRD
        '
        Me.cboVRD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboVRD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboVRD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVRD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVRD, "cboVRD")
        Me.cboVRD.FormattingEnabled = True
        Me.cboVRD.Name = "cboVRD"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'btnLokacija
        '
        Me.btnLokacija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnLokacija.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnLokacija, "btnLokacija")
        Me.btnLokacija.Image = My.Resources.Resources.search_16x16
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
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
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
        'frmPrijenosPodatakaRitam
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPrijenosPodatakaRitam"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gb_format.ResumeLayout(False)
        Me.gb_format.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrijenosPodataka As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLokacija As System.Windows.Forms.Button
    Friend WithEvents txtLokacija As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnPrijenosPodatakaNew As System.Windows.Forms.Button
    Friend WithEvents btn_prijenos_ufaifa As System.Windows.Forms.Button
    Friend WithEvents cboVRD As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents gb_format As System.Windows.Forms.GroupBox
    Friend WithEvents rbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents rbXLS As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Set once in the constructor and read in Load for the title, the default folder name and the
    ''' choice of which export button to show.
    ''' </summary>
    Private m_VrstaPrijenosa As String
    ''' <summary>
    ''' A Nothing type fails in Load at ToUpper.
    ''' </summary>
    Public Sub New(ByVal _vrstaPrijenosa As String)
        InitializeComponent()
        ' The form's background colour is whatever the shared style helper returns for this form.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Sets the DevExpress localizer for every editor in the process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        Me.m_VrstaPrijenosa = _vrstaPrijenosa

    End Sub
    Private Sub frmPrijenosPodatakaRitam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is the localized prefix followed by the transfer type in upper case.
        Me.Text = MLString.ml_string(5345, "Prijenos u ") & m_VrstaPrijenosa.ToUpper

        ' ORDER BY sorts the whole union, so the -1 "all" row is first and picked by index 0 only
        ' while real MT values are above -1.
        Dim dtMT As DataTable = modSmartOffice.SelectResult("select -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT union all select mt,nazivmt from MT order by MT", Nothing, True)
        With Me.cboMT
            .DataSource = dtMT
            .DisplayMember = "NazivMT"
            .ValueMember = "MT"
            ' Both combos use the DropDownList style, so only listed rows can be picked, and
            ' SelectedValue returns the MT column.
            .SelectedIndex = 0
        End With

        ' Covers the whole current month, e.g. 1 to 30 in a 30-day month.
        Me.dtpOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        ' DaysInMonth follows leap years, so February 2024 ends on the 29th and a 2023 February
        ' ends on the 28th.
        Me.dtpDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))
        ' The '*' "all documents" row comes from config, one per config row.
        Dim dtVRD As DataTable = modSmartOffice.SelectResult("select '*' vk_vrste_dok,'SVI DOKUMENTI'vk_opis_vd,''naziv_datoteke from config union all select vk_vrste_dok,vk_opis_vd,naziv_datoteke from vkvrstedok", Nothing, True)
        With Me.cboVRD
            .DataSource = dtVRD
            .DisplayMember = "vk_opis_vd"
            .ValueMember = "vk_vrste_dok"
            ' SelectedValue gives the vk_vrste_dok code, which is '*' for the all-documents rows.
            ' The naziv_datoteke column is not bound to the combo but stays in the bound
            ' DataTable.
            .SelectedIndex = 0
        End With

        'default pathovi
        If My.Computer.FileSystem.DirectoryExists(mSmartOfficeTalvenor & "\" & m_VrstaPrijenosa) = False Then
            ' Creating the folder here means the GetSetting fallback below points at a folder that
            ' exists.
            My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor & "\" & m_VrstaPrijenosa)
        End If


        ' Dir returns an empty string when the marker file is absent. When it exists, the path
        ' points at the client's drive redirected through the terminal session, and the saved
        ' setting is ignored.
        If Dir(modSmartOffice.mSmartOfficeTalvenor_Def & "\SO_srv.talvenor") <> "" Then
            txtLokacija.Text = "\\tsclient\c\smart_export"
        Else
            ' GetSetting reads the saved export location from the per-user VB settings store. If
            ' no value was ever saved, it uses the folder created above.
            txtLokacija.Text = GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\" & m_VrstaPrijenosa)
        End If

        ' VB compares left to right, so this reads (type = "RITAM") = False. Any type other than
        ' RITAM gets the other export button and hides the XLS/CSV choice.
        If m_VrstaPrijenosa.ToUpper = MLString.ml_string(5346, "RITAM") = False Then
            ' Hides the format group and both radio buttons, so no XLS/CSV choice is offered for
            ' these types.
            Me.btnPrijenosPodataka.Visible = False
            Me.btn_prijenos_ufaifa.Visible = True
            Me.gb_format.Visible = False
            Me.rbXLS.Visible = False
            Me.rbCSV.Visible = False
        Else
            ' The designer checks rbXLS, so XLS is the default format unless the user picks CSV.
            Me.btnPrijenosPodataka.Visible = True
            Me.btn_prijenos_ufaifa.Visible = False
            Me.gb_format.Visible = True
            Me.rbXLS.Visible = True
            Me.rbCSV.Visible = True
        End If

    End Sub


    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closes the form without exporting anything.
        Me.Close()
    End Sub

End Class
