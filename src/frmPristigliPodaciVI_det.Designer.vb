<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPristigliPodaciVI_det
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPristigliPodaciVI_det))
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
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
    Me.dt_datum = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
    Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
    Me.txtxDokBroj = New Infragistics.Win.UltraWinEditors.UltraTextEditor
    Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
    Me.txtPartner = New Infragistics.Win.UltraWinEditors.UltraTextEditor
    Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
    Me.txtMT = New Infragistics.Win.UltraWinEditors.UltraTextEditor
    Me.grdPristigliVI_det = New Infragistics.Win.UltraWinGrid.UltraGrid
    Me.btnOdustani = New System.Windows.Forms.Button
    Me.prog = New System.Windows.Forms.ProgressBar
    Me.GroupBox1.SuspendLayout()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    CType(Me.dt_datum, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtxDokBroj, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPartner, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMT, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdPristigliVI_det, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.SplitContainer1.Panel1.Controls.Add(Me.dt_datum)
    Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel4)
    Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel3)
    Me.SplitContainer1.Panel1.Controls.Add(Me.txtxDokBroj)
    Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel2)
    Me.SplitContainer1.Panel1.Controls.Add(Me.txtPartner)
    Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel1)
    Me.SplitContainer1.Panel1.Controls.Add(Me.txtMT)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.grdPristigliVI_det)
    '
    'dt_datum
    '
    resources.ApplyResources(Me.dt_datum, "dt_datum")
    Me.dt_datum.Name = "dt_datum"
    '
    'UltraLabel4
    '
    resources.ApplyResources(Appearance1, "Appearance1")
    Me.UltraLabel4.Appearance = Appearance1
    resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
    Me.UltraLabel4.Name = "UltraLabel4"
    '
    'UltraLabel3
    '
    resources.ApplyResources(Appearance2, "Appearance2")
    Me.UltraLabel3.Appearance = Appearance2
    resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
    Me.UltraLabel3.Name = "UltraLabel3"
    '
    'txtxDokBroj
    '
    resources.ApplyResources(Me.txtxDokBroj, "txtxDokBroj")
    Me.txtxDokBroj.Name = "txtxDokBroj"
    '
    'UltraLabel2
    '
    resources.ApplyResources(Appearance3, "Appearance3")
    Me.UltraLabel2.Appearance = Appearance3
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
    resources.ApplyResources(Appearance4, "Appearance4")
    Me.UltraLabel1.Appearance = Appearance4
    resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
    Me.UltraLabel1.Name = "UltraLabel1"
    '
    'txtMT
    '
    resources.ApplyResources(Me.txtMT, "txtMT")
    Me.txtMT.Name = "txtMT"
    '
    'grdPristigliVI_det
    '
    Appearance5.BackColor = System.Drawing.SystemColors.Window
    Appearance5.BorderColor = System.Drawing.SystemColors.InactiveCaption
    Me.grdPristigliVI_det.DisplayLayout.Appearance = Appearance5
    Me.grdPristigliVI_det.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.grdPristigliVI_det.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
    Appearance6.BorderColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI_det.DisplayLayout.GroupByBox.Appearance = Appearance6
    Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
    Me.grdPristigliVI_det.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
    Me.grdPristigliVI_det.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.grdPristigliVI_det.DisplayLayout.GroupByBox.Hidden = True
    Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance8.BackColor2 = System.Drawing.SystemColors.Control
    Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
    Me.grdPristigliVI_det.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
    Me.grdPristigliVI_det.DisplayLayout.MaxColScrollRegions = 1
    Me.grdPristigliVI_det.DisplayLayout.MaxRowScrollRegions = 1
    Appearance9.BackColor = System.Drawing.SystemColors.Window
    Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.grdPristigliVI_det.DisplayLayout.Override.ActiveCellAppearance = Appearance9
    Appearance10.BackColor = System.Drawing.SystemColors.Highlight
    Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
    Me.grdPristigliVI_det.DisplayLayout.Override.ActiveRowAppearance = Appearance10
    Me.grdPristigliVI_det.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
    Me.grdPristigliVI_det.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
    Appearance11.BackColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI_det.DisplayLayout.Override.CardAreaAppearance = Appearance11
    Appearance12.BorderColor = System.Drawing.Color.Silver
    Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
    Me.grdPristigliVI_det.DisplayLayout.Override.CellAppearance = Appearance12
    Me.grdPristigliVI_det.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    Me.grdPristigliVI_det.DisplayLayout.Override.CellPadding = 0
    Appearance13.BackColor = System.Drawing.SystemColors.Control
    Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
    Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance13.BorderColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI_det.DisplayLayout.Override.GroupByRowAppearance = Appearance13
    resources.ApplyResources(Appearance14, "Appearance14")
    Me.grdPristigliVI_det.DisplayLayout.Override.HeaderAppearance = Appearance14
    Me.grdPristigliVI_det.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.grdPristigliVI_det.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Appearance15.BackColor = System.Drawing.SystemColors.Window
    Appearance15.BorderColor = System.Drawing.Color.Silver
    Me.grdPristigliVI_det.DisplayLayout.Override.RowAppearance = Appearance15
    Me.grdPristigliVI_det.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
    Appearance16.BackColor = System.Drawing.Color.SkyBlue
    Me.grdPristigliVI_det.DisplayLayout.Override.SummaryFooterAppearance = Appearance16
    Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
    Me.grdPristigliVI_det.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
    Me.grdPristigliVI_det.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.grdPristigliVI_det.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.grdPristigliVI_det.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
    Me.grdPristigliVI_det.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    resources.ApplyResources(Me.grdPristigliVI_det, "grdPristigliVI_det")
    Me.grdPristigliVI_det.Name = "grdPristigliVI_det"
    '
    'btnOdustani
    '
    Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
    Me.btnOdustani.Image = My.Resources.close_32x32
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
    'frmPristigliPodaciVI_det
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
    Me.Name = "frmPristigliPodaciVI_det"
    Me.GroupBox1.ResumeLayout(False)
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel1.PerformLayout()
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    Me.SplitContainer1.ResumeLayout(False)
    CType(Me.dt_datum, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtxDokBroj, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPartner, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMT, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdPristigliVI_det, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents BtnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnOdustani As System.Windows.Forms.Button
  Friend WithEvents prog As System.Windows.Forms.ProgressBar
  Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
  Friend WithEvents dt_datum As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
  Friend WithEvents txtxDokBroj As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents txtPartner As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Friend WithEvents txtMT As Infragistics.Win.UltraWinEditors.UltraTextEditor
  Private WithEvents grdPristigliVI_det As Infragistics.Win.UltraWinGrid.UltraGrid
  Private WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
  Private WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
  Private WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
  Private WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
End Class
