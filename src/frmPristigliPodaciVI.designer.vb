<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPristigliPodaciVI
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPristigliPodaciVI))
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.rbPreuzeti = New System.Windows.Forms.RadioButton
    Me.rbOdbijeni = New System.Windows.Forms.RadioButton
    Me.rbNovi = New System.Windows.Forms.RadioButton
    Me.grdPristigliVI = New Infragistics.Win.UltraWinGrid.UltraGrid
    Me.prog = New System.Windows.Forms.ProgressBar
    Me.btnOdustani = New System.Windows.Forms.Button
    Me.GroupBox1.SuspendLayout()
    Me.SplitContainer1.Panel1.SuspendLayout()
    Me.SplitContainer1.Panel2.SuspendLayout()
    Me.SplitContainer1.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    CType(Me.grdPristigliVI, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox4)
    '
    'SplitContainer1.Panel2
    '
    Me.SplitContainer1.Panel2.Controls.Add(Me.grdPristigliVI)
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.rbPreuzeti)
    Me.GroupBox4.Controls.Add(Me.rbOdbijeni)
    Me.GroupBox4.Controls.Add(Me.rbNovi)
    Me.GroupBox4.ForeColor = System.Drawing.Color.White
    resources.ApplyResources(Me.GroupBox4, "GroupBox4")
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.TabStop = False
    '
    'rbPreuzeti
    '
    resources.ApplyResources(Me.rbPreuzeti, "rbPreuzeti")
    Me.rbPreuzeti.Cursor = System.Windows.Forms.Cursors.Hand
    Me.rbPreuzeti.ForeColor = System.Drawing.Color.White
    Me.rbPreuzeti.Name = "rbPreuzeti"
    Me.rbPreuzeti.UseVisualStyleBackColor = True
    '
    'rbOdbijeni
    '
    resources.ApplyResources(Me.rbOdbijeni, "rbOdbijeni")
    Me.rbOdbijeni.Cursor = System.Windows.Forms.Cursors.Hand
    Me.rbOdbijeni.ForeColor = System.Drawing.Color.White
    Me.rbOdbijeni.Name = "rbOdbijeni"
    Me.rbOdbijeni.UseVisualStyleBackColor = True
    '
    'rbNovi
    '
    resources.ApplyResources(Me.rbNovi, "rbNovi")
    Me.rbNovi.Checked = True
    Me.rbNovi.Cursor = System.Windows.Forms.Cursors.Hand
    Me.rbNovi.ForeColor = System.Drawing.Color.White
    Me.rbNovi.Name = "rbNovi"
    Me.rbNovi.TabStop = True
    Me.rbNovi.UseVisualStyleBackColor = True
    '
    'grdPristigliVI
    '
    Appearance1.BackColor = System.Drawing.SystemColors.Window
    Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
    Me.grdPristigliVI.DisplayLayout.Appearance = Appearance1
    Me.grdPristigliVI.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.grdPristigliVI.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
    Appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder
    Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.[Vertical]
    Appearance7.BorderColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI.DisplayLayout.GroupByBox.Appearance = Appearance7
    Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
    Me.grdPristigliVI.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance8
    Me.grdPristigliVI.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
    Me.grdPristigliVI.DisplayLayout.GroupByBox.Hidden = True
    Appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight
    Appearance9.BackColor2 = System.Drawing.SystemColors.Control
    Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
    Me.grdPristigliVI.DisplayLayout.GroupByBox.PromptAppearance = Appearance9
    Me.grdPristigliVI.DisplayLayout.MaxColScrollRegions = 1
    Me.grdPristigliVI.DisplayLayout.MaxRowScrollRegions = 1
    Appearance13.BackColor = System.Drawing.SystemColors.Window
    Appearance13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.grdPristigliVI.DisplayLayout.Override.ActiveCellAppearance = Appearance13
    Appearance14.BackColor = System.Drawing.SystemColors.Highlight
    Appearance14.ForeColor = System.Drawing.SystemColors.HighlightText
    Me.grdPristigliVI.DisplayLayout.Override.ActiveRowAppearance = Appearance14
    Me.grdPristigliVI.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
    Me.grdPristigliVI.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
    Appearance11.BackColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI.DisplayLayout.Override.CardAreaAppearance = Appearance11
    Appearance12.BorderColor = System.Drawing.Color.Silver
    Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
    Me.grdPristigliVI.DisplayLayout.Override.CellAppearance = Appearance12
    Me.grdPristigliVI.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
    Me.grdPristigliVI.DisplayLayout.Override.CellPadding = 0
    Appearance10.BackColor = System.Drawing.SystemColors.Control
    Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
    Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
    Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
    Appearance10.BorderColor = System.Drawing.SystemColors.Window
    Me.grdPristigliVI.DisplayLayout.Override.GroupByRowAppearance = Appearance10
    resources.ApplyResources(Appearance2, "Appearance10")
    Me.grdPristigliVI.DisplayLayout.Override.HeaderAppearance = Appearance2
    Me.grdPristigliVI.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
    Me.grdPristigliVI.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    Appearance3.BackColor = System.Drawing.SystemColors.Window
    Appearance3.BorderColor = System.Drawing.Color.Silver
    Me.grdPristigliVI.DisplayLayout.Override.RowAppearance = Appearance3
    Me.grdPristigliVI.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
    Appearance4.BackColor = System.Drawing.Color.SkyBlue
    Me.grdPristigliVI.DisplayLayout.Override.SummaryFooterAppearance = Appearance4
    Appearance5.BackColor = System.Drawing.SystemColors.ControlLight
    Me.grdPristigliVI.DisplayLayout.Override.TemplateAddRowAppearance = Appearance5
    Me.grdPristigliVI.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
    Me.grdPristigliVI.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
    Me.grdPristigliVI.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
    Me.grdPristigliVI.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
    resources.ApplyResources(Me.grdPristigliVI, "grdPristigliVI")
    Me.grdPristigliVI.Name = "grdPristigliVI"
    '
    'prog
    '
    resources.ApplyResources(Me.prog, "prog")
    Me.prog.Name = "prog"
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
    'frmPristigliPodaciVI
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
    Me.Name = "frmPristigliPodaciVI"
    Me.GroupBox1.ResumeLayout(False)
    Me.SplitContainer1.Panel1.ResumeLayout(False)
    Me.SplitContainer1.Panel2.ResumeLayout(False)
    Me.SplitContainer1.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    CType(Me.grdPristigliVI, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GodinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPreuzeti As System.Windows.Forms.RadioButton
    Friend WithEvents rbOdbijeni As System.Windows.Forms.RadioButton
    Friend WithEvents rbNovi As System.Windows.Forms.RadioButton
    Private WithEvents grdPristigliVI As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
