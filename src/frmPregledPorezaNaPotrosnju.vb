' Shows consumption-tax (porez na potrošnju) totals for a chosen cost centre and date range,
' prints them, and produces the monthly tax form either as a report or as an XML file. Every
' filter change rebinds the grid to an empty table, so the user must press Prikaži again before
' printing. The summary printout and the legacy form read whatever the grid currently holds. The
' newer form and the XML export fetch their own data through DajPPPodatkeZa2015. Before that
' fetch, both check that the period is exactly one calendar month and that every affected cost
' centre has a municipality code.
Imports System.IO
Imports DevExpress.XtraEditors


Partial Public Class frmPregledPorezaNaPotrosnju

    Private Sub frmPregledPorezaNaPotrosnju_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The second SELECT adds a synthetic row with value -1, standing for all contract cost
        ' centres. It reads FROM MT, so it yields one row per MT row, and UNION collapses these to
        ' a single row. If the MT table is empty, the synthetic row does not appear either.
        ' Ordering by MT puts -1 ahead of any positive code.
        Dim dt_mt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 and UgovorPUPP=0 UNION SELECT -1 as MT, 'MJESTA TROŠKA S UGOVOROM' as NazivMT from MT order by MT", Nothing, True)

        cboMT.DataSource = dt_mt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Defaults to the current calendar month. In a 30-day month, DaysInMonth returns 30, so
        ' the range is the 1st to the 30th. This is the exact shape the form and XML checks
        ' demand.
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
        chkHotel.Checked = False
        ' The hotel checkbox is shown only when the stored setting equals "1". A missing setting
        ' falls back to "0" and keeps it hidden.
        If GetSetting("Bratenex", "OM", "HotelTuristSoft", "0") = "1" Then
            chkHotel.Visible = True
        Else
            chkHotel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Binds an empty table with the same seven columns the query result uses, so the grid keeps
    ''' its layout but has no rows. The printouts read the grid's data source and rows, so stale
    ''' totals cannot be printed after a filter changes.
    ''' </summary>
    Private Sub IsprazniGrid()
        Dim dt2 As New DataTable

        Dim s As New DataColumn("Naziv", GetType(String))
        Dim sn As New DataColumn("Stopa", GetType(Decimal))
        Dim jmjA As New DataColumn("Osnovica", GetType(Decimal))
        Dim jmjB As New DataColumn("Iznos", GetType(Decimal))
        Dim jmjC As New DataColumn("MT", GetType(Integer))
        Dim jmjD As New DataColumn("NazivMT", GetType(String))
        Dim jmjE As New DataColumn("IDPP", GetType(Integer))
        dt2.Columns.Add(s)
        dt2.Columns.Add(sn)
        dt2.Columns.Add(jmjA)
        dt2.Columns.Add(jmjB)
        dt2.Columns.Add(jmjC)
        dt2.Columns.Add(jmjD)
        dt2.Columns.Add(jmjE)

        dgvPP.DataSource = dt2
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim Myds As DataTable
        ' The grid is rebound to the returned table as is, replacing the empty placeholder from
        ' IsprazniGrid.
        Myds = Pregled_pp(cboMT.SelectedValue, Nothing, chkRepka.Checked, dtpDatumOd.Value, dtpDatumDo.Value)
        dgvPP.DataSource = Myds
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Showing the busy indicator is wrapped on its own, so a failure there cannot stop the
        ' printout. DoEvents lets the window repaint before the report is built.
        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim rptDokument As New rptPregledPorezaNaPotrosnju
            ' Prints whatever the grid is bound to. After any filter change this is the empty
            ' table from IsprazniGrid, so the report has no rows.
            rptDokument.SetDataSource(dgvPP.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rptDokument
            rptDokument.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptDokument.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptDokument.SetParameterValue("mNazivGrupe", ml_string(818, "Naziv grupe"))
            rptDokument.SetParameterValue("mStopa", ml_string(6575, "Stopa %"))
            rptDokument.SetParameterValue("mOsnovica", ml_string(1989, "Osnovica"))
            rptDokument.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rptDokument.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
            rptDokument.SetParameterValue("NaslovDokumenta", ml_string(6576, "PREGLED POREZA NA POTROŠNJU"))
            rptDokument.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptDokument.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptDokument.SetParameterValue("Tel", mTelefon)
            rptDokument.SetParameterValue("Fax", mFax)
            rptDokument.SetParameterValue("Ziro", mZiro)
            rptDokument.SetParameterValue("MB", mOIB)
            rptDokument.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptDokument.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptDokument.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptDokument.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rptDokument.SetParameterValue("MT", cboMT.Text)
            ' Footer text combines the program version, machine name, user and the current
            ' timestamp, formatted as dd.MM.yyyy HH:mm:ss.
            rptDokument.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                              My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rptDokument.SetParameterValue("Od", dtpDatumOd.Value)
            rptDokument.SetParameterValue("Do", dtpDatumDo.Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True)
        Catch ex As Exception
            ' The busy indicator is cleared on failure as well as on success, so it is never left
            ' on screen.
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(4978, "GREŠKA PRI ISPISU") & vbNewLine & vbNewLine & ex.Message, ml_string(5068, "PREGLED PP-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    ''' <summary>
    ''' Intentionally empty; grid clearing on selection happens in cboMT_SelectedValueChanged.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub


    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
        IsprazniGrid()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Periods starting before the cutoff year take the legacy printout, which sums the rows
        ' already shown in the grid instead of querying again.
        If Year(dtpDatumOd.Value) < 2015 Then
            IspisPrije2015()
            Exit Sub
        End If

        ' The month check runs before the year check. January of one year to January of the next
        ' passes here and is then rejected by the year check below.
        If Month(dtpDatumOd.Value) <> Month(dtpDatumDo.Value) Then
            XtraMessageBox.Show(ml_string(5069, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Year(dtpDatumOd.Value) <> Year(dtpDatumDo.Value) Then
            XtraMessageBox.Show(ml_string(5070, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA ISTE GODINE"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Both ends must match exact calendar boundaries. For March, Od must be the 1st and Do
        ' must equal DateSerial(year, 3, 31), so a range such as the 1st to the 30th is refused.
        If dtpDatumOd.Value <> DateSerial(Year(dtpDatumOd.Value), Month(dtpDatumOd.Value), 1) Then
            XtraMessageBox.Show(ml_string(5071, "ODABERITE PRVI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If dtpDatumDo.Value <> DateSerial(dtpDatumOd.Value.Year, dtpDatumOd.Value.Month, Date.DaysInMonth(dtpDatumOd.Value.Year, dtpDatumOd.Value.Month)) Then
            XtraMessageBox.Show(ml_string(5072, "ODABERITE ZADNJI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'provjeriti je li definirana sifra opcine u mt-u
        Dim msg, sSQL As String
        msg = ""
        sSQL = ""
        Dim tblMT As DataTable = Nothing
        ' Value 0 checks every cost centre and -1 checks only the contract ones. Any other value
        ' checks that single code, passed through CLng so only a number is placed in the SQL text.
        If cboMT.SelectedValue = 0 Then
            sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0"
        ElseIf cboMT.SelectedValue = -1 Then
            sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0 and UgovorPUPP=1"
        Else
            sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0 and MT=" & CStr(CLng(cboMT.SelectedValue))
        End If

        tblMT = SelectResult(sSQL, Nothing, True)
        ' Lists every offending cost centre on its own line, as code, tab and name, and stops,
        ' because the form needs a municipality code for each.
        If tblMT.Rows.Count > 0 Then
            For i As Integer = 0 To tblMT.Rows.Count - 1
                msg &= "MT: " & tblMT.Rows(i).Item("MT") & vbTab & " - " & tblMT.Rows(i).Item("NazivMT") & vbNewLine
            Next

            XtraMessageBox.Show(ml_string(5073, "U POSTAVKAMA MJESTA TROŠKA DEFINIRAJTE ŠIFRE OPĆINA!") & vbNewLine & vbNewLine & _
                                    ml_string(5074, "MJESTA TROŠKA BEZ DEFINIRANE ŠIFRE OPĆINE:") & vbNewLine & vbNewLine & _
                                    msg, ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim nadp As String = ""
        Dim oRpt As rptPregledPPObrazac2015

        ' The data call is the first argument, so it runs before nadp is read as the second
        ' argument. The later Len(nadp) check in the XML export shows the code expects this call
        ' to fill nadp.
        oRpt = ispis_pp_obrasca(DajPPPodatkeZa2015(cboMT.SelectedValue, chkRepka.Checked, dtpDatumOd.Value, dtpDatumDo.Value, True, nadp,
        Nothing, Nothing, 0), nadp, cboMT.SelectedValue, cboMT.Text, dtpDatumOd.Value, dtpDatumDo.Value)
        frmCR.CrystalReportViewer1.ReportSource = oRpt
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        IsprazniGrid()
    End Sub


    Private Sub chkRepka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRepka.CheckedChanged
        IsprazniGrid()
    End Sub

    Private Sub chkHotel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHotel.CheckedChanged
        IsprazniGrid()
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
        IsprazniGrid()
    End Sub

    Private Sub btnKreirajXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKreirajXML.Click
        Dim oPPMIPO As PPMIPO
        Dim msg, sDir As String

        ' XML export is offered only for periods starting after the cutoff year; earlier periods
        ' fall to the information message at the end.
        If Year(dtpDatumOd.Value) > 2014 Then
            If Month(dtpDatumOd.Value) <> Month(dtpDatumDo.Value) Then
                XtraMessageBox.Show(ml_string(5069, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Year(dtpDatumOd.Value) <> Year(dtpDatumDo.Value) Then
                XtraMessageBox.Show(ml_string(5070, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA ISTE GODINE"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If dtpDatumOd.Value <> DateSerial(Year(dtpDatumOd.Value), Month(dtpDatumOd.Value), 1) Then
                XtraMessageBox.Show(ml_string(5071, "ODABERITE PRVI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If dtpDatumDo.Value <> DateSerial(dtpDatumOd.Value.Year, dtpDatumOd.Value.Month, Date.DaysInMonth(dtpDatumOd.Value.Year, dtpDatumOd.Value.Month)) Then
                XtraMessageBox.Show(ml_string(5072, "ODABERITE ZADNJI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'provjeriti je li definirana sifra opcine u mt-u
            msg = ""

            Dim sSQL As String


            sSQL = ""
            Dim tblMT As DataTable = Nothing
            ' Same municipality-code lookup as in Button1_Click: 0 means all cost centres, -1
            ' means contract ones, anything else means one code.
            If cboMT.SelectedValue = 0 Then
                sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0"
            ElseIf cboMT.SelectedValue = -1 Then
                sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0 and UgovorPUPP=1"
            Else
                sSQL = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0 and MT=" & CStr(CLng(cboMT.SelectedValue))
            End If

            tblMT = SelectResult(sSQL, Nothing, True)
            If tblMT.Rows.Count > 0 Then
                msg = ""
                For i As Integer = 0 To tblMT.Rows.Count - 1
                    msg &= "MT: " & tblMT.Rows(i).Item("MT") & vbTab & " - " & tblMT.Rows(i).Item("NazivMT") & vbNewLine
                Next

                XtraMessageBox.Show(ml_string(5073, "U POSTAVKAMA MJESTA TROŠKA DEFINIRAJTE ŠIFRE OPĆINA!") & vbNewLine & vbNewLine & _
                                        ml_string(5074, "MJESTA TROŠKA BEZ DEFINIRANE ŠIFRE OPĆINE:") & vbNewLine & vbNewLine & _
                                        msg, ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim dt As DataTable = Nothing
            Dim nadp As String = ""
            Dim Osnovica As Decimal
            Dim Iznos As Decimal
            Dim Stopa As Integer
            ' Here the flag is False, and Osnovica, Iznos and Stopa are passed in along with nadp.
            ' All of these are then handed to kreirajPPMIPO_XML, so the code expects the call to
            ' fill them.
            dt = DajPPPodatkeZa2015(cboMT.SelectedValue, chkRepka.Checked, dtpDatumOd.Value, dtpDatumDo.Value, False, nadp, Osnovica, Iznos, Stopa)
            ' The tax office and each taxpayer field the XML needs are checked in turn. The first
            ' empty one stops the export with its own message.
            If Len(nadp) = 0 Then
                XtraMessageBox.Show(ml_string(5075, "NIJE DEFINIRANA NADLEŽNA POREZNA UPRAVA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Len(mNazivKorisnika) = 0 Then
                XtraMessageBox.Show(ml_string(5076, "NIJE DEFINIRAN NAZIV KORISNIKA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If Len(mOIBKorisnika) = 0 Then
                XtraMessageBox.Show(ml_string(5077, "NIJE DEFINIRAN OIB KORISNIKA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Len(mAdresaKorisnika) = 0 Then
                XtraMessageBox.Show(ml_string(5078, "NIJE DEFINIRANA ADRESA KORISNIKA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Len(mMjestoKorisnika) = 0 Then
                XtraMessageBox.Show(ml_string(5079, "NIJE DEFINIRANO MJESTO KORISNIKA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Len(mKucniBrojKorisnika) = 0 Then
                XtraMessageBox.Show(ml_string(5080, "NIJE DEFINIRAN KUĆNI BROJ KORISNIKA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The base folder and its _PP_obrasci subfolder are created when missing, before the
            ' file path is built.
            If Not Directory.Exists(mSmartOfficeTalvenor) Then
                Directory.CreateDirectory(mSmartOfficeTalvenor)
            End If

            If Not Directory.Exists(mSmartOfficeTalvenor & "\_PP_obrasci") Then
                Directory.CreateDirectory(mSmartOfficeTalvenor & "\_PP_obrasci")
            End If

            ' For cost centre 5 and March 2021 this gives
            ' MT_5_2021_01-03-2021-31-03-2021_PPMIPO.xml. The contract selection -1 uses the
            ' UGOVORNA_MT_ prefix instead, and 0 yields MT_0_.
            sDir = mSmartOfficeTalvenor & "\_PP_obrasci\" & IIf(cboMT.SelectedValue = -1, "UGOVORNA_MT_", "MT_" & cboMT.SelectedValue & "_") & Year(dtpDatumOd.Value) & "_" & Format(dtpDatumOd.Value, "dd-MM-yyyy") & "-" & Format(dtpDatumDo.Value, "dd-MM-yyyy") & "_PPMIPO.xml"

            oPPMIPO = New PPMIPO
            oPPMIPO.kreirajPPMIPO_XML(sDir, nadp, gUserName, Date.Now.Date, dtpDatumOd.Value.Date, dtpDatumDo.Value.Date, _
                                  mNazivKorisnika, mOIBKorisnika, mAdresaKorisnika, mKucniBrojKorisnika, mMjestoKorisnika, _
                                  dt, Osnovica, Iznos, Stopa)

        Else
            XtraMessageBox.Show(ml_string(5081, "ZA ODABRANI PERIOD NIJE MOGUĆE KREIRANJE DATOTEKE ZA E-POREZNU."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Builds the legacy monthly form from the grid rows. Each row's IDPP value is used as an index
    ''' into five-slot arrays, and slots 1 to 4 become the four groups of report values. If the grid
    ''' was cleared by a filter change, all printed totals are zero.
    ''' </summary>
    Private Sub IspisPrije2015()

        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim Osnovica(0 To 4) As Decimal
            Dim Iznos(0 To 4) As Decimal
            Dim Stopa(0 To 4) As Decimal

            Dim n As Integer = 0
            Do
                Osnovica(n) = 0
                Iznos(n) = 0
                Stopa(4) = 0
                n = n + 1
            Loop While n <= 4

            ' For each row, Osnovica and Iznos are added to their IDPP slot and rounded to two
            ' decimals after each addition. Stopa keeps the last row's rate for that slot. With
            ' IDPP 2 rows of 100.005 and 50.10, the first rounding gives 100.00 (midpoint to
            ' even), then the total becomes 150.10. An IDPP outside 0 to 4 throws, and the Catch
            ' reports it as a print error.
            For i As Integer = 0 To dgvPP.RowCount - 1
                Osnovica(dgvPP.Rows(i).Cells("IDPP").Value) = Math.Round(Osnovica(dgvPP.Rows(i).Cells("IDPP").Value) + dgvPP.Rows(i).Cells("Osnovica").Value, 2)
                Iznos(dgvPP.Rows(i).Cells("IDPP").Value) = Math.Round(Iznos(dgvPP.Rows(i).Cells("IDPP").Value) + dgvPP.Rows(i).Cells("Iznos").Value, 2)
                Stopa(dgvPP.Rows(i).Cells("IDPP").Value) = dgvPP.Rows(i).Cells("Stopa").Value
            Next

            Dim dt As DataTable = Nothing

            Dim Adresa As String = ""
            Dim GradOpcina As String = ""
            Dim PodrucniUred As String = ""

            ' Office and municipality data are read only for a single cost centre. For 0 they stay
            ' blank, as they do for -1. If no row matches, Rows(0) throws and the Catch shows a
            ' print error.
            If cboMT.SelectedValue <> 0 AndAlso cboMT.SelectedValue <> -1 Then
                dt = SelectResult("Select Grad,PodrucniUred,Ispostava from MT where MT=" & CStr(CLng(cboMT.SelectedValue)), Nothing, True)
                PodrucniUred = dt.Rows(0)("PodrucniUred")
                Adresa = dt.Rows(0)("Ispostava")
                GradOpcina = dt.Rows(0)("Grad")
            End If

            Dim rptDokument As New rptPregledPPObrazac
            frmCR.CrystalReportViewer1.ReportSource = rptDokument
            rptDokument.SetParameterValue("mAdresa", ml_string(17, "Adresa:"))
            rptDokument.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            rptDokument.SetParameterValue("mBrojZiroRN", ml_string(6513, "Broj žiro računa:"))
            rptDokument.SetParameterValue("mPodrucniUred", ml_string(1554, "Područni ured:"))
            rptDokument.SetParameterValue("mIspostava", ml_string(1553, "Ispostava:"))
            rptDokument.SetParameterValue("mGradOpcina", ml_string(6514, "Grad - općina:"))
            rptDokument.SetParameterValue("mZaRazdobljeOd", ml_string(6515, "ZA RAZDOBLJE OD "))
            rptDokument.SetParameterValue("mDatumPrijave", ml_string(6516, "Datum prijave:"))
            rptDokument.SetParameterValue("mDatumPrijema", ml_string(6517, "Datum prijema:"))
            rptDokument.SetParameterValue("mImeReferenta", ml_string(6518, "Ime referenta:"))
            rptDokument.SetParameterValue("mPopunjavaPoreznaUprava", ml_string(6519, "(popunjava porezna uprava)"))
            rptDokument.SetParameterValue("mPopunjavaPoreznaUprava2", ml_string(6519, "(popunjava porezna uprava)"))
            rptDokument.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptDokument.SetParameterValue("mRedBr", ml_string(6520, "Red.broj"))
            rptDokument.SetParameterValue("mPorezNaPotrosnju", ml_string(6521, "POREZ NA POTROŠNJU"))
            rptDokument.SetParameterValue("mOznakaZaAOP", ml_string(6522, "Oznakaza AOP"))
            rptDokument.SetParameterValue("mOsnovicaZaObracunPor", ml_string(6523, "Osnovica za obračun poreza"))
            rptDokument.SetParameterValue("mStopa", ml_string(1607, "Stopa"))
            rptDokument.SetParameterValue("mObracunatiIznosPoreza", ml_string(6524, "Obračunati iznos poreza"))
            rptDokument.SetParameterValue("mUplaceniIznosPoreza", ml_string(6525, "Uplaćeni iznos poreza"))
            rptDokument.SetParameterValue("mMP", ml_string(6526, "M.P."))
            rptDokument.SetParameterValue("mPotpisPoreznogObveznika", ml_string(6527, "Potpis poreznog obveznika odnosno ovlaštene osobe poreznog obveznika"))
            rptDokument.SetParameterValue("NaslovDokumenta", ml_string(6528, "MJESEČNO IZVJEŠĆE O OBRAČUNU I UPLATI POREZA NA POTROŠNJU"))
            rptDokument.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptDokument.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            ' The IBAN is appended after a comma only when it is non-empty; otherwise just the
            ' account number is printed.
            rptDokument.SetParameterValue("Ziro", mZiro & IIf(mIban.Length > 0, "," & mIban, ""))
            rptDokument.SetParameterValue("PodrucniUred", PodrucniUred)
            rptDokument.SetParameterValue("Ispostava", Adresa)
            rptDokument.SetParameterValue("GradOpcina", GradOpcina)
            rptDokument.SetParameterValue("MB", mOIB)
            rptDokument.SetParameterValue("Od", dtpDatumOd.Value)
            rptDokument.SetParameterValue("Do", dtpDatumDo.Value)
            ' Slot 0 is summed in the loop above but is never passed to the report; only slots 1
            ' to 4 are printed.
            rptDokument.SetParameterValue("OsnVino", Osnovica(1))
            rptDokument.SetParameterValue("OsnZest", Osnovica(2))
            rptDokument.SetParameterValue("OsnPivo", Osnovica(3))
            rptDokument.SetParameterValue("OsnBezalk", Osnovica(4))

            rptDokument.SetParameterValue("PorVino", Iznos(1))
            rptDokument.SetParameterValue("PorZest", Iznos(2))
            rptDokument.SetParameterValue("PorPivo", Iznos(3))
            rptDokument.SetParameterValue("PorBezalk", Iznos(4))

            rptDokument.SetParameterValue("StopaVino", Stopa(1).ToString & " %")
            rptDokument.SetParameterValue("StopaZest", Stopa(2).ToString & " %")
            rptDokument.SetParameterValue("StopaPivo", Stopa(3).ToString & " %")
            rptDokument.SetParameterValue("StopaBezalk", Stopa(4).ToString & " %")

            ' Prints the code and the name together, for example "5, " followed by the cost-centre
            ' name shown in the combo.
            rptDokument.SetParameterValue("MT", cboMT.SelectedValue & ", " & cboMT.Text)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True)
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(4978, "GREŠKA PRI ISPISU") & vbNewLine & vbNewLine & ex.Message, ml_string(5068, "PREGLED PP-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the message-box
        ' strings for all XtraEditors in the process, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
