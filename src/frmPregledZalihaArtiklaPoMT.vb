' Shows one article's stock at every active MT as of a chosen cut-off date, and can print that
' table through a Crystal report. The article is chosen either by typing an EAN or, when the EAN
' box is empty, through the frmFindPLU lookup dialog. The chosen article ID is kept in
' nudIDArtikla: txtEAN_KeyDown and PostaviArtikl set it, and btnPrikazi_Click reads it.
' btnPrikazi_Click builds a DataTable and binds it to dgv. btnIspis_Click passes dgv.DataSource to
' the report, so the print output matches the table from the most recent display run.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Public Class frmPregledZalihaArtiklaPoMT

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledZalihaArtiklaPoMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults to the last second of the current month. For example, in a 31-day month
        ' DateSerial gives day 31, and " 23:59:59" is appended. The combined string is converted
        ' back to a Date when it is assigned to Value, so the current culture's date parsing
        ' applies.
        dtpDatum.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month)) & " 23:59:59"


        ' The progress bar is shown only while btnPrikazi_Click loops over the MT rows.
        prog.Visible = False

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Clears the code and name first, so a failed lookup does not leave a stale article on
            ' screen.
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    ' Doubling single quotes keeps a typed apostrophe inside the SQL string
                    ' literal.
                    Dim D As DataTable = modSmartOffice.SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If D.Rows.Count = 0 Then
                        D = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' Only the first matching EAN row is used. PostaviArtikl then fills the
                        ' name and type, and may replace txtEAN with the article's main EAN.
                        nudIDArtikla.Value = D.Rows(0).Item("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                        lblPLU.Text = nudIDArtikla.Value
                    End If

                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            Else
                ' With an empty EAN box, the lookup dialog returns the selection as text: a single
                ' ID, several comma-separated IDs, or an empty string.
                lblPLU.Text = frmFindPLU.FindPLU(2, 3, 9, 0, 96, 999, 999, 0, False, 999, Nothing)

                Dim dijelovi(0) As String
                dijelovi = Split(lblPLU.Text, ",")
                ' More than one part means several articles were picked. Only the label changes
                ' here; nudIDArtikla keeps whatever value it already had.
                If dijelovi.Count > 1 Then
                    lblNazivArtikla.Text = MLString.ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    ' An empty result resets the article to 0 without loading anything.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        ' The single ID text is converted implicitly to the control's numeric
                        ' value, and 0 stops before PostaviArtikl.
                        nudIDArtikla.Value = lblPLU.Text
                        If nudIDArtikla.Value = 0 Then Exit Sub
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Reads nudIDArtikla.Value instead of the ID parameter; both callers pass that same value. An
    ''' ID with no Artikli row makes Rows(0) throw, and the Catch shows the message.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try
            Dim D As DataTable = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = D.Rows(0).Item("Naziv")
            ' Vrsta 9 shows "T"; every other value shows "U".
            If D.Rows(0).Item("Vrsta") = 9 Then
                lblVrsta.Text = "T"
            Else
                lblVrsta.Text = "U"
            End If
            ' Picks the EAN flagged GlavniEAN and falls back to the first row. For rows A (not
            ' main) and B (main), B is shown; if neither is main, A is shown.
            Dim naso As Boolean = False
            Dim R As DataTable = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If R.Rows.Count > 0 Then
                For i As Integer = 0 To R.Rows.Count - 1
                    If R.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = R.Rows(i).Item("EAN")
                        naso = True
                        Exit For
                    Else
                        naso = False
                    End If
                Next
                If Not naso Then
                    txtEAN.Text = R.Rows(0).Item("EAN")
                End If
                ' Focus moves on only when the article has at least one EAN row.
                SendKeys.Send(vbTab)
            End If
            R = Nothing
        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' poruka_radim is called with False before the work and with True after it, on both the
        ' success and error paths. DoEvents lets the form repaint before the loop starts.
        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim cmdLager As New SqlClient.SqlCommand("", myConnection)
        cmdLager.CommandTimeout = 0

        Dim nc, saldo As Decimal
        Dim sqlLagerIzvjestaj As String = ""
        Dim drLagerIzvjestaj As DataTable = Nothing

        Dim zalihaKol As Decimal
        Dim zalihaIznos As Decimal

        Dim dtZ As New DataTable
        Dim dcMT As New DataColumn("MT", GetType(Int64))
        Dim dcNazivMT As New DataColumn("NazivMT", GetType(String))
        Dim dcNC As New DataColumn("NC", GetType(Decimal))
        Dim dcZaliha As New DataColumn("Zaliha", GetType(Decimal))
        Dim dcIznos As New DataColumn("Iznos", GetType(Decimal))

        Dim R As DataTable = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        Try
            ' prog.Value runs from 0 to Count-1 in the loop, then is reset to 0.
            prog.Maximum = R.Rows.Count
            prog.Value = 0
            prog.Visible = True

            dtZ.Columns.Add(dcMT)
            dtZ.Columns.Add(dcNazivMT)
            dtZ.Columns.Add(dcNC)
            dtZ.Columns.Add(dcZaliha)
            dtZ.Columns.Add(dcIznos)

            For i As Integer = 0 To R.Rows.Count - 1
                prog.Value = i
                Application.DoEvents()

                ' Runs one stock query per MT, passing the cut-off date as a "yyyy-MM-dd HH:mm:ss"
                ' string. Only the first returned row's Saldo and NC are used.
                drLagerIzvjestaj = modSmartOffice.mStanjeINCNaDanNEW(CInt(R.Rows(i).Item("MT")), CLng(nudIDArtikla.Value), Format(Me.dtpDatum.Value, "yyyy-MM-dd HH:mm:ss"), mStanjeArtikala)
                If Not IsNothing(drLagerIzvjestaj) Then
                    If drLagerIzvjestaj.Rows.Count > 0 Then
                        saldo = drLagerIzvjestaj.Rows(0).Item("Saldo")
                        nc = drLagerIzvjestaj.Rows(0).Item("NC")
                        ' Running totals. Example: MT 1 with saldo 10 and NC 2.5, plus MT 2 with
                        ' saldo 4 and NC 3, gives zalihaKol 14 and zalihaIznos 25 + 12 = 37.
                        zalihaKol += saldo
                        zalihaIznos += nc * saldo
                    Else
                        ' MTs with no stock data still get a row with zeros, so every active MT
                        ' appears in the grid.
                        saldo = 0
                        nc = 0
                    End If
                Else
                    saldo = 0
                    nc = 0

                End If


                Dim drNew As DataRow = dtZ.NewRow
                drNew("MT") = R.Rows(i).Item("MT")
                drNew("NazivMT") = R.Rows(i).Item("NazivMT")
                drNew("NC") = nc
                drNew("Zaliha") = saldo
                drNew("Iznos") = nc * saldo
                dtZ.Rows.Add(drNew)

            Next

            prog.Value = 0
            prog.Visible = False

            ' The table is bound only after the loop finishes, so the grid never shows a partial
            ' result.
            dgv.DataSource = dtZ
            ' Quantity is shown with three decimals and value with two, e.g. 14 becomes "14.000"
            ' and 37 becomes "37.00" (separators follow the current culture).
            lblUkZaliha.Text = Format(zalihaKol, "#,##0.000")
            lblUkupno.Text = Format(zalihaIznos, "#,##0.00")

            poruka_radim(True, "", "")
        Catch ex As Exception
            prog.Value = 0
            prog.Visible = False
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Errors from the busy indicator are ignored so that printing can still go ahead.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim R As New rptPregledZalihaArtiklaPoMT
            ' The report reads the table bound to dgv by the last display run.
            R.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = R

            R.SetParameterValue("NaslovDokumenta", MLString.ml_string(6735, "PREGLED ZALIHA ARTIKLA PO MJESTIMA TROŠKA"))
            R.SetParameterValue("mArtikl", MLString.ml_string(170, "Artikl:"))
            R.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            R.SetParameterValue("mMT", MLString.ml_string(58, "MT"))
            R.SetParameterValue("mNazivMT", MLString.ml_string(142, "Naziv MT"))
            R.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            R.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
            R.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            R.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))

            ' Company header fields come from shared variables, not from this form.
            R.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            R.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            R.SetParameterValue("Tel", mTelefon)
            R.SetParameterValue("Fax", mFax)
            R.SetParameterValue("Ziro", mZiro)
            R.SetParameterValue("OIB", mOIB)

            R.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            R.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            R.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            R.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            ' Date and article name are read from the controls now, so they can differ from the
            ' values used when the table was built.
            R.SetParameterValue("Datum", dtpDatum.Value)
            R.SetParameterValue("NazivArtikla", lblNazivArtikla.Text)
            ' The footer combines the application version, computer name, user name and the print
            ' time.
            R.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        ' Enter in the date picker moves focus to the next control, the same as Tab.
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to DevExpress editor messages
        ' across the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
