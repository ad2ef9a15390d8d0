Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>The Crystal Reports and Infragistics stand-ins: a report's export and the grid's layout event.</summary>
<RestoresProgramGlobals>
Public Class ReportStandInTests

    <Fact>
    Public Sub ReportExportsItsTableAndParameterValueToTheNamedFile()
        Dim table As New DataTable("Artikli")
        table.Columns.Add("Naziv", GetType(String))
        table.Columns.Add("Kolicina", GetType(Integer))
        table.Rows.Add("Sok od jabuke", 12)
        table.Rows.Add("Kava", 3)
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
        Try
            Using rpt As New ReportDocument()
                rpt.SetDataSource(table)
                rpt.SetParameterValue("NaslovDokumenta", "MINIMALNE KOLIČINE")
                ' The export as frmCR sends a report by e-mail.
                Dim dest As New DiskFileDestinationOptions()
                dest.DiskFileName = file
                With rpt.ExportOptions
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = dest
                    .FormatOptions = New PdfRtfWordFormatOptions()
                End With
                rpt.Export()
            End Using
            Dim text As String = IO.File.ReadAllText(file)
            Assert.Contains("NaslovDokumenta = MINIMALNE KOLIČINE", text)
            Assert.Contains("Naziv" & vbTab & "Kolicina", text)
            Assert.Contains("Sok od jabuke" & vbTab & "12", text)
            Assert.Contains("Kava" & vbTab & "3", text)
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub GridBoundToTableRaisesInitializeLayoutAndShowsItsRows()
        Dim table As New DataTable()
        table.Columns.Add("sifra", GetType(String))
        table.Columns.Add("naziv", GetType(String))
        table.Rows.Add("001", "Kruh")
        table.Rows.Add("002", "Mlijeko")
        Using form As New Form(), grid As New UltraGrid()
            form.Controls.Add(grid)
            form.Show()
            Dim layouts As Integer = 0
            AddHandler grid.InitializeLayout,
                Sub(sender, e)
                    layouts += 1
                    e.Layout.Bands(0).Columns("naziv").Header.Caption = "Naziv artikla"
                    e.Layout.Bands(0).Columns("sifra").Hidden = True
                End Sub
            grid.DataSource = table
            Application.DoEvents()

            Assert.Equal(1, layouts)
            Assert.Equal(2, grid.Rows.Count)
            Assert.Equal("Mlijeko", grid.Rows(1).Cells("naziv").Value)
            Dim shown As DataGridView = grid
            Assert.Equal("Naziv artikla", shown.Columns("naziv").HeaderText)
            Assert.False(shown.Columns("sifra").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SecondReportWhileTheGridHasTheFocusListsItsTableAndParameters()
        Dim prvi As New DataTable("Prvi")
        prvi.Columns.Add("jutro", GetType(Decimal))
        prvi.Rows.Add(10D)
        Dim drugi As New DataTable("Drugi")
        drugi.Columns.Add("dan", GetType(Decimal))
        drugi.Rows.Add(20D)
        Using form As New Form(), viewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            viewer.Dock = DockStyle.Fill
            form.Controls.Add(viewer)
            ' As frmPregled_jutrodannoc prints into the shared frmCR: ReportSource first, then the
            ' parameters, then Show, which is nothing new once the window is open.
            Dim ispis = Sub(t As DataTable, mt As String)
                            Dim rpt As New ReportDocument()
                            rpt.SetDataSource(t)
                            viewer.ReportSource = rpt
                            rpt.SetParameterValue("MT", mt)
                            form.Show()
                        End Sub
            Dim prvo As Ishod = Ishod.Prati(Sub() ispis(prvi, "MT 1"))
            Dim tabovi As TabControl = viewer.Controls.OfType(Of TabControl)().Single()
            Dim tekst As TextBox = viewer.Controls.OfType(Of TextBox)().Single()
            Dim grid As DataGridView = tabovi.TabPages(0).Controls.OfType(Of DataGridView)().Single()
            grid.Focus()
            Assert.True(grid.Focused)

            Dim drugo As Ishod = Ishod.Prati(Sub() ispis(drugi, "MT 2"))

            Assert.Empty(prvo.Greske)
            Assert.Empty(drugo.Greske)
            Assert.Equal("Drugi", tabovi.TabPages.Cast(Of TabPage)().Single().Text)
            Assert.Contains("  MT: MT 2", tekst.Lines)
        End Using
    End Sub

    <Fact>
    Public Sub ShorterReportIntoTheShownViewerWithALaterPageSelectedAndTheStartsMessageFilter()
        SmartOffice.MonoKontrole.Ukljuci()
        Dim ispis = Function(nazivi As String())
                        Dim podaci As New DataSet()
                        For Each naziv As String In nazivi
                            podaci.Tables.Add(naziv).Columns.Add("kolicina", GetType(Decimal))
                        Next
                        Dim rpt As New ReportDocument()
                        rpt.SetDataSource(podaci)
                        Return rpt
                    End Function
        Using form As New Form(), viewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            viewer.Dock = DockStyle.Fill
            form.Controls.Add(viewer)
            viewer.ReportSource = ispis({"Stanje", "Ulaz", "Izlaz"})
            form.Show()
            Dim tabovi As TabControl = viewer.Controls.OfType(Of TabControl)().Single()
            tabovi.SelectedIndex = 2
            ' The tabs paint while the viewer takes their pages out, as they may when the window is busy.
            AddHandler tabovi.ControlRemoved, Sub()
                                                  tabovi.Invalidate()
                                                  Application.DoEvents()
                                              End Sub

            ' An error of the control's own paint goes to Application.ThreadException (here: Prati's
            ' list); in the program it ends the program.
            Dim drugo As Ishod = Ishod.Prati(Sub() viewer.ReportSource = ispis({"Vage"}))

            Assert.Empty(drugo.Greske)
            Assert.Equal("Vage", tabovi.SelectedTab.Text)
        End Using
    End Sub
End Class
