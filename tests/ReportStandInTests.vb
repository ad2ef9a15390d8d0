Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>The Crystal Reports and Infragistics stand-ins: a report's export and the grid's layout event.</summary>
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
End Class
