' Lists closed goods receipts and supplier returns for a chosen period, cost centre, supplier and
' food/drink choice, and prints them as a Crystal report. Prikaži calls DajGlaveDok, which builds
' one UNION ALL query from the filter controls and binds its rows to dgGlave, then totals Iznos
' and counts receipts and returns into the labels. Entering or clicking a header row passes that
' row's ID and Primka flag to Stavke, which loads the document's items into dgStavke. Ispis hands
' whatever dgGlave is bound to to one of two report classes, shown through the shared frmCR
' viewer. DajGlaveDok and Stavke each derive the Hrana code from the checkboxes, so header and
' item filters agree only while those copies stay identical.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports ADODB

Public Class frmPregledNabavePoDobavljacu

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the form and its controls already exist when
        ' postavi_boje is given the form.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the localizer for
        ' every DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Fills both filter combos from the database, each with an extra entry whose value 0 means no
    ''' filter; DajGlaveDok relies on that 0 through its "or 0=value" terms.
    ''' </summary>
    Private Sub frmPregledNabavePoDobavljacu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '------------------------------------
        cboMT.DataSource = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' The synthetic MT 0 row is produced once per MT table row and collapsed by UNION, so it
        ' appears once, but not at all if MT has no rows; ordering by MT puts 0 ahead of any
        ' positive MT code.
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The same 0 convention: ID 0 selects all suppliers, and UNION again collapses the
        ' repeated synthetic row to one.
        cboDobavljac.DataSource = modSmartOffice.SelectResult("Select ID, NazivTvrtke from Adresar where Dobavljac=1 UNION Select 0 as ID, '_ SVI DOBAVLJAČI' as NazivTvrtke from Adresar order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' Defaults to 1 January of the current year through today; DajGlaveDok stretches the end
        ' date to 23:59:59, so all of today is included.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        dtpDatumDo.Value = Date.Now
        ' Sizes each grid to its rows plus header; with no rows yet, this leaves only the header
        ' height visible.
        dgGlave.Height = dgGlave.RowCount * dgGlave.RowTemplate.Height + dgGlave.ColumnHeadersHeight
        dgStavke.Height = dgStavke.RowCount * dgStavke.RowTemplate.Height + dgStavke.ColumnHeadersHeight

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        '------------------
        Me.Close()
        '------------------
    End Sub

    ''' <summary>
    ''' Reloads the header grid and recomputes the totals. Any query or binding error is shown in a
    ''' message box, and the grids keep whatever they held before.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        '----------------------------------------------------------------
        modSmartOffice.poruka_radim()
        ' Lets the form repaint before the query blocks the UI thread.
        Application.DoEvents()
        '----------------------------------------------------------------
        'Hrana 1 / Pice 2 / Sve 3
        '----------------------------------------------------------------
        Dim Hrana As Integer = 3
        If chkHrana.Checked = True And chkPice.Checked = False Then
            Hrana = 1
        ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
            Hrana = 2
        Else
            Hrana = 3
        End If
        '----------------------------------------------------------------
        Try
            Dim dt As DataTable = Nothing
            ' All filtering happens in DajGlaveDok, which reads the controls directly; this
            ' handler passes nothing to it.
            dt = DajGlaveDok()
            dgGlave.DataSource = dt
            ' Ukupno is the signed total, since return rows arrive with negative Iznos. iPrimaka
            ' and iPovrata count rows by their Primka flag.
            Dim Ukupno As Decimal = 0
            Dim iPrimaka As Integer = 0
            Dim iPovrata As Integer = 0
            '--------------------------------------------------------
            For iRow As Integer = 0 To dgGlave.RowCount - 1
                ' Iznos is NULL when a document has no item rows: with all items selected, the
                ' left joins still keep the header, and SUM over nothing gives NULL. Such rows are
                ' left out of both the total and the counts.
                If Not IsDBNull(dgGlave.Rows(iRow).Cells("Iznos").Value) Then
                    ' Storno rows always carry Iznos 0, as do documents whose items sum to zero,
                    ' and both are shaded red.
                    If dgGlave.Rows(iRow).Cells("Iznos").Value = 0 Then
                        dgGlave.Rows(iRow).DefaultCellStyle.BackColor = Color.LightCoral
                    End If
                    ' Example: a receipt of 100.00, a return of -30.00 and a storno of 0 give
                    ' Ukupno 70.00.
                    Ukupno += dgGlave.Rows(iRow).Cells("Iznos").Value
                    ' Primka is 1 for receipts and storno receipts, and 0 for returns and storno
                    ' returns. Storno receipts therefore count toward lblBrojFaktura.
                    If dgGlave.Rows(iRow).Cells("Primka").Value = 1 Then
                        iPrimaka += 1
                    Else
                        iPovrata += 1
                    End If
                End If
            Next
            '---------------------------------------------------------
            lblBrojPovrata.Text = iPovrata
            lblBrojFaktura.Text = iPrimaka
            ' Thousands grouping with two decimals; the separators follow the current culture.
            lblUkIznos.Text = Format(Ukupno, "#,##0.00")
            '------------------------------------------------------
            dgGlave.Height = dgGlave.RowCount * dgGlave.RowTemplate.Height + dgGlave.ColumnHeadersHeight
            ' Beyond 9 rows the grid stops growing, fixes its height at 208 and scrolls instead.
            If dgGlave.RowCount > 9 Then
                dgGlave.Height = 208
                dgGlave.ScrollBars = ScrollBars.Vertical
                ' Scrolls so the newest document is visible, since the query orders rows by Datum
                ' ascending.
                dgGlave.FirstDisplayedScrollingRowIndex = dgGlave.RowCount - 1
            Else
                dgGlave.ScrollBars = ScrollBars.None
            End If
            ' Binding may leave a row highlighted; clearing it means no row looks selected until
            ' the user picks one.
            dgGlave.ClearSelection()
            '--------------------------------------------------------
            modSmartOffice.poruka_radim(True)
        Catch ex As Exception
            modSmartOffice.poruka_radim(True)
            ' The message is ml_string's text followed by the exception text; the empty lines keep
            ' them apart.
            XtraMessageBox.Show(ml_string(5025, "GREŠKA PRI PRIKAZU PREGLEDA NABAVE PO DOBAVLJAČU.") + vbNewLine + vbNewLine + ex.Message, ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Returns one table of four UNION ALL blocks sharing the columns ID, MT, NazivMT, BrojPrimke,
    ''' Datum, Primka, Dokument and Iznos. Active receipts carry SUM(Kolicina*NC). Storno receipts
    ''' carry 0 and the storno date in dd.mm.yyyy (style 104). Active returns carry
    ''' SUM(-Kolicina*NC), and storno returns carry 0. Every block keeps only closed documents
    ''' (Zakljuceno=1) dated from DatumOd 00:00 through DatumDo 23:59:59, and applies the same MT,
    ''' supplier and food/drink terms.
    ''' </summary>
    Private Function DajGlaveDok() As DataTable
        '=============================================================
        'GLAVE DOKUMENATA - PRIMKE / POVRATI
        '=============================================================
        Dim dt As DataTable = Nothing
        ' Encodes the checkboxes as 1 = food only, 2 = drink only and 3 = everything. The SQL
        ' compares the constant against this code, so only one of the three OR branches can be
        ' true.
        Dim Hrana As Integer = 3
        '----------------------------------------------------------------
        If chkHrana.Checked = True And chkPice.Checked = False Then
            ' Keeps only item rows whose Artikli.Hrana is 1. The filter applies before GROUP BY,
            ' so Iznos sums only food items, and documents with no food items drop out.
            Hrana = 1
        ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
            ' Keeps item rows with Artikli.Hrana 0. Items with a NULL Hrana, or with no matching
            ' article, are excluded under both 1 and 2.
            Hrana = 2
        Else
            ' Both boxes checked or both unchecked give 3; then 3=3 passes every row, including
            ' headers with no items, whose Iznos comes back NULL.
            Hrana = 3
        End If
        '----------------------------------------------------------------
        dt = modSmartOffice.SelectResult(" Select PrimkeG.ID, PrimkeG.MT, MT.NazivMT," & _
                                         "'PRIMKA BR: ' +  CAST(PrimkeG.BrojPrimke AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + ' )' as BrojPrimke, " & _
                                         "PrimkeG.DatumZaklj as Datum, 1 as Primka,  " & _
                                         "'DOK: ' + PrimkeG.Racun + ' ' + PrimkeG.Otpremnica as Dokument, " & _
                                         "sum(PrimkeS.Kolicina*PrimkeS.NC) as Iznos from PrimkeG  " & _
                                         "Left join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave left join Artikli on PrimkeS.idartikla=artikli.id " & _
                                         "left join MT on PrimkeG.MT=MT.MT  " & _
                                         "INNER JOIN Adresar on PrimkeG.PartnerID=Adresar.ID  " & _
                                         "where " & _
                                         "PrimkeG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                         " and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") " & _
                                         " and (PrimkeG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                         " and (PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " or 0=" & cboDobavljac.SelectedValue & ") " & _
                                         " group by PrimkeG.ID, PrimkeG.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.DatumZaklj, PrimkeG.Racun, PrimkeG.Otpremnica, Adresar.NazivTvrtke " & _
                                         " union all " & _
                                         " Select PrimkeG.ID, PrimkeG.MT, MT.NazivMT," & _
                                         "'STORNO PRIMKA BR: ' +  CAST(PrimkeG.BrojPrimke AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + " & _
                                         "' ) ( ' + CONVERT(varchar(10),PrimkeG.DatumStorno,104) + ' )' as BrojPrimke, " & _
                                         "PrimkeG.DatumZaklj as Datum, 1 as Primka, " & _
                                         " 'DOK: ' + PrimkeG.Racun + ' ' + PrimkeG.Otpremnica as Dokument, 0 as Iznos from PrimkeG " & _
                                         " Left join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave left join Artikli on PrimkeS.idartikla=artikli.id" & _
                                         " left join MT on PrimkeG.MT=MT.MT " & _
                                         " INNER JOIN Adresar on PrimkeG.PartnerID=Adresar.ID " & _
                                         " where " & _
                                         "PrimkeG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                         " and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") " & _
                                         " and (PrimkeG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                         " and (PrimkeG.PartnerID=" & cboDobavljac.SelectedValue & " or 0=" & cboDobavljac.SelectedValue & ") " & _
                                         " group by PrimkeG.ID, PrimkeG.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.DatumZaklj, PrimkeG.Racun, PrimkeG.Otpremnica, Adresar.NazivTvrtke, PrimkeG.DatumStorno " & _
                                         " UNION ALL " & _
                                         " Select PovratG.ID, PovratG.MT, MT.NazivMT," & _
                                         "'POVRAT BR: ' +  CAST(PovratG.BrojPovrata AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + " & _
                                         "' )' as BrojPrimke, " & _
                                         "PovratG.DatumZaklj as Datum, 0 as Primka, " & _
                                         " PovratG.Napomena as Dokument, sum(-PovratS.Kolicina*PovratS.NC) as Iznos from PovratG " & _
                                         " Left join PovratS on PovratG.ID=PovratS.IDGlave left join Artikli on PovratS.idartikla=artikli.id" & _
                                         " left join MT on PovratG.MT=MT.MT " & _
                                         " INNER JOIN Adresar on PovratG.PartnerID=Adresar.ID " & _
                                         " where " & _
                                         "PovratG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                         " and PovratG.Zakljuceno=1 and PovratG.Storno=0 and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") " & _
                                         " and (PovratG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                         " and (PovratG.PartnerID=" & cboDobavljac.SelectedValue & " or 0=" & cboDobavljac.SelectedValue & ") " & _
                                         " group by PovratG.ID, PovratG.MT, MT.NazivMT, PovratG.BrojPovrata, PovratG.DatumZaklj, PovratG.Napomena, Adresar.NazivTvrtke " & _
                                         " union all " & _
                                         " Select PovratG.ID, PovratG.MT, MT.NazivMT," & _
                                         "'STORNO POVRAT BR: ' +  CAST(PovratG.BrojPovrata AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + " & _
                                         "' ) ( ' + CONVERT(varchar(10),PovratG.DatumStorno,104) + ' )' as BrojPrimke, " & _
                                         "PovratG.DatumZaklj as Datum, 0 as Primka, " & _
                                         " PovratG.Napomena as Dokument, 0 as Iznos from PovratG " & _
                                         " Left join PovratS on PovratG.ID=PovratS.IDGlave left join Artikli on PovratS.idartikla=artikli.id" & _
                                         " left join MT on PovratG.MT=MT.MT " & _
                                         " INNER JOIN Adresar on PovratG.PartnerID=Adresar.ID " & _
                                         " where " & _
                                         "PovratG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                         " and PovratG.Zakljuceno=1 and PovratG.Storno=1 and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") " & _
                                         " and (PovratG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                         " and (PovratG.PartnerID=" & cboDobavljac.SelectedValue & " or 0=" & cboDobavljac.SelectedValue & ") " & _
                                         " group by PovratG.ID, PovratG.MT, MT.NazivMT, PovratG.BrojPovrata, PovratG.DatumZaklj, PovratG.Napomena, Adresar.NazivTvrtke, PovratG.DatumStorno " & _
                                         " order by Datum, ID, PrimkeG.MT, BrojPrimke ", Nothing, True)
        '--------------------------------------------------------------------
        Return dt
        '--------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Loads the item rows of one document into dgStavke. PrimkaDA 1 reads PrimkeS and any other
    ''' value reads PovratS, because ID alone does not say which table it belongs to. Items are
    ''' filtered by the same food or drink rule as the header query. Any error is swallowed and the
    ''' grid is emptied.
    ''' </summary>
    Public Sub Stavke(ByVal ID As Long, ByVal PrimkaDA As Integer)
        '================================================================
        'STAVKE DOKUMENTA - PRIMKE / POVRATI
        '================================================================
        Try
            '----------------------------------------------------------------
            'SQL ZA DETALJE DOKUMETA
            '----------------------------------------------------------------
            Dim Hrana As Integer = 3
            ' Must match the mapping in DajGlaveDok, or the items shown would not add up to the
            ' header's Iznos.
            If chkHrana.Checked = True And chkPice.Checked = False Then
                Hrana = 1
            ElseIf chkHrana.Checked = False And chkPice.Checked = True Then
                Hrana = 2
            Else
                Hrana = 3
            End If
            '----------------------------------------------------------------
            If PrimkaDA = 1 Then
                ' Izn here is always Kolicina*NC, unsigned. Example: Kolicina 2 at NC 3.50 shows
                ' 7.00.
                dgStavke.DataSource = modSmartOffice.SelectResult("Select IDArtikla, BrStavke, Naziv, Kolicina, NC, " & _
                                                                  "Kolicina*NC as Izn From PrimkeS " & _
                                                                  "left join Artikli on PrimkeS.IDArtikla=Artikli.ID " & _
                                                                  "where PrimkeS.IDGlave=" & ID & _
                                                                  " and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") Order by BrStavke", Nothing, True)
            Else
                ' Return items also show positive Izn, whereas the header row sums the same item
                ' as -7.00 when Kolicina is 2 and NC is 3.50.
                dgStavke.DataSource = modSmartOffice.SelectResult("Select IDArtikla, BrStavke, Naziv, Kolicina, NC, " & _
                                                                  "Kolicina*NC as Izn From PovratS " & _
                                                                  "left join Artikli on PovratS.IDArtikla=Artikli.ID " & _
                                                                  "where PovratS.IDGlave=" & ID & _
                                                                  "and ((artikli.Hrana=1 AND 1=" & Hrana & ") OR (artikli.Hrana=0 AND 2=" & Hrana & ") OR 3=" & Hrana & ") Order by BrStavke", Nothing, True)

            End If
            ' Same size-to-fit rule as dgGlave, with a smaller limit of 8 rows.
            dgStavke.Height = dgStavke.RowCount * dgStavke.RowTemplate.Height + dgStavke.ColumnHeadersHeight
            If dgStavke.RowCount > 8 Then
                dgStavke.Height = 167
                dgStavke.ScrollBars = ScrollBars.Vertical
                ' Shows the last item, the highest BrStavke.
                dgStavke.FirstDisplayedScrollingRowIndex = dgStavke.RowCount - 1
            Else
                dgStavke.ScrollBars = ScrollBars.None
            End If
            dgStavke.ClearSelection()
        Catch ex As Exception
            ' Covers failed queries and failed conversions alike; the item grid is left empty
            ' rather than showing the previous document.
            dgStavke.DataSource = Nothing
        End Try
    End Sub

    Private Sub dgGlave_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGlave.CellContentClick

    End Sub

    ''' <summary>
    ''' Loads the items of the row selected after the click. With no selected row, SelectedRows(0)
    ''' throws, and the empty Catch ignores it.
    ''' </summary>
    Private Sub dgGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgGlave.Click
        Try
            ' The cell values are Objects, implicitly converted to Long and Integer. A NULL or
            ' non-numeric value throws and is swallowed.
            Stavke(dgGlave.SelectedRows(0).Cells("ID").Value, dgGlave.SelectedRows(0).Cells("Primka").Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgGlave_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGlave.RowEnter
        Try
            ' RowEnter can fire before the entered row is selected, so the entered row is read
            ' from the event index. The Click handler reloads from the row that is selected after
            ' the click.
            Stavke(dgGlave.Rows(e.RowIndex).Cells("ID").Value, dgGlave.Rows(e.RowIndex).Cells("Primka").Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prints the rows from the last Prikaži. The MT, Dobavljac and date parameters are read from
    ''' the controls now, so they describe the data only if the filters are unchanged since then.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        '-----------------------------
        modSmartOffice.poruka_radim()
        ' Lets the form repaint before the report is built.
        Application.DoEvents()

        ' The checkbox picks between two report classes. Only rptPregledNabavePoDobavljacu1 also
        ' receives the mNazivMT and mUkupanIznos captions.
        If chkGrupirajPoMT.Checked Then
            Try
                Dim RPT As New rptPregledNabavePoDobavljacu
                ' Binds the same DataTable object dgGlave shows; if Prikaži never ran, the
                ' DataSource is Nothing.
                RPT.SetDataSource(dgGlave.DataSource)
                ' Puts the new report in the viewer and disposes of the report it held before, so
                ' repeated prints do not keep old reports alive.
                PostaviIzvorIzvjestaja(RPT)
                ' Parameters starting with "m" are captions taken from ml_string; the others carry
                ' data values.
                RPT.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                RPT.SetParameterValue("mDobavljac", ml_string(520, "Dobavljač:"))
                RPT.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                RPT.SetParameterValue("mRB", ml_string(57, "RB"))
                RPT.SetParameterValue("mDatum", ml_string(445, "Datum"))
                RPT.SetParameterValue("mBroj", ml_string(443, "Broj"))
                RPT.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
                RPT.SetParameterValue("mNabavnaVrijednost", ml_string(2315, "Nabavna vrijednost"))
                RPT.SetParameterValue("NaslovDokumenta", ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"))
                ' The company header fields are read from shared values in modSmartOffice, not
                ' from this form.
                RPT.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                RPT.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
                RPT.SetParameterValue("Tel", modSmartOffice.mTelefon)
                RPT.SetParameterValue("Fax", modSmartOffice.mFax)
                RPT.SetParameterValue("Ziro", modSmartOffice.mZiro)
                RPT.SetParameterValue("MB", modSmartOffice.mOIB)
                RPT.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                RPT.SetParameterValue("mFax", ml_string(23, "Fax:"))
                RPT.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                RPT.SetParameterValue("mMB", ml_string(15, "OIB:"))
                RPT.SetParameterValue("MT", cboMT.Text)
                RPT.SetParameterValue("Dobavljac", cboDobavljac.Text)
                ' The report shows dates as dd.MM.yyyy, unlike the yyyy-MM-dd used inside the SQL.
                RPT.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
                RPT.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
                ' Footer stamp built from the application's major.minor.build version, the machine
                ' name, the Windows user and the current time.
                RPT.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                ' frmCR is used through its default instance, so each print reuses the same viewer
                ' window.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
            Catch ex As Exception
                modSmartOffice.poruka_radim(True)
                XtraMessageBox.Show(ml_string(5027, "GREŠKA PRI ISPISU NABAVE PO DOBAVLJAČU"), ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            Try
                ' Same steps as the grouped branch; it differs only in the report class and the
                ' two extra captions.
                Dim RPT As New rptPregledNabavePoDobavljacu1
                RPT.SetDataSource(dgGlave.DataSource)
                PostaviIzvorIzvjestaja(RPT)
                RPT.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                RPT.SetParameterValue("mDobavljac", ml_string(520, "Dobavljač:"))
                RPT.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                RPT.SetParameterValue("mRB", ml_string(57, "RB"))
                ' This caption parameter is sent only to this report class.
                RPT.SetParameterValue("mNazivMT", ml_string(692, "Naziv mjesta troška"))
                RPT.SetParameterValue("mDatum", ml_string(445, "Datum"))
                RPT.SetParameterValue("mBroj", ml_string(443, "Broj"))
                RPT.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
                RPT.SetParameterValue("mNabavnaVrijednost", ml_string(2315, "Nabavna vrijednost"))
                ' This caption is also sent only here; the grouped report receives no
                ' mUkupanIznos.
                RPT.SetParameterValue("mUkupanIznos", ml_string(6396, "UKUPAN IZNOS:"))
                RPT.SetParameterValue("NaslovDokumenta", ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"))
                RPT.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                RPT.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
                RPT.SetParameterValue("Tel", modSmartOffice.mTelefon)
                RPT.SetParameterValue("Fax", modSmartOffice.mFax)
                RPT.SetParameterValue("Ziro", modSmartOffice.mZiro)
                RPT.SetParameterValue("MB", modSmartOffice.mOIB)
                RPT.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                RPT.SetParameterValue("mFax", ml_string(23, "Fax:"))
                RPT.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                RPT.SetParameterValue("mMB", ml_string(15, "OIB:"))
                RPT.SetParameterValue("MT", cboMT.Text)
                RPT.SetParameterValue("Dobavljac", cboDobavljac.Text)
                RPT.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
                RPT.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
                RPT.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
            Catch ex As Exception
                modSmartOffice.poruka_radim(True)
                XtraMessageBox.Show(ml_string(5027, "GREŠKA PRI ISPISU NABAVE PO DOBAVLJAČU"), ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
        '-----------------------------
        modSmartOffice.poruka_radim(True)
    End Sub

    ''' <summary>
    ''' RPT is typed as Object, so either report class can be passed in.
    ''' </summary>
    Private Sub PostaviIzvorIzvjestaja(ByVal RPT As Object)
        ' Read before reassigning; afterward the previous report could no longer be reached.
        ' TryCast gives Nothing for an empty or non-disposable source.
        Dim stari As IDisposable = TryCast(frmCR.CrystalReportViewer1.ReportSource, IDisposable)
        frmCR.CrystalReportViewer1.ReportSource = RPT
        ' The identity check prevents disposing the report just assigned if the same instance is
        ' passed again.
        If stari IsNot Nothing AndAlso stari IsNot RPT Then stari.Dispose()
    End Sub
End Class
