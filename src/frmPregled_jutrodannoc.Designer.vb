<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregled_jutrodannoc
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregled_jutrodannoc))
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MT")
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NazivMT")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("tjedan")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("danime")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("datum")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("jutro")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("jutro_p")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("dan")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("dan_p")
        UltraGridColumn1 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("noc")
        UltraGridColumn2 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("noc_p")
        UltraGridColumn3 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ukupno")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.grdView = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbrepka = New System.Windows.Forms.CheckBox()
        Me.ch_sumarno = New System.Windows.Forms.CheckBox()
        Me.tx_noc_do = New System.Windows.Forms.TextBox()
        Me.tx_noc_od = New System.Windows.Forms.TextBox()
        Me.tx_dan_do = New System.Windows.Forms.TextBox()
        Me.tx_dan_od = New System.Windows.Forms.TextBox()
        Me.tx_jutro_do = New System.Windows.Forms.TextBox()
        Me.tx_jutro_od = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_excel = New System.Windows.Forms.Button()
        Me.btn_ispis = New System.Windows.Forms.Button()
        Me.btn_prikazi = New System.Windows.Forms.Button()
        Me.btn_odustani = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.grdView)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'grdView
        '
        Me.grdView.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn26.Header.VisiblePosition = 0
        UltraGridColumn26.Hidden = True
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn2.Header")
        UltraGridColumn13.Header.VisiblePosition = 1
        UltraGridColumn13.Width = 177
        UltraGridColumn13.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn3.Header")
        UltraGridColumn14.Header.VisiblePosition = 2
        UltraGridColumn14.Width = 64
        UltraGridColumn14.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn4.Header")
        UltraGridColumn15.Header.VisiblePosition = 3
        UltraGridColumn15.Width = 85
        UltraGridColumn15.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn16, "UltraGridColumn5")
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn5.Header")
        UltraGridColumn16.Header.VisiblePosition = 4
        UltraGridColumn16.Width = 93
        UltraGridColumn16.ForceApplyResources = "|Header"
        resources.ApplyResources(UltraGridColumn17, "UltraGridColumn6")
        resources.ApplyResources(UltraGridColumn17.Header, "UltraGridColumn6.Header")
        UltraGridColumn17.Header.VisiblePosition = 5
        UltraGridColumn17.ForceApplyResources = "|Header"
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn7.Header")
        UltraGridColumn18.Header.VisiblePosition = 6
        resources.ApplyResources(UltraGridColumn18, "UltraGridColumn7")
        UltraGridColumn18.ForceApplyResources = "Header|"
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn8.Header")
        UltraGridColumn19.Header.VisiblePosition = 7
        resources.ApplyResources(UltraGridColumn19, "UltraGridColumn8")
        UltraGridColumn19.ForceApplyResources = "Header|"
        resources.ApplyResources(UltraGridColumn20.Header, "UltraGridColumn9.Header")
        UltraGridColumn20.Header.VisiblePosition = 8
        resources.ApplyResources(UltraGridColumn20, "UltraGridColumn9")
        UltraGridColumn20.ForceApplyResources = "Header|"
        resources.ApplyResources(UltraGridColumn1.Header, "UltraGridColumn10.Header")
        UltraGridColumn1.Header.VisiblePosition = 9
        resources.ApplyResources(UltraGridColumn1, "UltraGridColumn10")
        UltraGridColumn1.ForceApplyResources = "Header|"
        resources.ApplyResources(UltraGridColumn2.Header, "UltraGridColumn11.Header")
        UltraGridColumn2.Header.VisiblePosition = 10
        resources.ApplyResources(UltraGridColumn2, "UltraGridColumn11")
        UltraGridColumn2.ForceApplyResources = "Header|"
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn12.Header")
        UltraGridColumn3.Header.VisiblePosition = 11
        resources.ApplyResources(UltraGridColumn3, "UltraGridColumn12")
        UltraGridColumn3.ForceApplyResources = "Header|"
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn26, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn1, UltraGridColumn2, UltraGridColumn3})
        Me.grdView.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.grdView.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.grdView.DisplayLayout.BorderStyleCaption = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.grdView.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.grdView.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.grdView.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.grdView.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        Me.grdView.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.grdView.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Me.grdView.DisplayLayout.Override.NullText = resources.GetString("resource.NullText")
        Me.grdView.DisplayLayout.Override.RowSelectorNumberStyle = Infragistics.Win.UltraWinGrid.RowSelectorNumberStyle.RowIndex
        Me.grdView.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.grdView.DisplayLayout.Override.RowSelectorStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Me.grdView.DisplayLayout.Override.RowSizingArea = Infragistics.Win.UltraWinGrid.RowSizingArea.EntireRow
        Appearance5.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance5.BackColor2 = System.Drawing.Color.SteelBlue
        Me.grdView.DisplayLayout.Override.SelectedRowAppearance = Appearance5
        Me.grdView.DisplayLayout.Override.SummaryDisplayArea = CType((Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed Or Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.InGroupByRows), Infragistics.Win.UltraWinGrid.SummaryDisplayAreas)
        Me.grdView.DisplayLayout.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.[True]
        resources.ApplyResources(Me.grdView, "grdView")
        Me.grdView.Name = "grdView"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.cbrepka)
        Me.GroupBox3.Controls.Add(Me.ch_sumarno)
        Me.GroupBox3.Controls.Add(Me.tx_noc_do)
        Me.GroupBox3.Controls.Add(Me.tx_noc_od)
        Me.GroupBox3.Controls.Add(Me.tx_dan_do)
        Me.GroupBox3.Controls.Add(Me.tx_dan_od)
        Me.GroupBox3.Controls.Add(Me.tx_jutro_do)
        Me.GroupBox3.Controls.Add(Me.tx_jutro_od)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.dtpDo)
        Me.GroupBox3.Controls.Add(Me.dtpOd)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cboMT)
        Me.GroupBox3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cbrepka
        '
        resources.ApplyResources(Me.cbrepka, "cbrepka")
        Me.cbrepka.Name = "cbrepka"
        Me.cbrepka.UseVisualStyleBackColor = True
        '
        'ch_sumarno
        '
        resources.ApplyResources(Me.ch_sumarno, "ch_sumarno")
        Me.ch_sumarno.Name = "ch_sumarno"
        Me.ch_sumarno.UseVisualStyleBackColor = True
        '
        'tx_noc_do
        '
        resources.ApplyResources(Me.tx_noc_do, "tx_noc_do")
        Me.tx_noc_do.Name = "tx_noc_do"
        '
        'tx_noc_od
        '
        resources.ApplyResources(Me.tx_noc_od, "tx_noc_od")
        Me.tx_noc_od.Name = "tx_noc_od"
        '
        'tx_dan_do
        '
        resources.ApplyResources(Me.tx_dan_do, "tx_dan_do")
        Me.tx_dan_do.Name = "tx_dan_do"
        '
        'tx_dan_od
        '
        resources.ApplyResources(Me.tx_dan_od, "tx_dan_od")
        Me.tx_dan_od.Name = "tx_dan_od"
        '
        'tx_jutro_do
        '
        resources.ApplyResources(Me.tx_jutro_do, "tx_jutro_do")
        Me.tx_jutro_do.Name = "tx_jutro_do"
        '
        'tx_jutro_od
        '
        resources.ApplyResources(Me.tx_jutro_od, "tx_jutro_od")
        Me.tx_jutro_od.Name = "tx_jutro_od"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Name = "Label12"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Name = "Label9"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Name = "Label2"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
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
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Name = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btn_excel)
        Me.GroupBox1.Controls.Add(Me.btn_ispis)
        Me.GroupBox1.Controls.Add(Me.btn_prikazi)
        Me.GroupBox1.Controls.Add(Me.btn_odustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btn_excel
        '
        Me.btn_excel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_excel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_excel.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_excel.Image = Global.SmartOffice.My.Resources.Resources.document_down
        resources.ApplyResources(Me.btn_excel, "btn_excel")
        Me.btn_excel.Name = "btn_excel"
        Me.btn_excel.UseVisualStyleBackColor = True
        '
        'btn_ispis
        '
        Me.btn_ispis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_ispis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ispis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_ispis.Image = Global.SmartOffice.My.Resources.Resources.press
        resources.ApplyResources(Me.btn_ispis, "btn_ispis")
        Me.btn_ispis.Name = "btn_ispis"
        Me.btn_ispis.UseVisualStyleBackColor = True
        '
        'btn_prikazi
        '
        Me.btn_prikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_prikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_prikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_prikazi.Image = Global.SmartOffice.My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btn_prikazi, "btn_prikazi")
        Me.btn_prikazi.Name = "btn_prikazi"
        Me.btn_prikazi.UseVisualStyleBackColor = True
        '
        'btn_odustani
        '
        Me.btn_odustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_odustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_odustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_odustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btn_odustani, "btn_odustani")
        Me.btn_odustani.Name = "btn_odustani"
        Me.btn_odustani.TabStop = False
        Me.btn_odustani.UseVisualStyleBackColor = True
        '
        'frmPregled_jutrodannoc
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPregled_jutrodannoc"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents grdView As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_excel As System.Windows.Forms.Button
    Friend WithEvents btn_ispis As System.Windows.Forms.Button
    Friend WithEvents btn_prikazi As System.Windows.Forms.Button
    Friend WithEvents btn_odustani As System.Windows.Forms.Button
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tx_noc_do As System.Windows.Forms.TextBox
    Friend WithEvents tx_noc_od As System.Windows.Forms.TextBox
    Friend WithEvents tx_dan_do As System.Windows.Forms.TextBox
    Friend WithEvents tx_dan_od As System.Windows.Forms.TextBox
    Friend WithEvents tx_jutro_do As System.Windows.Forms.TextBox
    Friend WithEvents tx_jutro_od As System.Windows.Forms.TextBox
    Friend WithEvents ch_sumarno As System.Windows.Forms.CheckBox
    Friend WithEvents cbrepka As System.Windows.Forms.CheckBox
End Class
