' Lets the user choose a cost centre, a product group, a date range that defaults to the current
' month, and up to seven time-of-day intervals, then turns the data bound to grid dg1 and the
' picture in ChartControl1 into a printable Crystal report. The Load handler fills both combo
' boxes from the database, each with an extra "all" row, and sets the dates. The chkPeriod
' handlers keep the ticked intervals a run starting at interval 1, which the print handler relies
' on when it lists them. Printing exports the chart to a JPEG file, reads it back as bytes into a
' one-row table for the subreport, binds dg1's data as the main source, sets captions, company
' details and filters as parameters, and opens frmCR. Most of the remaining handlers turn Enter
' into Tab so the form can be filled from the keyboard.
Imports System.Data
Imports System.Windows.Forms
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmPregledBrojaIzdanihRacuna

    ''' <summary>
    ''' Runs after InitializeComponent so the controls already exist when the colour from
    ''' postavi_boje is applied. The localizer is assigned through the DevExpress Localizer type
    ''' itself, so the setting is shared and reaches DevExpress editors outside this form too. The
    ''' btnPrikazi click handler is attached here in code rather than through a Handles clause.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        'Add any initialization after the InitializeComponent() call.
        AddHandler btnPrikazi.Click, AddressOf btnPrikazi_Click
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub frmPregledBrojaIzdanihRacuna_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temp As DataTable

        ' UNION adds a synthetic row with MT 0, labelled as all cost centres. UNION drops
        ' duplicates, so that row appears once even though the second SELECT yields it for every
        ' active MT. It is missing entirely if no MT row has Aktivan=1. The Aktivan filter applies
        ' only to the synthetic row, so inactive cost centres still appear in the list. Ordering
        ' by MT puts the 0 row ahead of any positive code.
        temp = SelectResult("SELECT MT, NazivMT from MT UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = temp
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the per-user VB settings store. With no stored value
        ' the default "0" selects the all row. A stored "12" is turned by Val into 12 and by CLng
        ' into a Long that matches an MT value of 12.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The range covers the whole current month: the start is day 1 and the end uses
        ' DaysInMonth, so in a leap-year February it runs from the 1st to the 29th. Both values
        ' carry a time of 00:00.
        dtpOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDo.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))


        ' Follows the cost-centre pattern: the synthetic row with ID -1 stands for all product
        ' groups and sorts ahead of non-negative IDs, so index 0 selects it. That row is produced
        ' FROM Odjeli, so an empty Odjeli table yields no rows at all. That is the case the Else
        ' branch reports before disabling the box.
        cboOdjeli.DataSource = SelectResult("Select ID, Naziv from Odjeli UNION Select -1 as ID, 'SVE GRUPE PROIZVODA' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedIndex = 0
            cboOdjeli.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3446, "Unesite odjele!"), MLString.ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
   
    ''' <summary>
    ''' Renders the chart into an in-memory stream in the requested format and decodes it back into
    ''' an Image. The Finally block disposes the stream whether export or decoding succeeds or
    ''' throws, and any exception passes on to the caller.
    ''' </summary>
    Private Function GetChartImage(ByVal Chart As DevExpress.XtraCharts.ChartControl, ByVal Format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Image
        Dim result As System.Drawing.Image = Nothing
        Dim MemoryStream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Try
            Chart.ExportToImage(MemoryStream, Format)
            result = System.Drawing.Image.FromStream(MemoryStream)
        Finally
            MemoryStream.Dispose()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds and shows the printed report from the current screen state: it uses whatever table
    ''' dg1 is bound to and the chart as currently drawn, so both must already be filled. Any
    ''' failure after the first Try block is shown in a message box. poruka_radim is called with
    ''' True on both the success and the error path.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim is called with False here and with True once the report is shown or has
            ' failed, so the two calls bracket the work. DoEvents lets the form process pending
            ' messages before the export starts. Errors in this block are ignored so printing
            ' still goes ahead.
            poruka_radim(False, "", "")


            Application.DoEvents()
        Catch ex As Exception
           
        End Try

        Try
            ' The chart is written to a fixed file name, so each print overwrites the previous
            ' image. The file is then read back because the subreport receives the picture as a
            ' byte-array column rather than as a path.
            ChartControl1.ExportToImage(mSmartOfficeTalvenor & "\Graf1.Jpg", System.Drawing.Imaging.ImageFormat.Jpeg)

            Dim dt As New DataTable
            ' A single column of type Byte[] holds the raw JPEG bytes. The table gets one row and
            ' becomes the subreport's data source.
            dt.Columns.Add("Graf", Type.GetType("System.Byte[]"))

            Dim dr As DataRow

            dr = dt.NewRow()
            Dim stream As FileStream = Nothing

            If File.Exists(mSmartOfficeTalvenor & "\Graf1.Jpg") Then
                stream = New FileStream(mSmartOfficeTalvenor & "\Graf1.Jpg", FileMode.Open)
            End If

            Dim reader As New BinaryReader(stream)

            Dim innerData(stream.Length) As Byte
            ' ReadBytes returns a new array of exactly the stream's length, which replaces the
            ' array declared above. Convert.ToInt32 throws OverflowException for a file longer
            ' than Int32.MaxValue bytes, and that ends in the Catch below.
            innerData = reader.ReadBytes(Convert.ToInt32(stream.Length))

            dr(0) = innerData
            dt.Rows.Add(dr)

            ' Closing the reader and the stream releases the file handle, so the next print can
            ' overwrite Graf1.Jpg.
            reader.Close()
            stream.Close()

            ' Builds the interval text for the report, one interval per line, separated by
            ' Chr(13). With interval 1 unticked, the whole day is printed as 00:00-23:59. With
            ' intervals 1 and 2 ticked at 08:00–12:00 and 16:00–20:00, the text is "08:00 -
            ' 12:00", a carriage return, then "16:00 - 20:00". Intervals 2 to 7 are appended only
            ' when ticked, and the checkbox handlers clear them whenever interval 1 is unticked.
            Dim sText As String = ""
            If chkPeriod1.Checked = False Then
                sText = "00:00-23:59"
            Else
                sText = Format(dtpOd1.Value, "HH:mm") & " - " & Format(dtpDo1.Value, "HH:mm")
            End If
            If chkPeriod2.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd2.Value, "HH:mm") & " - " & Format(dtpDo2.Value, "HH:mm")
            End If

            If chkPeriod3.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd3.Value, "HH:mm") & " - " & Format(dtpDo3.Value, "HH:mm")
            End If

            If chkPeriod4.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd4.Value, "HH:mm") & " - " & Format(dtpDo4.Value, "HH:mm")
            End If

            If chkPeriod5.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd5.Value, "HH:mm") & " - " & Format(dtpDo5.Value, "HH:mm")
            End If

            If chkPeriod6.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd6.Value, "HH:mm") & " - " & Format(dtpDo6.Value, "HH:mm")
            End If

            If chkPeriod7.Checked = True Then
                sText = sText & Chr(13) & Format(dtpOd7.Value, "HH:mm") & " - " & Format(dtpDo7.Value, "HH:mm")
            End If

            'Kreni u ispis
            Dim report As New rptPregledPoPeriodima
            ' The subreport name must match the one defined inside rptPregledPoPeriodima. The main
            ' report takes the grid's current data source directly, so its fields are filled from
            ' whatever columns that source exposes.
            report.Subreports("subrptPregledPoPeriodima").SetDataSource(dt)
            report.SetDataSource(dg1.DataSource)

            ' The viewer on frmCR gets the report before the parameters are filled, and every
            ' parameter is set before frmCR is shown. Parameter names have to exist in the report
            ' definition; otherwise SetParameterValue raises an exception that lands in the Catch
            ' below.
            frmCR.CrystalReportViewer1.ReportSource = report

            ' Report captions are fetched from MLString.ml_string by number, with the Croatian
            ' wording passed as the second argument.
            report.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            report.SetParameterValue("mIntervali", MLString.ml_string(6486, "Intervali:"))
            report.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
            report.SetParameterValue("mVremenskiInterval", MLString.ml_string(6487, "Vremenski interval"))
            report.SetParameterValue("mBrojRacuna", MLString.ml_string(2162, "Broj računa"))
            report.SetParameterValue("mIznosRacuna", MLString.ml_string(2195, "Iznos računa"))
            report.SetParameterValue("mBrStavaka", MLString.ml_string(6488, "Br.stavaka"))
            report.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))

            report.SetParameterValue("NaslovDokumenta", MLString.ml_string(6489, "PREGLED REALIZACIJE PO PERIODU"))

            ' Company name, address, phone, fax, account and OIB come from the program's shared
            ' variables. Note that the OIB value goes into the parameter called MB.
            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)


            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("MB", mOIB)


            report.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            report.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))


            ' MT receives the displayed text of the combo box rather than its code, so choosing
            ' the synthetic row prints its all-cost-centres label. The date parameters are the raw
            ' picker values, including their time part.
            report.SetParameterValue("MT", cboMT.Text)
            report.SetParameterValue("DatumOd", dtpOd.Value)
            report.SetParameterValue("DatumDo", dtpDo.Value)

            report.SetParameterValue("Intervali", sText)
            ' Footer line, separated by commas: a fixed label from ml_string, then the application
            ' version as major.minor.build, the machine name, the user name, and the current time
            ' as dd.MM.yyyy HH:mm:ss. A version 5.2.100 appears as 5.2.100.
            report.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))


            ' frmCR is shown modelessly and maximized, so this handler returns while the preview
            ' stays open.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Called with True here as well, so the bracket opened by the first call closes on the
            ' error path before the exception text is shown.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            
        End Try

    End Sub

    ''' <summary>
    ''' Together the seven chkPeriod handlers keep the ticked intervals a run starting at 1:
    ''' unticking interval k clears every interval above it, and ticking k ticks every interval
    ''' below it. Each programmatic change raises that box's own CheckedChanged, so the clearing
    ''' cascades upward. With 1 to 5 ticked, unticking 3 clears 4 and 5 and leaves 1 and 2.
    ''' Unticking interval 1 clears the rest, which the print handler then reports as the whole day.
    ''' </summary>
    Private Sub chkPeriod1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod1.CheckedChanged
        If Not chkPeriod1.Checked Then
            chkPeriod2.Checked = False
            chkPeriod3.Checked = False
            chkPeriod4.Checked = False
            chkPeriod5.Checked = False
            chkPeriod6.Checked = False
            chkPeriod7.Checked = False

        Else

        End If
    End Sub

    Private Sub chkPeriod2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod2.CheckedChanged
        If Not chkPeriod2.Checked Then
            chkPeriod3.Checked = False
            chkPeriod4.Checked = False
            chkPeriod5.Checked = False
            chkPeriod6.Checked = False
            chkPeriod7.Checked = False
        Else
            ' Ticking interval 2 requires interval 1, because the print handler lists interval 1
            ' first and treats an unticked interval 1 as the whole day.
            chkPeriod1.Checked = True
        End If
    End Sub

    Private Sub chkPeriod3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod3.CheckedChanged
        If Not chkPeriod3.Checked Then
            chkPeriod4.Checked = False
            chkPeriod5.Checked = False
            chkPeriod6.Checked = False
            chkPeriod7.Checked = False
        Else
            ' Setting boxes 1 and 2 raises their handlers too, but those only tick lower boxes
            ' that are already ticked. The cascade therefore stops without further change events.
            chkPeriod1.Checked = True
            chkPeriod2.Checked = True
        End If
    End Sub

    Private Sub chkPeriod4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod4.CheckedChanged
        If Not chkPeriod4.Checked Then
            chkPeriod5.Checked = False
            chkPeriod6.Checked = False
            chkPeriod7.Checked = False
        Else
            chkPeriod1.Checked = True
            chkPeriod2.Checked = True
            chkPeriod3.Checked = True
        End If
    End Sub

    Private Sub chkPeriod5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod5.CheckedChanged
        If Not chkPeriod5.Checked Then
            chkPeriod6.Checked = False
            chkPeriod7.Checked = False
        Else
            chkPeriod1.Checked = True
            chkPeriod2.Checked = True
            chkPeriod3.Checked = True
            chkPeriod4.Checked = True
        End If
    End Sub

    Private Sub chkPeriod6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod6.CheckedChanged
        If Not chkPeriod6.Checked Then
            chkPeriod7.Checked = False
        Else
            chkPeriod1.Checked = True
            chkPeriod2.Checked = True
            chkPeriod3.Checked = True
            chkPeriod4.Checked = True
            chkPeriod5.Checked = True
        End If
    End Sub

    Private Sub chkPeriod7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeriod7.CheckedChanged
        ' Interval 7 is the last one, so unticking it clears nothing.
        If Not chkPeriod7.Checked Then

        Else
            chkPeriod1.Checked = True
            chkPeriod2.Checked = True
            chkPeriod3.Checked = True
            chkPeriod4.Checked = True
            chkPeriod5.Checked = True
            chkPeriod6.Checked = True
        End If
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' SendKeys queues a Tab keystroke, so Enter moves focus to the next control in tab order. The
    ''' Enter key is not marked handled, so the combo box still receives it. The same pattern is
    ''' repeated for the other combo box, the date pickers and the checkboxes below.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus

    End Sub

    Private Sub cboOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboOdjeli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboOdjeli.KeyPress

    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    Private Sub dtpOd1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd1.GotFocus

    End Sub

    ''' <summary>
    ''' For the interval pickers, Enter advances from a start time to whatever control follows in
    ''' the tab order, as set in the designer.
    ''' </summary>
    Private Sub dtpOd1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd1.LostFocus

    End Sub

    Private Sub dtpOd1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd1.ValueChanged

    End Sub

    Private Sub dtpOd2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd2.GotFocus

    End Sub

    Private Sub dtpOd2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd2.LostFocus

    End Sub

    Private Sub dtpOd2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd2.ValueChanged

    End Sub

    Private Sub dtpOd3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd3.GotFocus

    End Sub

    Private Sub dtpOd3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd3.LostFocus

    End Sub

    Private Sub dtpOd3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd3.ValueChanged

    End Sub

    Private Sub dtpOd4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd4.GotFocus

    End Sub

    Private Sub dtpOd4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd4.LostFocus

    End Sub

    Private Sub dtpOd4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd4.ValueChanged

    End Sub

    Private Sub dtpOd5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd5.GotFocus

    End Sub

    Private Sub dtpOd5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd5.LostFocus

    End Sub

    Private Sub dtpOd5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd5.ValueChanged

    End Sub

    Private Sub dtpOd6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd6.GotFocus

    End Sub

    Private Sub dtpOd6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd6.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd6.LostFocus

    End Sub

    Private Sub dtpOd6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd6.ValueChanged

    End Sub
    Private Sub dtpOd7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd7.GotFocus

    End Sub

    Private Sub dtpOd7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd7.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpOd7.LostFocus

    End Sub

    Private Sub dtpOd7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd7.ValueChanged

    End Sub

    Private Sub dtpDo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo1.GotFocus

    End Sub

    Private Sub dtpDo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo1.LostFocus

    End Sub

    Private Sub dtpDo1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo1.ValueChanged

    End Sub

    Private Sub dtpDo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo2.GotFocus

    End Sub

    Private Sub dtpDo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo2.LostFocus

    End Sub

    Private Sub dtpDo2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo2.ValueChanged

    End Sub

    Private Sub dtpDo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo3.GotFocus

    End Sub

    Private Sub dtpDo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo3.LostFocus

    End Sub

    Private Sub dtpDo3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo3.ValueChanged

    End Sub

    Private Sub dtpDo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo4.GotFocus

    End Sub

    Private Sub dtpDo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo4.LostFocus

    End Sub

    Private Sub dtpDo4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo4.ValueChanged

    End Sub

    Private Sub dtpDo5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo5.GotFocus

    End Sub

    Private Sub dtpDo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo5.LostFocus

    End Sub

    Private Sub dtpDo5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo5.ValueChanged

    End Sub

    Private Sub dtpDo6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo6.GotFocus

    End Sub

    Private Sub dtpDo6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo6.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo6.LostFocus

    End Sub

    Private Sub dtpDo6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo6.ValueChanged

    End Sub

    Private Sub dtpDo7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo7.GotFocus

    End Sub

    Private Sub dtpDo7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo7.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDo7.LostFocus

    End Sub

    Private Sub dtpDo7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo7.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter-to-Tab for the main date range pickers, whose values become the DatumOd and DatumDo
    ''' report parameters.
    ''' </summary>
    Private Sub dtpOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpOd.ValueChanged

    End Sub

    Private Sub dtpDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter-to-Tab for interval checkbox 1; the handlers for boxes 2 to 7 below repeat it.
    ''' </summary>
    Private Sub chkPeriod1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod3.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod4.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod5.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod6.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkPeriod7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkPeriod7.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Switches the given series to a pie view through ChangeView.
    ''' </summary>
    Private Sub ToBars(ByVal series As DevExpress.XtraCharts.SeriesBase)
        series.ChangeView(DevExpress.XtraCharts.ViewType.Pie)
    End Sub

    ''' <summary>
    ''' Cycles the "Iznos" series through a fixed list of chart types, using the button's Tag as a
    ''' counter across clicks. If the chart has no series of that name, nothing happens. Tag is an
    ''' Object, so the comparison and the increment rely on late binding.
    ''' </summary>
    Private Sub btnIzgledGrafa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIzgledGrafa.Click

        Dim s As DevExpress.XtraCharts.Series = ChartControl1.GetSeriesByName("Iznos")
        If (s Is Nothing) Then
            Return
        End If
        ' Trace from a Tag of 0: clicks give 1, 2 and so on up to 10. The reset then turns 10 into
        ' 0 and the increment makes the next click 1 again, so the views repeat from StepArea.
        If btnIzgledGrafa.Tag = 10 Then btnIzgledGrafa.Tag = 0
        btnIzgledGrafa.Tag += 1
        Select Case btnIzgledGrafa.Tag
            Case 0
                s.ChangeView(DevExpress.XtraCharts.ViewType.Bar)
            Case 1
                s.ChangeView(DevExpress.XtraCharts.ViewType.StepArea)
            Case 2
                s.ChangeView(DevExpress.XtraCharts.ViewType.Point)
            Case 3
                s.ChangeView(DevExpress.XtraCharts.ViewType.SideBySideRangeBar)
            Case 4
                s.ChangeView(DevExpress.XtraCharts.ViewType.Doughnut)
            Case 5
                s.ChangeView(DevExpress.XtraCharts.ViewType.Funnel3D)
            Case 6
                s.ChangeView(DevExpress.XtraCharts.ViewType.FullStackedSplineArea)
            Case 7
                s.ChangeView(DevExpress.XtraCharts.ViewType.FullStackedBar)
            Case 8
                s.ChangeView(DevExpress.XtraCharts.ViewType.StepLine)
            Case 9
                s.ChangeView(DevExpress.XtraCharts.ViewType.Pie)
            Case 10
                s.ChangeView(DevExpress.XtraCharts.ViewType.CandleStick)
        End Select

    End Sub


    Private Sub chkGrupirajDane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrupirajDane.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enter-to-Tab for the day-grouping checkbox.
    ''' </summary>
    Private Sub chkGrupirajDane_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkGrupirajDane.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub chkGrupirajSate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrupirajSate.CheckedChanged

    End Sub

    ''' <summary>
    ''' Enter-to-Tab for the hour-grouping checkbox, the last control wired this way.
    ''' </summary>
    Private Sub chkGrupirajSate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkGrupirajSate.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

End Class
