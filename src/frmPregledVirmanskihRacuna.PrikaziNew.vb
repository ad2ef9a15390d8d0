' Lists receipts paid by payment type 3 on this form and manages the filter controls around that
' list. PrikaziNew builds a grouped SQL query from the MT and customer combos, the date range, the
' sort radio buttons and the invoiced or uninvoiced mode, then binds the result to dgGlava. The
' two mode radio buttons set the button caption and visibility, call PrikaziNew with flag 1 or 0,
' and then call SrediGrid. The MT combo handler and the invoiced radio's CheckedChanged handler
' keep the text-change, unlock, receipt-marking and external-invoice buttons consistent with the
' chosen MT, customer and mode. Several key handlers make Enter act like Tab, so the filters can
' be filled in from the keyboard.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.Data.SqlClient
Imports SmartOffice.modSmartOffice
Imports DevExpress.XtraEditors.Mask.MaskProperties
Imports DevExpress.Utils.Filtering.Internal
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Filtering.Templates.RelationshipTemplates
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors.Filtering.FilterClassCreator
Imports SmartOffice.DLLFiskalizacija
Imports System.ServiceModel

Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CheckBoxQue"

    ''' <summary>
    ''' When rbZbirnoNE is checked, this clears the Odabir check cell on every grid row, so no
    ''' earlier selection carries over. Unchecking leaves the cells as they are.
    ''' </summary>
    Private Sub rbNeZbirno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If rbZbirnoNE.Checked Then

            ' The loop runs from 0 to RowCount - 1, so an empty grid skips it entirely.
            For i = 0 To dgGlava.RowCount - 1
                dgGlava.Rows(i).Cells("Odabir").Value = False
            Next
        End If

    End Sub


#End Region

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Focusing the combo selects all of its text, so typing replaces the current entry instead
        ' of adding to it. An empty text gives a length of 0, which selects nothing.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

        ' Enter is sent on as a Tab key press, which moves focus to the next control in tab order.
        ' The original Enter key is not suppressed.
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    ''' <summary>
    ''' Shows the external-interface invoicing button only when a matching interface row exists for
    ''' the chosen MT and customer. Any exception is swallowed and leaves the buttons as they were.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try

            ' With no MT chosen, the handler disables the text-change button and hides the
            ' invoicing button without querying. This is the same MT rule that
            ' rbFakturirano_CheckedChanged applies.
            If cboMT.SelectedValue = 0 Then
                btnPromjenaTeksta.Enabled = False
                btnFakturirajVI.Visible = False

            Else
                btnPromjenaTeksta.Enabled = True
                Dim dt As DataTable = Nothing
                ' Joins the MT's interface row, whose template must be 'GI' with smjer 1, to the
                ' MT_DobavljacMAP row for the same MT and customer. Both selected values are
                ' concatenated into the SQL text, so they must be numeric. Only the row count is
                ' used afterwards.
                dt = modSmartOffice.SelectResult((" Select mtvi.MT,mtvi.idpartner,mtvi.server,mtvi.baza,mtvi.korisnik,mtvi.port, mt_dobmap.KasaFaktura,mt_dobmap.KasaCjenika,mt_dobmap.Stol,mt_dobmap.Porez,mt_dobmap.Operater from MT_VanjskiInterface mtvi" _
                                & " inner join VanjskiInterface_Templ vitmp on vitmp.id_vi_templ=mtvi.id_vi_templ" _
                                & " inner join MT_DobavljacMAP mt_dobmap on mt_dobmap.MT=" & cboMT.SelectedValue & " and mt_dobmap.iddobavljac=" & CInt(cboKupac.SelectedValue) _
                              & " where mtvi.MT=" & cboMT.SelectedValue & " and vitmp.naziv_vi_templ='GI' and vitmp.smjer=1 and mtvi.idpartner=" & CInt(cboKupac.SelectedValue)), Nothing, True)

                ' An empty customer value counts as 0, which no interface row has, so the button
                ' is hidden until a customer is chosen; other exceptions end in the empty Catch.
                If dt.Rows.Count > 0 Then
                    btnFakturirajVI.Visible = True
                Else
                    btnFakturirajVI.Visible = False
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Gives the start date picker the same Enter-as-Tab behaviour as the MT combo.
    ''' </summary>
    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Gives the end date picker the same Enter-as-Tab behaviour, so Enter moves focus onward from
    ''' the last date filter.
    ''' </summary>
    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbDaZbirno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub rbNeZbirno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

