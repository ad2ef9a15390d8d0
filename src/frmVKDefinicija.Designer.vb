<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVKDefinicija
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vk_vrijednost_polja")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vk_opis_vrijednosti")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vk_vrijednost_polja")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vk_opis_vrijednosti")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("predznak")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id")
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("stopa")
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("naziv")
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("naziv")
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand6 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MT")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NazivMT")
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand7 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("id_knjizenje")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("tip_vanjskog_knjizenja")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_dok")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("konto")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("duguje")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("potrazuje")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_temeljnice")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("sifra_knjige")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("opis_knjizenja")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_poreza")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("stopa_poreza")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("predznak")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("porez_id")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_placanja")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_obveznika")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vrsta_robe")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bez_kupca")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MT")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVKDefinicija))
        Me.combo_duguje = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.combo_potrazuje = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.comboPredznak = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.comboPDV = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.comboVP = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.comboMT = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btn_spremi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtNoviTip = New System.Windows.Forms.TextBox
        Me.cboVRD = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtDatoteke = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTipVK = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.gridShema = New Infragistics.Win.UltraWinGrid.UltraGrid
        CType(Me.combo_duguje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.combo_potrazuje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboPredznak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.comboMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.gridShema, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'combo_duguje
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.combo_duguje.DisplayLayout.Appearance = Appearance1
        UltraGridColumn20.Header.VisiblePosition = 0
        UltraGridColumn20.Hidden = True
        resources.ApplyResources(UltraGridColumn21.Header, "UltraGridColumn38.Header")
        UltraGridColumn21.Header.VisiblePosition = 1
        UltraGridColumn21.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn39.Header")
        UltraGridColumn22.Header.VisiblePosition = 2
        UltraGridColumn22.ForceApplyResources = "Header"
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn20, UltraGridColumn21, UltraGridColumn22})
        Me.combo_duguje.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.combo_duguje.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.combo_duguje.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.combo_duguje.DisplayLayout.GroupByBox.Appearance = Appearance13
        Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.combo_duguje.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance14
        Me.combo_duguje.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.combo_duguje.DisplayLayout.GroupByBox.PromptAppearance = Appearance2
        Me.combo_duguje.DisplayLayout.MaxColScrollRegions = 1
        Me.combo_duguje.DisplayLayout.MaxRowScrollRegions = 1
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo_duguje.DisplayLayout.Override.ActiveCellAppearance = Appearance3
        Appearance4.BackColor = System.Drawing.SystemColors.Highlight
        Appearance4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.combo_duguje.DisplayLayout.Override.ActiveRowAppearance = Appearance4
        Me.combo_duguje.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.combo_duguje.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Me.combo_duguje.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Appearance6.BorderColor = System.Drawing.Color.Silver
        Appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.combo_duguje.DisplayLayout.Override.CellAppearance = Appearance6
        Me.combo_duguje.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.combo_duguje.DisplayLayout.Override.CellPadding = 0
        Appearance7.BackColor = System.Drawing.SystemColors.Control
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.combo_duguje.DisplayLayout.Override.GroupByRowAppearance = Appearance7
        resources.ApplyResources(Appearance8, "Appearance10")
        Me.combo_duguje.DisplayLayout.Override.HeaderAppearance = Appearance8
        Me.combo_duguje.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.combo_duguje.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Me.combo_duguje.DisplayLayout.Override.RowAppearance = Appearance9
        Me.combo_duguje.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.combo_duguje.DisplayLayout.Override.TemplateAddRowAppearance = Appearance10
        Me.combo_duguje.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.combo_duguje.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.combo_duguje.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.combo_duguje, "combo_duguje")
        Me.combo_duguje.Name = "combo_duguje"
        '
        'combo_potrazuje
        '
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.combo_potrazuje.DisplayLayout.Appearance = Appearance11
        UltraGridColumn23.Header.VisiblePosition = 0
        UltraGridColumn23.Hidden = True
        resources.ApplyResources(UltraGridColumn24.Header, "UltraGridColumn21.Header")
        UltraGridColumn24.Header.VisiblePosition = 1
        UltraGridColumn24.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn25.Header, "UltraGridColumn22.Header")
        UltraGridColumn25.Header.VisiblePosition = 2
        UltraGridColumn25.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn23, UltraGridColumn24, UltraGridColumn25})
        Me.combo_potrazuje.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.combo_potrazuje.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.combo_potrazuje.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.combo_potrazuje.DisplayLayout.GroupByBox.Appearance = Appearance15
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.combo_potrazuje.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance16
        Me.combo_potrazuje.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.combo_potrazuje.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.combo_potrazuje.DisplayLayout.MaxColScrollRegions = 1
        Me.combo_potrazuje.DisplayLayout.MaxRowScrollRegions = 1
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combo_potrazuje.DisplayLayout.Override.ActiveCellAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.SystemColors.Highlight
        Appearance19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.combo_potrazuje.DisplayLayout.Override.ActiveRowAppearance = Appearance19
        Me.combo_potrazuje.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.combo_potrazuje.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Me.combo_potrazuje.DisplayLayout.Override.CardAreaAppearance = Appearance20
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.combo_potrazuje.DisplayLayout.Override.CellAppearance = Appearance21
        Me.combo_potrazuje.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.combo_potrazuje.DisplayLayout.Override.CellPadding = 0
        Appearance22.BackColor = System.Drawing.SystemColors.Control
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.combo_potrazuje.DisplayLayout.Override.GroupByRowAppearance = Appearance22
        resources.ApplyResources(Appearance23, "Appearance22")
        Me.combo_potrazuje.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.combo_potrazuje.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.combo_potrazuje.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.BorderColor = System.Drawing.Color.Silver
        Me.combo_potrazuje.DisplayLayout.Override.RowAppearance = Appearance24
        Me.combo_potrazuje.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.combo_potrazuje.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.combo_potrazuje.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.combo_potrazuje.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.combo_potrazuje.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.combo_potrazuje, "combo_potrazuje")
        Me.combo_potrazuje.Name = "combo_potrazuje"
        '
        'comboPredznak
        '
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.comboPredznak.DisplayLayout.Appearance = Appearance25
        UltraGridColumn33.Header.Enabled = False
        UltraGridColumn33.Header.VisiblePosition = 0
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn33})
        Me.comboPredznak.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.comboPredznak.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.comboPredznak.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.comboPredznak.DisplayLayout.GroupByBox.Appearance = Appearance26
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboPredznak.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance27
        Me.comboPredznak.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance28.BackColor2 = System.Drawing.SystemColors.Control
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboPredznak.DisplayLayout.GroupByBox.PromptAppearance = Appearance28
        Me.comboPredznak.DisplayLayout.MaxColScrollRegions = 1
        Me.comboPredznak.DisplayLayout.MaxRowScrollRegions = 1
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comboPredznak.DisplayLayout.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.comboPredznak.DisplayLayout.Override.ActiveRowAppearance = Appearance30
        Me.comboPredznak.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.comboPredznak.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.comboPredznak.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance32.BorderColor = System.Drawing.Color.Silver
        Appearance32.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.comboPredznak.DisplayLayout.Override.CellAppearance = Appearance32
        Me.comboPredznak.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.comboPredznak.DisplayLayout.Override.CellPadding = 0
        Appearance33.BackColor = System.Drawing.SystemColors.Control
        Appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance33.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance33.BorderColor = System.Drawing.SystemColors.Window
        Me.comboPredznak.DisplayLayout.Override.GroupByRowAppearance = Appearance33
        resources.ApplyResources(Appearance34, "Appearance34")
        Me.comboPredznak.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.comboPredznak.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.comboPredznak.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.comboPredznak.DisplayLayout.Override.RowAppearance = Appearance35
        Me.comboPredznak.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.comboPredznak.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.comboPredznak.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.comboPredznak.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.comboPredznak.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.comboPredznak, "comboPredznak")
        Me.comboPredznak.Name = "comboPredznak"
        '
        'comboPDV
        '
        Appearance132.BackColor = System.Drawing.SystemColors.Window
        Appearance132.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.comboPDV.DisplayLayout.Appearance = Appearance132
        UltraGridColumn38.Header.VisiblePosition = 0
        UltraGridColumn38.Hidden = True
        UltraGridColumn39.Header.VisiblePosition = 1
        UltraGridColumn39.Hidden = True
        resources.ApplyResources(UltraGridColumn40.Header, "UltraGridColumn32.Header")
        UltraGridColumn40.Header.VisiblePosition = 2
        UltraGridColumn40.ForceApplyResources = "Header"
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn38, UltraGridColumn39, UltraGridColumn40})
        Me.comboPDV.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.comboPDV.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.comboPDV.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance149.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance149.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance149.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance149.BorderColor = System.Drawing.SystemColors.Window
        Me.comboPDV.DisplayLayout.GroupByBox.Appearance = Appearance149
        Appearance150.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboPDV.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance150
        Me.comboPDV.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance151.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance151.BackColor2 = System.Drawing.SystemColors.Control
        Appearance151.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance151.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboPDV.DisplayLayout.GroupByBox.PromptAppearance = Appearance151
        Me.comboPDV.DisplayLayout.MaxColScrollRegions = 1
        Me.comboPDV.DisplayLayout.MaxRowScrollRegions = 1
        Appearance152.BackColor = System.Drawing.SystemColors.Window
        Appearance152.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comboPDV.DisplayLayout.Override.ActiveCellAppearance = Appearance152
        Appearance153.BackColor = System.Drawing.SystemColors.Highlight
        Appearance153.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.comboPDV.DisplayLayout.Override.ActiveRowAppearance = Appearance153
        Me.comboPDV.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.comboPDV.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance154.BackColor = System.Drawing.SystemColors.Window
        Me.comboPDV.DisplayLayout.Override.CardAreaAppearance = Appearance154
        Appearance155.BorderColor = System.Drawing.Color.Silver
        Appearance155.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.comboPDV.DisplayLayout.Override.CellAppearance = Appearance155
        Me.comboPDV.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.comboPDV.DisplayLayout.Override.CellPadding = 0
        Appearance156.BackColor = System.Drawing.SystemColors.Control
        Appearance156.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance156.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance156.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance156.BorderColor = System.Drawing.SystemColors.Window
        Me.comboPDV.DisplayLayout.Override.GroupByRowAppearance = Appearance156
        resources.ApplyResources(Appearance157, "Appearance46")
        Me.comboPDV.DisplayLayout.Override.HeaderAppearance = Appearance157
        Me.comboPDV.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.comboPDV.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance158.BackColor = System.Drawing.SystemColors.Window
        Appearance158.BorderColor = System.Drawing.Color.Silver
        Me.comboPDV.DisplayLayout.Override.RowAppearance = Appearance158
        Me.comboPDV.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance159.BackColor = System.Drawing.SystemColors.ControlLight
        Me.comboPDV.DisplayLayout.Override.TemplateAddRowAppearance = Appearance159
        Me.comboPDV.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.comboPDV.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.comboPDV.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.comboPDV, "comboPDV")
        Me.comboPDV.Name = "comboPDV"
        '
        'comboVP
        '
        Appearance136.BackColor = System.Drawing.SystemColors.Window
        Appearance136.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.comboVP.DisplayLayout.Appearance = Appearance136
        UltraGridColumn27.Header.VisiblePosition = 0
        UltraGridColumn27.Hidden = True
        resources.ApplyResources(UltraGridColumn28.Header, "UltraGridColumn27.Header")
        UltraGridColumn28.Header.VisiblePosition = 1
        UltraGridColumn28.ForceApplyResources = "Header"
        UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn27, UltraGridColumn28})
        Me.comboVP.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Me.comboVP.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.comboVP.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance137.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance137.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance137.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance137.BorderColor = System.Drawing.SystemColors.Window
        Me.comboVP.DisplayLayout.GroupByBox.Appearance = Appearance137
        Appearance138.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboVP.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance138
        Me.comboVP.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance139.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance139.BackColor2 = System.Drawing.SystemColors.Control
        Appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance139.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboVP.DisplayLayout.GroupByBox.PromptAppearance = Appearance139
        Me.comboVP.DisplayLayout.MaxColScrollRegions = 1
        Me.comboVP.DisplayLayout.MaxRowScrollRegions = 1
        Appearance140.BackColor = System.Drawing.SystemColors.Window
        Appearance140.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comboVP.DisplayLayout.Override.ActiveCellAppearance = Appearance140
        Appearance141.BackColor = System.Drawing.SystemColors.Highlight
        Appearance141.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.comboVP.DisplayLayout.Override.ActiveRowAppearance = Appearance141
        Me.comboVP.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.comboVP.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance142.BackColor = System.Drawing.SystemColors.Window
        Me.comboVP.DisplayLayout.Override.CardAreaAppearance = Appearance142
        Appearance143.BorderColor = System.Drawing.Color.Silver
        Appearance143.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.comboVP.DisplayLayout.Override.CellAppearance = Appearance143
        Me.comboVP.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.comboVP.DisplayLayout.Override.CellPadding = 0
        Appearance144.BackColor = System.Drawing.SystemColors.Control
        Appearance144.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance144.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance144.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance144.BorderColor = System.Drawing.SystemColors.Window
        Me.comboVP.DisplayLayout.Override.GroupByRowAppearance = Appearance144
        resources.ApplyResources(Appearance145, "Appearance58")
        Me.comboVP.DisplayLayout.Override.HeaderAppearance = Appearance145
        Me.comboVP.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.comboVP.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance146.BackColor = System.Drawing.SystemColors.Window
        Appearance146.BorderColor = System.Drawing.Color.Silver
        Me.comboVP.DisplayLayout.Override.RowAppearance = Appearance146
        Me.comboVP.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance147.BackColor = System.Drawing.SystemColors.ControlLight
        Me.comboVP.DisplayLayout.Override.TemplateAddRowAppearance = Appearance147
        Me.comboVP.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.comboVP.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.comboVP.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.comboVP, "comboVP")
        Me.comboVP.Name = "comboVP"
        '
        'comboMT
        '
        Appearance115.BackColor = System.Drawing.SystemColors.Window
        Appearance115.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.comboMT.DisplayLayout.Appearance = Appearance115
        UltraGridColumn34.Header.VisiblePosition = 0
        UltraGridColumn34.Hidden = True
        resources.ApplyResources(UltraGridColumn35.Header, "UltraGridColumn34.Header")
        UltraGridColumn35.Header.VisiblePosition = 1
        UltraGridColumn35.ForceApplyResources = "Header"
        UltraGridBand6.Columns.AddRange(New Object() {UltraGridColumn34, UltraGridColumn35})
        Me.comboMT.DisplayLayout.BandsSerializer.Add(UltraGridBand6)
        Me.comboMT.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.comboMT.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance116.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance116.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance116.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance116.BorderColor = System.Drawing.SystemColors.Window
        Me.comboMT.DisplayLayout.GroupByBox.Appearance = Appearance116
        Appearance117.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboMT.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance117
        Me.comboMT.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance118.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance118.BackColor2 = System.Drawing.SystemColors.Control
        Appearance118.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance118.ForeColor = System.Drawing.SystemColors.GrayText
        Me.comboMT.DisplayLayout.GroupByBox.PromptAppearance = Appearance118
        Me.comboMT.DisplayLayout.MaxColScrollRegions = 1
        Me.comboMT.DisplayLayout.MaxRowScrollRegions = 1
        Appearance119.BackColor = System.Drawing.SystemColors.Window
        Appearance119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comboMT.DisplayLayout.Override.ActiveCellAppearance = Appearance119
        Appearance120.BackColor = System.Drawing.SystemColors.Highlight
        Appearance120.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.comboMT.DisplayLayout.Override.ActiveRowAppearance = Appearance120
        Me.comboMT.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.comboMT.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance121.BackColor = System.Drawing.SystemColors.Window
        Me.comboMT.DisplayLayout.Override.CardAreaAppearance = Appearance121
        Appearance122.BorderColor = System.Drawing.Color.Silver
        Appearance122.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.comboMT.DisplayLayout.Override.CellAppearance = Appearance122
        Me.comboMT.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.comboMT.DisplayLayout.Override.CellPadding = 0
        Appearance123.BackColor = System.Drawing.SystemColors.Control
        Appearance123.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance123.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance123.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance123.BorderColor = System.Drawing.SystemColors.Window
        Me.comboMT.DisplayLayout.Override.GroupByRowAppearance = Appearance123
        resources.ApplyResources(Appearance124, "Appearance70")
        Me.comboMT.DisplayLayout.Override.HeaderAppearance = Appearance124
        Me.comboMT.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.comboMT.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance125.BackColor = System.Drawing.SystemColors.Window
        Appearance125.BorderColor = System.Drawing.Color.Silver
        Me.comboMT.DisplayLayout.Override.RowAppearance = Appearance125
        Me.comboMT.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance126.BackColor = System.Drawing.SystemColors.ControlLight
        Me.comboMT.DisplayLayout.Override.TemplateAddRowAppearance = Appearance126
        Me.comboMT.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.comboMT.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.comboMT.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.comboMT, "comboMT")
        Me.comboMT.Name = "comboMT"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.comboPredznak)
        Me.GroupBox1.Controls.Add(Me.btn_spremi)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btn_spremi
        '
        Me.btn_spremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_spremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_spremi.Image = My.Resources.Resources.ok
        resources.ApplyResources(Me.btn_spremi, "btn_spremi")
        Me.btn_spremi.Name = "btn_spremi"
        Me.btn_spremi.UseVisualStyleBackColor = True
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
        Me.GroupBox2.Controls.Add(Me.txtNoviTip)
        Me.GroupBox2.Controls.Add(Me.cboVRD)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.txtDatoteke)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboTipVK)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtNoviTip
        '
        resources.ApplyResources(Me.txtNoviTip, "txtNoviTip")
        Me.txtNoviTip.Name = "txtNoviTip"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Image = My.Resources.Resources.add_note
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtDatoteke
        '
        resources.ApplyResources(Me.txtDatoteke, "txtDatoteke")
        Me.txtDatoteke.Name = "txtDatoteke"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'cboTipVK
        '
        Me.cboTipVK.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTipVK.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipVK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboTipVK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTipVK, "cboTipVK")
        Me.cboTipVK.FormattingEnabled = True
        Me.cboTipVK.Name = "cboTipVK"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.combo_potrazuje)
        Me.GroupBox3.Controls.Add(Me.comboMT)
        Me.GroupBox3.Controls.Add(Me.comboPDV)
        Me.GroupBox3.Controls.Add(Me.comboVP)
        Me.GroupBox3.Controls.Add(Me.combo_duguje)
        Me.GroupBox3.Controls.Add(Me.gridShema)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'gridShema
        '
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridShema.DisplayLayout.Appearance = Appearance39
        Me.gridShema.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn5.Header.VisiblePosition = 1
        UltraGridColumn5.Hidden = True
        UltraGridColumn2.Header.VisiblePosition = 2
        UltraGridColumn2.Hidden = True
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn4.Header")
        UltraGridColumn3.Header.VisiblePosition = 3
        UltraGridColumn3.Width = 92
        UltraGridColumn3.ForceApplyResources = "Header"
        UltraGridColumn4.EditorComponent = Me.combo_duguje
        resources.ApplyResources(UltraGridColumn4.Header, "UltraGridColumn5.Header")
        UltraGridColumn4.Header.VisiblePosition = 4
        UltraGridColumn4.Width = 106
        UltraGridColumn4.ForceApplyResources = "Header"
        UltraGridColumn18.EditorComponent = Me.combo_potrazuje
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn19.Header")
        UltraGridColumn18.Header.VisiblePosition = 5
        UltraGridColumn18.Width = 114
        UltraGridColumn18.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn6.Header, "UltraGridColumn7.Header")
        UltraGridColumn6.Header.VisiblePosition = 7
        UltraGridColumn6.Width = 102
        UltraGridColumn6.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn7.Header, "UltraGridColumn8.Header")
        UltraGridColumn7.Header.VisiblePosition = 8
        UltraGridColumn7.Width = 99
        UltraGridColumn7.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn9.Header")
        UltraGridColumn8.Header.VisiblePosition = 9
        UltraGridColumn8.Width = 183
        UltraGridColumn8.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn10.Header")
        UltraGridColumn9.Header.VisiblePosition = 10
        UltraGridColumn9.Hidden = True
        UltraGridColumn9.ForceApplyResources = "Header"
        UltraGridColumn10.Header.VisiblePosition = 11
        UltraGridColumn10.Hidden = True
        UltraGridColumn11.EditorComponent = Me.comboPredznak
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn12.Header")
        UltraGridColumn11.Header.VisiblePosition = 6
        UltraGridColumn11.Width = 110
        UltraGridColumn11.ForceApplyResources = "Header"
        UltraGridColumn12.EditorComponent = Me.comboPDV
        resources.ApplyResources(UltraGridColumn12.Header, "UltraGridColumn13.Header")
        UltraGridColumn12.Header.VisiblePosition = 12
        UltraGridColumn12.Width = 87
        UltraGridColumn12.ForceApplyResources = "Header"
        UltraGridColumn13.EditorComponent = Me.comboVP
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn14.Header")
        UltraGridColumn13.Header.VisiblePosition = 13
        UltraGridColumn13.Width = 106
        UltraGridColumn13.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn15.Header")
        UltraGridColumn14.Header.VisiblePosition = 14
        UltraGridColumn14.Width = 119
        UltraGridColumn14.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn16.Header")
        UltraGridColumn15.Header.VisiblePosition = 15
        UltraGridColumn15.Width = 83
        UltraGridColumn15.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn17.Header")
        UltraGridColumn16.Header.VisiblePosition = 16
        UltraGridColumn16.Width = 70
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridColumn17.EditorComponent = Me.comboMT
        UltraGridColumn17.Header.VisiblePosition = 17
        UltraGridColumn17.Width = 144
        UltraGridBand7.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn5, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn18, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17})
        Me.gridShema.DisplayLayout.BandsSerializer.Add(UltraGridBand7)
        Me.gridShema.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.gridShema.DisplayLayout.GroupByBox.Appearance = Appearance41
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridShema.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
        Me.gridShema.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.gridShema.DisplayLayout.GroupByBox.Hidden = True
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance43.BackColor2 = System.Drawing.SystemColors.Control
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.gridShema.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
        Me.gridShema.DisplayLayout.MaxColScrollRegions = 1
        Me.gridShema.DisplayLayout.MaxRowScrollRegions = 1
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gridShema.DisplayLayout.Override.ActiveCellAppearance = Appearance44
        Appearance45.BackColor = System.Drawing.SystemColors.Highlight
        Appearance45.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridShema.DisplayLayout.Override.ActiveRowAppearance = Appearance45
        Me.gridShema.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.gridShema.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridShema.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.gridShema.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Me.gridShema.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.gridShema.DisplayLayout.Override.CellAppearance = Appearance47
        Me.gridShema.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Me.gridShema.DisplayLayout.Override.CellPadding = 0
        Appearance48.BackColor = System.Drawing.SystemColors.Control
        Appearance48.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance48.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.BorderColor = System.Drawing.SystemColors.Window
        Me.gridShema.DisplayLayout.Override.GroupByRowAppearance = Appearance48
        resources.ApplyResources(Appearance49, "Appearance82")
        Me.gridShema.DisplayLayout.Override.HeaderAppearance = Appearance49
        Me.gridShema.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.gridShema.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        Appearance50.BorderColor = System.Drawing.Color.Silver
        Me.gridShema.DisplayLayout.Override.RowAppearance = Appearance50
        Me.gridShema.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.ExtendFirstColumn
        Me.gridShema.DisplayLayout.Override.RowSelectorNumberStyle = Infragistics.Win.UltraWinGrid.RowSelectorNumberStyle.VisibleIndex
        Me.gridShema.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.gridShema.DisplayLayout.Override.RowSelectorStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Appearance51.BackColor = System.Drawing.SystemColors.ControlLight
        Me.gridShema.DisplayLayout.Override.TemplateAddRowAppearance = Appearance51
        Me.gridShema.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.gridShema, "gridShema")
        Me.gridShema.Name = "gridShema"
        '
        'frmVKDefinicija
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmVKDefinicija"
        CType(Me.combo_duguje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.combo_potrazuje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboPredznak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.comboMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.gridShema, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDatoteke As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboTipVK As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cboVRD As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_spremi As System.Windows.Forms.Button
    Friend WithEvents txtNoviTip As System.Windows.Forms.TextBox
    Friend WithEvents gridShema As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents combo_duguje As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents comboPDV As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents comboVP As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents comboMT As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents combo_potrazuje As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents comboPredznak As Infragistics.Win.UltraWinGrid.UltraCombo
End Class
