' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms.CrystalReportViewer).
' It shows the report handed to ReportSource: parameter values as text and each table in a grid, with
' buttons to print and to export the report's text. Written for this project; not the maker's code.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private mReportSource As Object
        Private ReadOnly mTools As New ToolStrip()
        Private ReadOnly mText As New TextBox()
        Private ReadOnly mTabs As New TabControl()

        Public Sub New()
            mTools.Items.Add("Print", Nothing, AddressOf PrintClicked)
            mTools.Items.Add("Export", Nothing, AddressOf ExportClicked)
            mText.Multiline = True
            mText.ReadOnly = True
            mText.ScrollBars = ScrollBars.Vertical
            mText.Dock = DockStyle.Top
            mText.Height = 120
            mTabs.Dock = DockStyle.Fill
            Controls.Add(mTabs)
            Controls.Add(mText)
            Controls.Add(mTools)
        End Sub

        ''' <summary>The report to show (a ReportDocument, or an ICachedReport that makes one).</summary>
        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                Dim cached As CrystalDecisions.ReportSource.ICachedReport = TryCast(value, CrystalDecisions.ReportSource.ICachedReport)
                If cached IsNot Nothing Then value = cached.CreateReport()
                mReportSource = value
                ' Parameters are set after ReportSource, so the report is shown once the caller is done.
                If Visible AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ShowReport))
            End Set
        End Property

        Public Property ActiveViewIndex As Integer
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Private ReadOnly Property Report As ReportDocument
            Get
                Return TryCast(mReportSource, ReportDocument)
            End Get
        End Property

        ' The first report is shown when the viewer appears.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then ShowReport()
        End Sub

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            ' Under Mono a page taken out while selected leaves the index past the pages until it is
            ' moved, and a paint then fails: they are taken out with none selected.
            mTabs.SelectedIndex = -1
            ' Under Mono the pages can't be removed while one of their grids has the focus.
            If mTabs.ContainsFocus Then mText.Focus()
            mTabs.TabPages.Clear()
            mText.Clear()
            Dim rpt As ReportDocument = Report
            If rpt Is Nothing Then Return
            Dim lines As New List(Of String)
            AddReport(rpt, lines, "")
            mText.Lines = lines.ToArray()
        End Sub

        Private Sub AddReport(ByVal rpt As ReportDocument, ByVal lines As List(Of String), ByVal prefix As String)
            lines.Add(prefix & rpt.Name)
            For Each p As ParameterFieldDefinition In rpt.DataDefinition.ParameterFields
                lines.Add(prefix & "  " & p.Name & ": " & ReportDocument.FormatValue(p.CurrentValue))
            Next
            For Each t As DataTable In rpt.Tables
                Dim page As New TabPage(If(prefix = "", "", rpt.Name & " / ") & t.TableName)
                Dim grid As New DataGridView()
                grid.Dock = DockStyle.Fill
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.AllowUserToDeleteRows = False
                grid.DataSource = t
                page.Controls.Add(grid)
                mTabs.TabPages.Add(page)
            Next
            For Each s As ReportDocument In rpt.Subreports
                AddReport(s, lines, prefix & "  ")
            Next
        End Sub

        Private Sub PrintClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim rpt As ReportDocument = Report
            If rpt Is Nothing Then Return
            Using dlg As New PrintDialog()
                dlg.UseEXDialog = True
                If Not String.IsNullOrEmpty(rpt.PrintOptions.PrinterName) Then dlg.PrinterSettings.PrinterName = rpt.PrintOptions.PrinterName
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                rpt.PrintOptions.PrinterName = dlg.PrinterSettings.PrinterName
                rpt.PrintToPrinter(dlg.PrinterSettings.Copies, dlg.PrinterSettings.Collate, 0, 0)
            End Using
        End Sub

        Private Sub ExportClicked(ByVal sender As Object, ByVal e As EventArgs)
            Dim rpt As ReportDocument = Report
            If rpt Is Nothing Then Return
            Using dlg As New SaveFileDialog()
                dlg.FileName = rpt.Name & ".txt"
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                rpt.ExportToDisk(ExportFormatType.Text, dlg.FileName)
            End Using
        End Sub
    End Class

End Namespace