#Region "ChangeBrP"
    ''' <summary>
    ''' Fakturirano is written straight into the WHERE clause as MprGlava.Fakturirano, and the click
    ''' handlers pass 0 or 1. The radio buttons, not this parameter, decide which query shape is
    ''' used.
    ''' </summary>
    Sub PrikaziNew(ByVal Fakturirano As Integer)
        Try
            ' poruka_radim is called with False before the query and with True afterwards. This
            ' first call has its own Try, so a failure in it does not stop the query.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try
        Try
            Dim mt As Integer
            Dim idkupac As Integer
            Dim SQLScript As String
            SQLScript = ""
            Dim SQLOrder As String
            Dim sqlgrupa As String

            ' When set, mt adds 1 and idkupac adds 2, so their sum picks one of four filters: 0
            ' none, 1 MT only, 2 customer only, 3 both. For example, an MT with no customer gives
            ' 1 + 0 = 1, which adds only the MT condition.
            If cboMT.SelectedValue = 0 Then
                mt = 0
            Else
                mt = 1
            End If
            If cboKupac.SelectedValue = 0 Then
                idkupac = 0
            Else
                idkupac = 2
            End If
            SQLOrder = ""
            ' Sorting by date uses max(MPRGlava.Datum) because the invoiced query with per-invoice
            ' grouping has no Datum in its GROUP BY. An aggregate stays valid under both
            ' groupings.
            If rbSortPoDatumu.Checked = True Then
                SQLOrder = " ORDER BY max(MPRGlava.Datum) "
            Else
                ' The number sort follows the mode: BrojR1 for uninvoiced receipts, BrojFakture
                ' for invoiced ones. Each is grouped in its own query.
                If rbNefakturirano.Checked = True Then
                    SQLOrder = " ORDER BY MPRGlava.BrojR1 "
                Else
                    SQLOrder = " ORDER BY MPRGlava.BrojFakture "
                End If
            End If
            ' The uninvoiced query groups by receipt ID, so each receipt gives one row. Only
            ' receipts with a payment row whose VrstePlacanja.Vrsta is 3 are included.
            If rbNefakturirano.Checked = True Then
                'neFakturirani
                Select Case mt + idkupac
                    Case 0
                        ' Iznos is the sum of item amounts reduced by the header Popust percent.
                        ' For example, items of 100 and 50 with Popust 10 give 150 * 0.9 = 135,
                        ' and Fakturirano repeats the same value. BrojRacuna joins max(BrRacuna),
                        ' MT and Kasa with dashes, such as 17-2-1. The date filter runs from
                        ' midnight on the Od day to 23:59:59 on the Do day.
                        SQLScript = " SELECT MPRGlava.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza, CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,mprglava.mt) + '-' + CONVERT(nvarchar,mprglava.kasa) as BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & " GROUP BY MPRGlava.ID, Adresar.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1,MPRGlava.BezPoreza,MPRGlava.DatumFakture " _
                                         & SQLOrder
                    Case 1
                        ' Same query as case 0, with an added condition on the selected MT.
                        SQLScript = " SELECT MPRGlava.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,mprglava.mt) + '-' + CONVERT(nvarchar,mprglava.kasa) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (Mprglava.MT=" & cboMT.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & " GROUP BY MPRGlava.ID, Adresar.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1,MPRGlava.BezPoreza,MPRGlava.DatumFakture " _
                                        & SQLOrder
                    Case 2
                        ' Same query as case 0, filtered to the selected customer through
                        ' MprGlava.Kupac.
                        SQLScript = " SELECT MPRGlava.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,mprglava.mt) + '-' + CONVERT(nvarchar,mprglava.kasa) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (MprGlava.Kupac=" & cboKupac.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & " GROUP BY MPRGlava.ID, Adresar.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1,MPRGlava.BezPoreza,MPRGlava.DatumFakture " _
                                        & SQLOrder
                    Case 3
                        ' Same query as case 0, filtered by both the selected MT and the selected
                        ' customer.
                        SQLScript = " SELECT MPRGlava.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,mprglava.mt) + '-' + CONVERT(nvarchar,mprglava.kasa) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (Mprglava.MT=" & cboMT.SelectedValue & ") AND (MprGlava.Kupac=" & cboKupac.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & " GROUP BY MPRGlava.ID, Adresar.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojR1,MPRGlava.BezPoreza,MPRGlava.DatumFakture " _
                                        & SQLOrder
                End Select
            Else
                ' With cb_poBrFakture unchecked, the query still gives one row per receipt. With
                ' it checked, ID and Datum leave the GROUP BY, so every receipt sharing MT, Kasa,
                ' customer, BrojFakture, BezPoreza and DatumFakture collapses into one row that
                ' sums all their amounts.
                If cb_poBrFakture.Checked = False Then
                    sqlgrupa = " GROUP BY MPRGlava.ID, Adresar.ID, Adresar.NazivTvrtke, MPRGlava.Datum, MPRGlava.MT, MPRGlava.Kasa, MPRGlava.BrojFakture,MPRGlava.BezPoreza,MPRGlava.DatumFakture "
                Else
                    sqlgrupa = " GROUP BY MPRGlava.MT, MPRGlava.Kasa,Adresar.ID, Adresar.NazivTvrtke, MPRGlava.BrojFakture,MPRGlava.BezPoreza,MPRGlava.DatumFakture "
                End If

                Select Case mt + idkupac
                    Case 0

                        ' ID, Datum, MT and Kasa are wrapped in max() so the query stays valid
                        ' under either GROUP BY. The aliases keep the uninvoiced query's column
                        ' names, with BrojFakture shown as BrojR1, so the grid binds to the same
                        ' columns in both modes.
                        SQLScript = " SELECT max(MPRGlava.ID) ID, Adresar.NazivTvrtke, max(MPRGlava.Datum) Datum, max(MPRGlava.MT) MT, max(MPRGlava.Kasa) Kasa, MPRGlava.BrojFakture as BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,max(mprglava.mt)) + '-' + CONVERT(nvarchar,max(mprglava.kasa)) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & sqlgrupa _
                                        & SQLOrder
                    Case 1
                        ' The invoiced query restricted to the selected MT. Grouping and ordering
                        ' come from sqlgrupa and SQLOrder as above.
                        SQLScript = " SELECT max(MPRGlava.ID) ID, Adresar.NazivTvrtke, max(MPRGlava.Datum) Datum, max(MPRGlava.MT) MT, max(MPRGlava.Kasa) Kasa, MPRGlava.BrojFakture as BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,max(mprglava.mt)) + '-' + CONVERT(nvarchar,max(mprglava.kasa)) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (Mprglava.MT=" & cboMT.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & sqlgrupa _
                                        & SQLOrder
                    Case 2
                        ' The invoiced query restricted to the selected customer.
                        SQLScript = " SELECT max(MPRGlava.ID) ID, Adresar.NazivTvrtke, max(MPRGlava.Datum) Datum, max(MPRGlava.MT) MT, max(MPRGlava.Kasa) Kasa, MPRGlava.BrojFakture as BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,max(mprglava.mt)) + '-' + CONVERT(nvarchar,max(mprglava.kasa)) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (MprGlava.Kupac=" & cboKupac.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & sqlgrupa _
                                        & SQLOrder
                    Case 3

                        ' The invoiced query restricted to both the selected MT and the selected
                        ' customer.
                        SQLScript = " SELECT max(MPRGlava.ID) ID, Adresar.NazivTvrtke, max(MPRGlava.Datum) Datum, max(MPRGlava.MT) MT, max(MPRGlava.Kasa) Kasa, MPRGlava.BrojFakture as BrojR1, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) AS Iznos, Adresar.ID as IDKupca, SUM(MprStavke.Iznos * (1-(MPRGlava.Popust/100))) as Fakturirano,MPRGlava.BezPoreza,CONVERT(nvarchar,max(MPRGlava.BrRacuna)) + '-' + CONVERT(nvarchar,max(mprglava.mt)) + '-' + CONVERT(nvarchar,max(mprglava.kasa)) BrojRacuna,MPRGlava.DatumFakture  " _
                                        & "FROM MPRGlava INNER JOIN " _
                                        & " MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN " _
                                        & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " _
                                        & " Adresar ON MPRGlava.Kupac = Adresar.ID INNER JOIN " _
                                        & " VrstePlacanja on Mprplacanja.IDPlacanja=VrstePlacanja.ID " _
                                        & " WHERE (MprGlava.Fakturirano=" & Fakturirano & ") AND (VrstePlacanja.Vrsta=3) and (Mprglava.MT=" & cboMT.SelectedValue & ") AND (MprGlava.Kupac=" & cboKupac.SelectedValue & ") " _
                                        & " AND MPRGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " _
                                        & sqlgrupa _
                                        & SQLOrder
                End Select
            End If
            ' The whole result table replaces the grid's data source. Any exception in building or
            ' running the query skips this and goes to the Catch.
            dgGlava.DataSource = modSmartOffice.SelectResult(SQLScript, Nothing, True)
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' poruka_radim(True) runs on the failure path as well, so the False call at the start
            ' is always followed by a True call.
            poruka_radim(True, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Switches to invoiced mode: hides the gbZbirno group, relabels the action button for
    ''' printing, reloads with flag 1, and then calls SrediGrid on the newly bound data.
    ''' </summary>
    Private Sub rbFakturirano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFakturirano.Click
        gbZbirno.Visible = False
        btnFaktura.Text = "Ispis"
        PrikaziNew(1)
        SrediGrid()
    End Sub
    ''' <summary>
    ''' Switches to uninvoiced mode: shows gbZbirno and the Odabir column before reloading with flag
    ''' 0, so rows can be picked for invoicing.
    ''' </summary>
    Private Sub rbNefakturirano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNefakturirano.Click
        gbZbirno.Visible = True
        btnFaktura.Text = "Fakturiraj"
        dgGlava.Columns.Item("Odabir").Visible = True
        PrikaziNew(0)
        SrediGrid()
    End Sub


#End Region
    Private Sub dgGlava_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgGlava.CellContentClick

    End Sub

    ''' <summary>
    ''' This handler fires on both checking and unchecking. Both branches reset chkOznaciRacune to
    ''' unchecked, so a mode change never keeps receipts marked from before.
    ''' </summary>
    Private Sub rbFakturirano_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFakturirano.CheckedChanged
        If rbFakturirano.Checked = True Then
            ' In invoiced mode the text-change button follows the MT rule used in
            ' cboMT_SelectedIndexChanged: it is enabled only when an MT is chosen.
            If cboMT.SelectedValue = 0 Then
                btnPromjenaTeksta.Enabled = False
            Else
                btnPromjenaTeksta.Enabled = True
            End If
            btnOtkljucaj.Visible = True
            chkOznaciRacune.Checked = False
            chkOznaciRacune.Visible = False
            cb_poBrFakture.Visible = True
        Else
            btnPromjenaTeksta.Enabled = False
            btnOtkljucaj.Visible = False
            ' The receipt-marking checkbox appears only when a customer is chosen and rbZbirnoDA
            ' is checked. The And operator evaluates both conditions.
            If cboKupac.SelectedValue <> 0 And rbZbirnoDA.Checked = True Then
                chkOznaciRacune.Checked = False
                chkOznaciRacune.Visible = True
            Else
                chkOznaciRacune.Checked = False
                chkOznaciRacune.Visible = False
            End If
            ' Clearing cb_poBrFakture means the next switch to invoiced mode starts from one row
            ' per receipt. The checkbox only affects the invoiced query.
            cb_poBrFakture.Checked = False
            cb_poBrFakture.Visible = False
        End If
    End Sub
End Class
