' Shows the receipts of the location chosen in cboMT and the register chosen in cboKasa, reading
' one of two table sets picked by rbZakljuceni: MprGlava, MprStavke, MprPorezi and MprPlacanja
' when it is checked, or RacuniG, RacuniS, RacuniPorezi and RacuniP otherwise. Prikaz rebinds the
' item and payment grids to empty layouts, then fills dgvGlave with one row per receipt and
' nudUkupanIznos with the summed payments. PrikaziStavke loads the items, payments, operator and
' buyer of a single receipt ID. cboMT_SelectedValueChanged reloads cboKasa, whose selected value
' Prikaz uses as the Kasa filter. Every query is built by joining control values into the SQL
' text.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reloads the receipt list for the current filters. The empty grid queries before the Try are
    ''' not guarded, so an error there reaches the caller; errors in the header and total queries
    ''' are caught below.
    ''' </summary>
    Sub Prikaz()

        Dim SQLupit As String = ""
        Dim dt As DataTable
        Dim UvjetOperatera As String = ""


        ' poruka_radim is called with False before the queries and with True on both the success
        ' and failure paths. DoEvents lets the form handle pending messages before the queries
        ' start. Any error from these two calls is ignored.
        Try
            Call modSmartOffice.poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try



        ' Both branches filter on ID = -1, so unless a receipt has that ID the item and payment
        ' grids get the query's columns and no rows. A receipt picked from the old list therefore
        ' stops showing its items after a reload.
        If rbZakljuceni.Checked = True Then


            ' The nested selects turn tax rows into columns: rows with vrstaporeza 0 become the
            ' PorezID/Osnovica/Stopa/IznosPoreza set and rows with vrstaporeza 1 become the pp
            ' set, matched on id and brstavke. Because pp is joined onto pdv, an item with no
            ' vrstaporeza 0 row gets null in every tax column, even if it has a vrstaporeza 1 row.
            ' An item with two rows of the same kind is listed twice.
            SQLupit = " select mprstavke.ID as IDStavke,mprstavke.BrStavke,mprstavke.nazivartikla,mprstavke.kolicina, " _
                    & " mprstavke.popust, mprstavke.ambalaza, mprstavke.MPC, mprstavke.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " _
                    & " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " _
                    & " from mprstavke  Left Join " _
                    & " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " _
                    & " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " _
                    & " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as pdvid, " _
                    & " mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " _
                    & " mprporezi.iznosporeza as pdviznosporeza " _
                    & " from mprporezi where mprporezi.vrstaporeza=0)pdv " _
                    & " Left Join " _
                    & " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as ppid, " _
                    & " mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa, mprporezi.iznosporeza as ppiznosporeza " _
                    & " from mprporezi where mprporezi.vrstaporeza=1)pp " _
                    & " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " _
                    & " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " _
                    & " where mprstavke.ID = -1 ORDER BY MprStavke.BrStavke "

            dt = SelectResult(SQLupit, Nothing, True)
            dgvStavke.DataSource = dt
            dt = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from MprPlacanja LEFT Join VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where MprPlacanja.ID=-1", Nothing, True)
            dgvPlacanja.DataSource = dt

        Else

            ' Same tax pivot as the closed branch, over RacuniS and RacuniPorezi. The columns come
            ' in a different order, but their names match, so the grid gets the same column names.
            SQLupit = " select racunis.id as IDStavke,racunis.brstavke,racunis.nazivartikla,racunis.kolicina, " _
                    & " racunis.MPC,racunis.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " _
                    & " racunis.popust, racunis.ambalaza, " _
                    & " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " _
                    & " from racunis  Left Join " _
                    & " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " _
                    & " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " _
                    & " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " _
                    & " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " _
                    & " RacuniPorezi.iznosporeza as pdviznosporeza " _
                    & " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " _
                    & " Left Join " _
                    & " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " _
                    & " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " _
                    & " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " _
                    & " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " _
                    & " on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " _
                    & " where racunis.ID = -1 ORDER BY racunis.BrStavke "

            dt = SelectResult(SQLupit, Nothing, True)
            dgvStavke.DataSource = dt
            dt = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=-1", Nothing, True)
            dgvPlacanja.DataSource = dt

        End If


        ' The condition starts with " and" because it is appended after the other WHERE terms. It
        ' is added to both the header query and the total query, so the list and the total always
        ' use the same operator filter.
        If chkFilterOperater.Checked = True Then
            UvjetOperatera = " and Operater=" & cboFilterOperater.SelectedValue
        Else
            UvjetOperatera = ""
        End If

        '----Prikaz Glava---------------------------------
        Try


            ' The inner select joins each header to its payments and groups by the header columns.
            ' Iznos is therefore the sum of that receipt's payments, and a receipt with no payment
            ' rows is left out. BrojHEX converts BrRacuna to three bytes and prints them as six
            ' hex digits with no 0x prefix, for example 255 gives 0000FF. The date filter covers
            ' the whole day of dtpDatum, from 00:00:00 to 23:59:59, as string literals.
            If rbZakljuceni.Checked = True Then

                '------saljemo MT,kasa,datum,uvjet operatera i dohvacamo podatke-----------

                dt = SelectResult("Select x.id,x.broj,x.brojhex,x.datum,x.datumracuna1,x.PopustRacun,x.iznos,x.ZKI, x.JIR, x.ParagonBrRacun" _
                                & " from (Select MPRGlava.ID, MprGlava.BrRacuna as Broj, CONVERT(char(6), CONVERT(VARBINARY(3),brracuna), 2) as BrojHEX, MprGlava.Datum, MPRGlava.Popust as PopustRacun," _
                                & " MprGlava.DatumRacuna + MprGlava.Sat as DatumRacuna1 ," _
                                & " sum(MPRPlacanja.Iznos) as Iznos, MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun" _
                                & " from MprGlava inner join MPRPlacanja  on mprglava.id=MPRPlacanja.id " _
                                & " where MPRGlava.mt=" & cboMT.SelectedValue & " and MprGlava.Kasa=" & cboKasa.SelectedValue _
                                & " and MprGlava.Datum between'" & Format(dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59") & "' " & UvjetOperatera _
                                & " GROUP BY MprGlava.ID,MprGlava.BrRacuna,MprGlava.Datum,MPRGlava.Popust,MprGlava.DatumRacuna,MprGlava.Sat,MPRGlava.ZKI, MPRGlava.JIR, MPRGlava.ParagonBrRacun)x" _
                                & " ORDER BY x.DatumRacuna1", Nothing, True)

                ' The grid is bound to the DataTable that SelectResult returns. dt is then reused
                ' for the total query.
                dgvGlave.DataSource = dt

                ' The total is computed in a separate query over the same MT, Kasa, date and
                ' operator filter. It sums the payment rows of the matching headers directly
                ' instead of adding up the grid rows.
                SQLupit = " SELECT sum(Iznos) as Iznos from MPRPlacanja where id in ( "
                SQLupit = SQLupit & " select ID" _
                                 & " From MprGlava where (MprGlava.mt=" & cboMT.SelectedValue & ")" _
                                 & " and (MprGlava.Kasa=" & cboKasa.SelectedValue & ")" _
                                 & " and (MprGlava.Datum between'" & Format(dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59") & "' " & UvjetOperatera & "" _
                                & "" _
                                & "))"
                dt = SelectResult(SQLupit, Nothing, True)
                ' SUM over no matching rows returns one row holding NULL, so an empty day shows 0
                ' here instead of failing on the assignment.
                If IsDBNull(dt.Rows(0).Item("Iznos")) Then
                    nudUkupanIznos.Value = 0
                Else
                    nudUkupanIznos.Value = dt.Rows(0).Item("Iznos")
                End If
            Else

                ' This branch has no date term, so it lists every receipt of the chosen location
                ' and register whatever dtpDatum shows. It keeps the same header, payment sum and
                ' hex-number logic as the closed branch.
                dt = SelectResult("Select x.id,x.broj,x.brojhex,x.datum,x.datumracuna1,x.PopustRacun,x.iznos,x.ZKI, x.JIR, x.ParagonBrRacun" _
                                & " from (Select RacuniG.ID, RacuniG.BrRacuna as Broj, CONVERT(char(6), CONVERT(VARBINARY(3),brracuna), 2) as BrojHEX," _
                                & " RacuniG.Datum, RacuniG.Popust as PopustRacun,RacuniG.DatumRacuna + RacuniG.Sat as DatumRacuna1 ," _
                                & " sum(RacuniP.Iznos) as Iznos, RacuniG.ZKI, RacuniG.JIR, RacuniG.ParagonBrRacun" _
                                & " from RacuniG inner join RacuniP  on RacuniG.id=RacuniP.id " _
                                & " where RacuniG.mt=" & cboMT.SelectedValue & " and RacuniG.Kasa=" & cboKasa.SelectedValue _
                                & UvjetOperatera _
                                & " GROUP BY RacuniG.ID,RacuniG.BrRacuna,RacuniG.Datum,RacuniG.Popust," _
                                & " RacuniG.DatumRacuna,RacuniG.Sat,RacuniG.ZKI, RacuniG.JIR, RacuniG.ParagonBrRacun)x" _
                                & " ORDER BY x.DatumRacuna1", Nothing, True)

                ' As in the closed branch, the header grid is bound before its total is queried.
                dgvGlave.DataSource = dt

                ' The operator condition sits inside the parentheses around the Kasa term, and the
                ' final two brackets close that group and the IN list. Like the list above, the
                ' sum has no date term.
                SQLupit = "SELECT sum(Iznos) as Iznos from RacuniP where id in ( "
                SQLupit = SQLupit & " select ID" _
                                 & " From RacuniG where (RacuniG.mt=" & cboMT.SelectedValue & ")" _
                                 & " and (RacuniG.Kasa=" & cboKasa.SelectedValue _
                                 & " " & UvjetOperatera & "" _
                                & "" _
                                & "))"
                dt = SelectResult(SQLupit, Nothing, True)
                ' The NULL check is needed for the same reason as in the closed branch: a register
                ' with no receipts gives a single NULL sum.
                If IsDBNull(dt.Rows(0).Item("Iznos")) Then
                    nudUkupanIznos.Value = 0
                Else
                    nudUkupanIznos.Value = dt.Rows(0).Item("Iznos")
                End If
            End If

            ' The selections are cleared so that no receipt looks chosen after a reload, since the
            ' item and payment grids are empty at this point.
            dgvGlave.ClearSelection()
            dgvStavke.ClearSelection()
            dgvPlacanja.ClearSelection()
            Call modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            ' On failure the header grid is unbound and the total is reset. The item and payment
            ' grids keep the empty layouts set earlier. The message text is the exception's own
            ' message.
            Call modSmartOffice.poruka_radim(True, "", "")
            dgvGlave.DataSource = Nothing
            nudUkupanIznos.Value = 0
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Runs whenever cboMT's value changes, including while it is being bound, so cboKasa always
    ''' follows the current location.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedValueChanged

        Try

            Dim dt As DataTable

            ' Reloads the registers of the new location. Any error is ignored and cboKasa keeps
            ' its previous list. BrBrivovik, the ValueMember, is what Prikaz sends as Kasa.
            dt = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DataSource = dt
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboMT_GotFocus(sender As Object, e As EventArgs) Handles cboMT.GotFocus

    End Sub
    Private Sub cboMT_LostFocus(sender As Object, e As EventArgs) Handles cboMT.LostFocus

    End Sub
    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Loads the details of receipt IDRacuna from the table set chosen by rbZakljuceni. The item
    ''' and payment queries are not guarded, so their errors reach the caller. The operator and
    ''' buyer steps each have their own Try, so a failure in one does not stop the other.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal IDRacuna As Long)
        Dim SQLupit As String = ""
        Dim dt As DataTable

        ' The box is cleared first, so when the new receipt has no buyer, or the buyer lookup
        ' fails, the previous receipt's buyer does not stay on screen.
        txtKupac.Clear()

        ' These item queries add Sifra and EAN, which the empty layout from Prikaz lacks. The
        ' grid's column set therefore differs between the empty and the loaded state.
        If rbZakljuceni.Checked = True Then

            ' GlavniEAN=1 is tested in the join, so items whose article has no main EAN row are
            ' listed with an empty EAN. An article with more than one main EAN shows the item once.
            SQLupit = " select mprstavke.ID as IDStavke,mprstavke.BrStavke,Artikli.Sifra, Ean.EAN,mprstavke.nazivartikla,mprstavke.kolicina, " _
                    & " mprstavke.popust, mprstavke.ambalaza, mprstavke.MPC, mprstavke.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " _
                    & " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " _
                    & " from mprstavke  Left Join " _
                    & " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " _
                    & " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " _
                    & " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as pdvid, " _
                    & " mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " _
                    & " mprporezi.iznosporeza as pdviznosporeza " _
                    & " from mprporezi where mprporezi.vrstaporeza=0)pdv " _
                    & " Left Join " _
                    & " (select mprporezi.id,mprporezi.brstavke, mprporezi.porezid as ppid, " _
                    & " mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa, mprporezi.iznosporeza as ppiznosporeza " _
                    & " from mprporezi where mprporezi.vrstaporeza=1)pp " _
                    & " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " _
                    & " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " _
                    & " LEFT JOIN " _
                    & " Artikli on MprStavke.IDArtikla=Artikli.ID " _
                    & " LEFT JOIN " _
                    & " (select IDArtikla, MIN(EAN) as EAN from EAN where GlavniEAN=1 group by IDArtikla) EAN on MprStavke.IDArtikla =  EAN.IDArtikla" _
                    & " where mprstavke.ID = " & IDRacuna & " ORDER BY MprStavke.BrStavke "

            ' Items are bound first and then payments. Both are filtered by the same IDRacuna, and
            ' payment names come from VrstePlacanja through a left join, so a payment with an
            ' unknown type shows an empty name.
            dt = SelectResult(SQLupit, Nothing, True)
            dgvStavke.DataSource = dt
            dt = SelectResult("Select Naziv as NazivPlacanja, Iznos as IznosPlacanja from MprPlacanja LEFT Join VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where MprPlacanja.ID=" & IDRacuna, Nothing, True)
            dgvPlacanja.DataSource = dt

        Else

            ' Same item query for the RacuniS and RacuniPorezi tables, with Artikli for Sifra and
            ' the smallest main EAN per article.
            SQLupit = " select racunis.id as IDStavke,racunis.brstavke, Artikli.Sifra, EAN.EAN,racunis.nazivartikla,racunis.kolicina, " _
                    & " racunis.MPC,racunis.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " _
                    & " racunis.popust, racunis.ambalaza, " _
                    & " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza " _
                    & " from racunis  Left Join " _
                    & " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " _
                    & " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " _
                    & " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " _
                    & " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " _
                    & " RacuniPorezi.iznosporeza as pdviznosporeza " _
                    & " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " _
                    & " Left Join " _
                    & " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " _
                    & " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " _
                    & " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " _
                    & " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " _
                    & " on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " _
                    & " LEFT JOIN " _
                    & " Artikli on RacuniS.IDArtikla=Artikli.ID " _
                    & " LEFT JOIN " _
                    & " (select IDArtikla, MIN(EAN) as EAN from EAN where GlavniEAN=1 group by IDArtikla) EAN on RacuniS.IDArtikla =  EAN.IDArtikla" _
                    & " where racunis.ID = " & IDRacuna & " ORDER BY racunis.BrStavke "

            dt = SelectResult(SQLupit, Nothing, True)
            dgvStavke.DataSource = dt
            ' Payments of the receipt from RacuniP, joined to VrstePlacanja in the same way as the
            ' closed branch.
            dt = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=" & IDRacuna, Nothing, True)
            dgvPlacanja.DataSource = dt

        End If


        ' Sets the operator filter combo to the receipt's operator. When chkFilterOperater is
        ' checked, the next Prikaz call filters the list by this operator. If no header row
        ' exists, Rows(0) throws, and the message includes the exception text.
        Try
            If rbZakljuceni.Checked = True Then
                dt = SelectResult("Select Operater from MPRGlava where ID=" & IDRacuna, Nothing, True)
            Else
                dt = SelectResult("Select Operater from RacuniG where ID=" & IDRacuna, Nothing, True)
            End If

            ' Rows(0) assumes the header query returned a row; if it returned none, the Catch
            ' below reports the failure.
            cboFilterOperater.SelectedValue = dt.Rows(0).Item("Operater")
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5126, "GREŠKA PRI POSTAVLJANJU OPERATERA !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK)
        End Try


        ' Kupac 0 matches neither branch, so txtKupac stays empty. A non-zero Kupac with BrojR1 0
        ' is looked up in AdresarEvidencijski using Naziv. A non-zero BrojR1 is looked up in
        ' Adresar using NazivTvrtke. Either way the text has five lines: name, address, PTT and
        ' city, then MB and OIB with their labels.
        Try
            Dim dtKupac As DataTable = Nothing

            If rbZakljuceni.Checked = True Then
                dt = SelectResult("Select Kupac, BrojR1 from MPRGlava where ID=" & IDRacuna, Nothing, True)

                If dt.Rows.Count > 0 Then

                    ' And evaluates both comparisons, so Kupac and BrojR1 are both read before the
                    ' branch is chosen.
                    If dt.Rows(0).Item("Kupac") <> 0 And dt.Rows(0).Item("BrojR1") = 0 Then

                        ' The buyer ID from the header is joined into the SQL. If no address row
                        ' is found, the box stays empty without a message.
                        dtKupac = SelectResult("Select Naziv, Adresa, PTT, Grad, MB, PB from AdresarEvidencijski where ID=" & dt.Rows(0).Item("Kupac"), Nothing, True)

                        If dtKupac.Rows.Count > 0 Then
                            txtKupac.Text = dtKupac.Rows(0).Item("Naziv") & vbCrLf & _
                                            dtKupac.Rows(0).Item("Adresa") & vbCrLf & _
                                            dtKupac.Rows(0).Item("PTT") & " " & dtKupac.Rows(0).Item("Grad") & vbCrLf & _
                                            MLString.ml_string(5127, "MB: ") & dtKupac.Rows(0).Item("MB") & vbCrLf & _
                                            MLString.ml_string(5128, "OIB: ") & dtKupac.Rows(0).Item("PB")
                        End If

                    ElseIf dt.Rows(0).Item("Kupac") <> 0 And dt.Rows(0).Item("BrojR1") <> 0 Then

                        ' Same text layout as the first branch, but the name comes from the
                        ' NazivTvrtke column of Adresar.
                        dtKupac = SelectResult("Select NazivTvrtke, Adresa, PTT, Grad, MB, PB from Adresar where ID=" & dt.Rows(0).Item("Kupac"), Nothing, True)

                        If dtKupac.Rows.Count > 0 Then
                            txtKupac.Text = dtKupac.Rows(0).Item("NazivTvrtke") & vbCrLf & _
                                            dtKupac.Rows(0).Item("Adresa") & vbCrLf & _
                                            dtKupac.Rows(0).Item("PTT") & " " & dtKupac.Rows(0).Item("Grad") & vbCrLf & _
                                            MLString.ml_string(5127, "MB: ") & dtKupac.Rows(0).Item("MB") & vbCrLf & _
                                            MLString.ml_string(5128, "OIB: ") & dtKupac.Rows(0).Item("PB")
                        End If

                    End If

                End If
            Else

                ' Same buyer lookup as the closed branch, reading Kupac and BrojR1 from RacuniG.
                dt = SelectResult("Select Kupac, BrojR1 from RacuniG where ID=" & IDRacuna, Nothing, True)

                If dt.Rows.Count > 0 Then

                    ' The same three cases apply: Kupac 0 leaves the box empty, BrojR1 0 uses
                    ' AdresarEvidencijski and any other BrojR1 uses Adresar.
                    If dt.Rows(0).Item("Kupac") <> 0 And dt.Rows(0).Item("BrojR1") = 0 Then

                        dtKupac = SelectResult("Select Naziv, Adresa, PTT, Grad, MB, PB from AdresarEvidencijski where ID=" & dt.Rows(0).Item("Kupac"), Nothing, True)

                        If dtKupac.Rows.Count > 0 Then
                            txtKupac.Text = dtKupac.Rows(0).Item("Naziv") & vbCrLf & _
                                            dtKupac.Rows(0).Item("Adresa") & vbCrLf & _
                                            dtKupac.Rows(0).Item("PTT") & " " & dtKupac.Rows(0).Item("Grad") & vbCrLf & _
                                            MLString.ml_string(5127, "MB: ") & dtKupac.Rows(0).Item("MB") & vbCrLf & _
                                            MLString.ml_string(5128, "OIB: ") & dtKupac.Rows(0).Item("PB")
                        End If

                    ElseIf dt.Rows(0).Item("Kupac") <> 0 And dt.Rows(0).Item("BrojR1") <> 0 Then

                        ' If the Adresar query finds no row, txtKupac keeps the empty text set at
                        ' the start.
                        dtKupac = SelectResult("Select NazivTvrtke, Adresa, PTT, Grad, MB, PB from Adresar where ID=" & dt.Rows(0).Item("Kupac"), Nothing, True)

                        If dtKupac.Rows.Count > 0 Then
                            txtKupac.Text = dtKupac.Rows(0).Item("NazivTvrtke") & vbCrLf & _
                                            dtKupac.Rows(0).Item("Adresa") & vbCrLf & _
                                            dtKupac.Rows(0).Item("PTT") & " " & dtKupac.Rows(0).Item("Grad") & vbCrLf & _
                                            MLString.ml_string(5127, "MB: ") & dtKupac.Rows(0).Item("MB") & vbCrLf & _
                                            MLString.ml_string(5128, "OIB: ") & dtKupac.Rows(0).Item("PB")
                        End If

                    End If

                End If

            End If
        Catch ex As Exception
            ' Unlike the operator step, this message does not include the exception text, and
            ' txtKupac keeps whatever was set before the failure.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5129, "GREŠKA PRI ČITANJU PODATAKA KUPCA !"), MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
