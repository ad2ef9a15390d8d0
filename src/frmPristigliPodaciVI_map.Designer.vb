<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPristigliPodaciVI_map
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPristigliPodaciVI_map))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.num_udio_partner = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.txtJMJ = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.txtNaziv = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.txtPartner = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtSifra = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.grdPristigliVI_map = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.txttzrazi = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.num_udiJMJ = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.num_udio_partner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNaziv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSifra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPristigliVI_map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txttzrazi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_udiJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.num_udio_partner)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtJMJ)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNaziv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtPartner)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSifra)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdPristigliVI_map)
        '
        'num_udio_partner
        '
        resources.ApplyResources(Me.num_udio_partner, "num_udio_partner")
        Me.num_udio_partner.MaskInput = "{double:9.4}"
        Me.num_udio_partner.Name = "num_udio_partner"
        Me.num_udio_partner.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        '
        'UltraLabel6
        '
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.UltraLabel6.Appearance = Appearance1
        resources.ApplyResources(Me.UltraLabel6, "UltraLabel6")
        Me.UltraLabel6.Name = "UltraLabel6"
        '
        'txtJMJ
        '
        resources.ApplyResources(Me.txtJMJ, "txtJMJ")
        Me.txtJMJ.Name = "txtJMJ"
        '
        'UltraLabel4
        '
        resources.ApplyResources(Appearance2, "Appearance2")
        Me.UltraLabel4.Appearance = Appearance2
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        '
        'UltraLabel3
        '
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.UltraLabel3.Appearance = Appearance3
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'UltraLabel2
        '
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.UltraLabel2.Appearance = Appearance4
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        '
        'txtPartner
        '
        resources.ApplyResources(Me.txtPartner, "txtPartner")
        Me.txtPartner.Name = "txtPartner"
        '
        'UltraLabel1
        '
        resources.ApplyResources(Appearance5, "Appearance5")
        Me.UltraLabel1.Appearance = Appearance5
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        '
        'txtSifra
        '
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'grdPristigliVI_map
        '
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Appearance19.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.grdPristigliVI_map.DisplayLayout.Appearance = Appearance19
        Me.grdPristigliVI_map.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.grdPristigliVI_map.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.grdPristigliVI_map.DisplayLayout.GroupByBox.Appearance = Appearance7
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.grdPristigliVI_map.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance8
        Me.grdPristigliVI_map.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.grdPristigliVI_map.DisplayLayout.GroupByBox.Hidden = True
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance9.BackColor2 = System.Drawing.SystemColors.Control
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.grdPristigliVI_map.DisplayLayout.GroupByBox.PromptAppearance = Appearance9
        Me.grdPristigliVI_map.DisplayLayout.MaxColScrollRegions = 1
        Me.grdPristigliVI_map.DisplayLayout.MaxRowScrollRegions = 1
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdPristigliVI_map.DisplayLayout.Override.ActiveCellAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.SystemColors.Highlight
        Appearance11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.grdPristigliVI_map.DisplayLayout.Override.ActiveRowAppearance = Appearance11
        Me.grdPristigliVI_map.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.grdPristigliVI_map.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Me.grdPristigliVI_map.DisplayLayout.Override.CardAreaAppearance = Appearance12
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.grdPristigliVI_map.DisplayLayout.Override.CellAppearance = Appearance13
        Me.grdPristigliVI_map.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.grdPristigliVI_map.DisplayLayout.Override.CellPadding = 0
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.grdPristigliVI_map.DisplayLayout.Override.GroupByRowAppearance = Appearance15
        resources.ApplyResources(Appearance14, "Appearance15")
        Me.grdPristigliVI_map.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.grdPristigliVI_map.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.grdPristigliVI_map.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Me.grdPristigliVI_map.DisplayLayout.Override.RowAppearance = Appearance17
        Me.grdPristigliVI_map.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.Color.SkyBlue
        Me.grdPristigliVI_map.DisplayLayout.Override.SummaryFooterAppearance = Appearance18
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grdPristigliVI_map.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.grdPristigliVI_map.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.grdPristigliVI_map.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.grdPristigliVI_map.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.grdPristigliVI_map.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        resources.ApplyResources(Me.grdPristigliVI_map, "grdPristigliVI_map")
        Me.grdPristigliVI_map.Name = "grdPristigliVI_map"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.close_32x32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'txttzrazi
        '
        resources.ApplyResources(Me.txttzrazi, "txttzrazi")
        Me.txttzrazi.Name = "txttzrazi"
        '
        'UltraLabel5
        '
        resources.ApplyResources(Appearance6, "Appearance19")
        Me.UltraLabel5.Appearance = Appearance6
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        '
        'num_udiJMJ
        '
        resources.ApplyResources(Me.num_udiJMJ, "num_udiJMJ")
        Me.num_udiJMJ.MaskInput = "{double:9.4}"
        Me.num_udiJMJ.Name = "num_udiJMJ"
        Me.num_udiJMJ.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        '
        'UltraLabel7
        '
        resources.ApplyResources(Appearance20, "Appearance20")
        Me.UltraLabel7.Appearance = Appearance20
        resources.ApplyResources(Me.UltraLabel7, "UltraLabel7")
        Me.UltraLabel7.Name = "UltraLabel7"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Image = My.Resources.Resources.recycle_preferences
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmPristigliPodaciVI_map
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.num_udiJMJ)
        Me.Controls.Add(Me.UltraLabel7)
        Me.Controls.Add(Me.UltraLabel5)
        Me.Controls.Add(Me.txttzrazi)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPristigliPodaciVI_map"
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.num_udio_partner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNaziv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPartner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSifra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPristigliVI_map, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txttzrazi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_udiJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtNaziv As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtPartner As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSifra As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents num_udio_partner As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtJMJ As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txttzrazi As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents num_udiJMJ As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents grdPristigliVI_map As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Private WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel

End Class
