' Gathers the not-yet-closed (Zakljuceno=0) incoming documents for one MT and shows them as one
' flat list in the dgvPristigliPodaci grid. Prikaz builds an unbound DataTable, then queries five
' sources in a fixed order: inter-warehouse entries, calculations, production calculations,
' manually created records, and pending price lists per till. It appends at most one row per
' document, so the grid lists the sources in that order, each sorted by its own query. For each
' document it compares the number of distinct article IDs on its lines with how many of those IDs
' exist in Artikli, and writes any unknown articles into the NazivDatoteke text. All reads go
' through SelectResult, and the grid is rebound only at the very end.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds the whole list from fresh queries on every call. Nothing from a previous call is
    ''' kept or merged, and an early exit leaves the grid's current data source untouched.
    ''' </summary>
    Sub Prikaz()

        ' Reads the default MT code from the stored application settings. When none is saved, the
        ' fallback "0" converts to 0 and every later query then filters on MT 0. The value is
        ' concatenated into the SQL text of each section.
        Dim MT As Long = GetSetting("Bratenex", "OM", "DefMT", "0")

        ' Holds the count of distinct article IDs on the current document's lines. It is
        ' reassigned for each document in every section and is only compared with the count of
        ' those IDs that are found in Artikli.
        Dim j As Integer = 0

        Dim RID As Long = 0

        ' This table becomes the grid's data source. Its columns are typed, so the formatted date
        ' strings assigned below are converted to DateTime by the DataTable on assignment, and a
        ' string it cannot parse throws there.
        Dim dtTmp As New DataTable("dtTmp")
        Dim dcNaziv As New DataColumn("Naziv", System.Type.GetType("System.String"))
        Dim dcBroj As New DataColumn("Broj", System.Type.GetType("System.Int64"))
        Dim dcDatum As New DataColumn("Datum", System.Type.GetType("System.DateTime"))
        Dim dcID As New DataColumn("ID", System.Type.GetType("System.Int64"))
        ' NazivDatoteke is used as a free-text detail field. It stays empty when nothing is wrong;
        ' otherwise it holds the list of unknown articles and/or the raw code of a dispatching MT
        ' or supplier that could not be resolved.
        Dim dcNazivDoc As New DataColumn("NazivDatoteke", System.Type.GetType("System.String"))
        Dim dcVrijediOd As New DataColumn("VrijediOd", System.Type.GetType("System.DateTime"))
        Dim dcVrstaSkladista As New DataColumn("VrstaSkladista", System.Type.GetType("System.String"))

        Dim dcVrijediDo As New DataColumn("VrijediDo", System.Type.GetType("System.DateTime"))

        dtTmp.Columns.Add(dcNaziv)
        dtTmp.Columns.Add(dcBroj)
        dtTmp.Columns.Add(dcDatum)
        dtTmp.Columns.Add(dcID)
        dtTmp.Columns.Add(dcNazivDoc)
        dtTmp.Columns.Add(dcVrijediOd)
        dtTmp.Columns.Add(dcVrstaSkladista)

        dtTmp.Columns.Add(dcVrijediDo)

        ' Only the number of rows marked Centrala=1 matters here. Zero or one such row lets the
        ' method continue, and the row contents are not used.
        Dim dtMT As DataTable = SelectResult("Select * from MT where Centrala=1")
        Dim dtCetr As DataTable
        Dim dtName As DataTable
        Dim dtNameArt As DataTable
        Dim NazivMjestaTroska As String

        ' With more than one central MT, the method warns and returns before any row is built, so
        ' the grid keeps whatever it showed before.
        If dtMT.Rows.Count > 1 Then
            XtraMessageBox.Show(ml_string(5433, "POSTOJI VIŠE MJESTA TROŠKA POSTAVLJENIH KAO CENTRALA.") + vbCrLf, ml_string(3143, "PRISTIGLI PODACI"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '*****************
        'Medjuskladišni ulaz
        '*****************

        dtCetr = SelectResult("Select MedjusklG.ID from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Dopremno=" & MT & " and Ulaz=1 and Zakljuceno=0 and Godina=" & DateTime.Now.Year & " group by MedjusklG.ID,Datum order by Datum")

        ' The header query selects documents where this MT is the receiving side (Dopremno), with
        ' Ulaz=1, not closed, and in the current year. The inner join with MedjusklS drops headers
        ' without lines, and the GROUP BY leaves one ID per header, ordered by Datum.
        For k = 0 To dtCetr.Rows.Count - 1

            ' Gets the distinct article IDs on the document's lines. An empty result skips the
            ' document, so no row is added for it.
            dtName = SelectResult("Select IDArtikla from MedjusklS where idGlave=" & dtCetr.Rows(k)("ID") & " group by IDArtikla")

            If dtName.Rows.Count > 0 Then

                j = dtName.Rows.Count

                ' Joins the same lines to Artikli, so only IDs that exist there survive, and
                ' equality with j means every article is known. Example: lines with IDs 10, 10, 11
                ' and 12 give j = 3; if 12 is missing from Artikli, this query returns 2 rows and
                ' the document takes the unknown-articles branch.
                dtNameArt = SelectResult("select Artikli.id from MedjusklS INNER Join Artikli on MedjusklS.IDArtikla=Artikli.ID where MedjusklS.IDGlave=" & dtCetr.Rows(k)("ID") & " group by Artikli.id")

                If dtNameArt.Rows.Count = j Then

                    ' Looks up the dispatching MT (Otpremno) in the MT table to get its name.
                    ' dtNameArt is reused for each successive query, so the previous result is
                    ' gone after this assignment.
                    dtNameArt = SelectResult("Select MT.MT, MT.NazivMT from MT INNER JOIN MedjusklG on MedjusklG.Otpremno=MT.MT where MedjusklG.ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then
                        ' NazivMjestaTroska is shared by all sections, but it is always assigned
                        ' just before it is used, so a value left from an earlier document is
                        ' never written into a row.
                        NazivMjestaTroska = dtNameArt.Rows(0)("NazivMT")

                        ' Re-reads the header, again filtering on Ulaz=1. The literal Dokument
                        ' text becomes Naziv, with the MT name appended in parentheses.
                        dtNameArt = SelectResult("SELECT 'MEĐUSKLADIŠNI ULAZ ' as Dokument, RbMedjuskl as Broj, Datum as Datum, VrstaSkladista FROM MedjusklG where Ulaz=1 and ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument") & "(" & NazivMjestaTroska & ")"
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            ' ID holds the MedjusklG header ID. Other sections store their own
                            ' header IDs, or a till number, in the same column, so equal ID values
                            ' can appear in rows of different sections.
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = ""
                            ' An inter-warehouse entry has no validity range of its own, so the
                            ' document date fills both VrijediOd and VrijediDo, time part
                            ' included.
                            dtrowTmp("VrijediOd") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = dtNameArt.Rows(0)("Datum")
                            dtTmp.Rows.Add(dtrowTmp)

                            dtNameArt = Nothing

                        End If
                    Else
                        ' Handles the case where the dispatching MT is not in the MT table. Its
                        ' raw Otpremno code is shown in NazivDatoteke instead, and Naziv gets no
                        ' name in parentheses.
                        Dim NazivTvrtkeDobavljaaca As String = ""

                        dtNameArt = SelectResult("SELECT 'MEĐUSKLADIŠNI ULAZ ' as Dokument, RbMedjuskl as Broj, Datum as Datum, VrstaSkladista, Otpremno FROM MedjusklG where Ulaz=1 and ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            ' The text starts with a line break, so NazivDatoteke here is an empty
                            ' first line followed by the OTPREMNO MT line.
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & vbCrLf & "OTPREMNO MT: " & dtNameArt.Rows(0)("Otpremno") & vbCrLf

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = dtNameArt.Rows(0)("Datum")
                            dtTmp.Rows.Add(dtrowTmp)

                            dtNameArt = Nothing

                        End If
                    End If

                Else
                    ' Handles documents with at least one article ID missing from Artikli.
                    ' NazivDatoteke first collects one entry per unknown article, then the header
                    ' row is added in the same way as in the known-articles case.
                    Dim NazivTvrtkeDobavljaaca As String = ""

                    ' NOT IN against Artikli keeps only the unknown IDs. Grouping by both
                    ' IDArtikla and EAN gives one entry per distinct pair, so a single ID stored
                    ' with two EANs is listed twice.
                    dtNameArt = SelectResult("Select MedjusklS.IDArtikla,MedjusklS.EAN from MedjusklS where MedjusklS.IDArtikla not in (Select ID from Artikli) and MedjusklS.IDGlave=" & dtCetr.Rows(k)("ID") & " group by MedjusklS.IDArtikla,MedjusklS.EAN")

                    If dtNameArt.Rows.Count > 0 Then

                        For Counter = 0 To dtNameArt.Rows.Count - 1

                            ' Each entry repeats the ARTIKLI: heading. Example: unknown IDs 12 and
                            ' 15 produce ARTIKLI:, IDArtikla: 12, a tab and its EAN, then ARTIKLI:
                            ' again before the line for 15.
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & ml_string(5434, "ARTIKLI:") & vbCrLf & "IDArtikla: " & dtNameArt.Rows(Counter)("IDArtikla") & vbTab & "EAN: " & dtNameArt.Rows(Counter)("EAN") & vbCrLf

                        Next
                    End If

                    ' The MT lookup runs after the article list is built. When the MT is found,
                    ' NazivDatoteke holds only the missing articles, and Naziv still shows the MT
                    ' name.
                    dtNameArt = SelectResult("Select MT.MT, MT.NazivMT from MT INNER JOIN MedjusklG on MedjusklG.Otpremno=MT.MT where MedjusklG.ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then

                        NazivMjestaTroska = dtNameArt.Rows(0)("NazivMT")

                        dtNameArt = SelectResult("SELECT 'MEĐUSKLADIŠNI ULAZ ' as Dokument, RbMedjuskl as Broj, Datum as Datum, VrstaSkladista FROM MedjusklG where Ulaz=1 and ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument") & "(" & NazivMjestaTroska & ")"
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))

                            dtrowTmp("VrijediDo") = dtNameArt.Rows(0)("Datum")

                            dtTmp.Rows.Add(dtrowTmp)

                            dtNameArt = Nothing

                        End If
                    Else
                        dtNameArt = SelectResult("SELECT 'MEĐUSKLADIŠNI ULAZ ' as Dokument, RbMedjuskl as Broj, Datum as Datum, VrstaSkladista, Otpremno FROM MedjusklG where Ulaz=1 and ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            ' In this branch, NazivDatoteke gets the unknown-article list first
                            ' and then, after a line break, the raw Otpremno code.
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & vbCrLf & ml_string(5435, "OTPREMNO MT: ") & dtNameArt.Rows(0)("Otpremno") & vbCrLf

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = dtNameArt.Rows(0)("Datum")
                            dtTmp.Rows.Add(dtrowTmp)

                            dtNameArt = Nothing
                        End If
                    End If
                End If
            End If

        Next

        ' Resets the tables between sections. The next section assigns each of them from its own
        ' queries before reading them.
        dtCetr = Nothing
        dtName = Nothing
        dtNameArt = Nothing
        '*****************
        'Kalkulacije
        '*****************
        dtCetr = SelectResult("Select KalkulacijeG.ID from KalkulacijeG inner join KalkulacijeS on KalkulacijeG.ID=KalkulacijeS.ID where MT=" & MT & " and Zakljuceno=0 and Godina=" & DateTime.Now.Year & " group by KalkulacijeG.ID,VrijediOd order by VrijediOd")

        ' Calculation headers of this MT, not closed and in the current year, that have lines in
        ' KalkulacijeS are joined on the shared ID column. Each appears once, ordered by
        ' VrijediOd.
        For k = 0 To dtCetr.Rows.Count - 1

            ' KalkulacijeS lines point to their header through the column named ID itself, unlike
            ' MedjusklS, which uses IDGlave.
            dtName = SelectResult("Select IDArtikla from KalkulacijeS where ID=" & dtCetr.Rows(k)("ID") & " group by IDArtikla")

            If dtName.Rows.Count > 0 Then

                j = dtName.Rows.Count

                ' The count of these rows is compared with j in the same way as for
                ' inter-warehouse entries: equal counts mean every article on the calculation
                ' exists in Artikli.
                dtNameArt = SelectResult("select Artikli.id from KalkulacijeS INNER Join Artikli on KalkulacijeS.IDArtikla=Artikli.ID where KalkulacijeS.ID=" & dtCetr.Rows(k)("ID") & " group by Artikli.ID")

                'postoje svi artikli u pripremi na MT u skladistu SmartSkladistenje?
                If dtNameArt.Rows.Count = j Then

                    ' The supplier name comes from Adresar through KalkulacijeG.Dobavljac. In this
                    ' section, NazivMjestaTroska holds that supplier name.
                    dtNameArt = SelectResult("Select Adresar.ID, Adresar.NazivTvrtke from Adresar INNER JOIN KalkulacijeG on KalkulacijeG.Dobavljac=Adresar.ID where KalkulacijeG.ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then
                        NazivMjestaTroska = dtNameArt.Rows(0)("NazivTvrtke")

                        ' VrstaSkladista is the literal 'T' for every calculation. The validity
                        ' columns come from the header's own VrijediOd and VrijediDo rather than
                        ' from Datum.
                        dtNameArt = SelectResult("SELECT 'KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrijediOd as VrijediOd, 'T' as VrstaSkladista, VrijediDo as VrijediDo FROM KalkulacijeG where ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument") & "(" & NazivMjestaTroska & ")"
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = ""
                            ' The format's literal time part keeps only the date. A VrijediOd at
                            ' 14:30 becomes 00:00:00 of the same day, which the DateTime column
                            ' then parses back.
                            dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("VrijediOd"), "yyyy-MM-dd 00:00:00")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            ' VrijediDo passes through Trim as text and is parsed back by the
                            ' DateTime column, so unlike VrijediOd its time part is not cut to
                            ' midnight.
                            dtrowTmp("VrijediDo") = Trim(dtNameArt.Rows(0)("VrijediDo"))

                            dtTmp.Rows.Add(dtrowTmp)

                        End If
                    Else
                        ' Handles the case where no Adresar row matches the Dobavljac ID. The raw
                        ' ID goes into NazivDatoteke after a leading line break, and Naziv has no
                        ' supplier in parentheses.
                        dtNameArt = SelectResult("SELECT 'KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrijediOd as VrijediOd, 'T' as VrstaSkladista, VrijediDo as VrijediDo, Dobavljac FROM KalkulacijeG where ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            Dim NazivTvrtkeDobavljaaca As String = ""
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & vbCrLf & ml_string(5436, "DOBAVLJAČ: ") & dtNameArt.Rows(0)("Dobavljac") & vbCrLf

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("VrijediOd"), "yyyy-MM-dd 00:00:00")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = Trim(dtNameArt.Rows(0)("VrijediDo"))

                            dtTmp.Rows.Add(dtrowTmp)

                        End If
                    End If
                Else

                    ' Uses the same layout as the inter-warehouse unknown-articles branch, with
                    ' the supplier lookup taking the place of the MT lookup.
                    Dim NazivTvrtkeDobavljaaca As String = ""

                    'dohvat artikala koji ne postoje
                    dtNameArt = SelectResult("Select KalkulacijeS.IDArtikla,KalkulacijeS.EAN from KalkulacijeS where KalkulacijeS.IDArtikla not in (Select ID from Artikli) and KalkulacijeS.ID=" & dtCetr.Rows(k)("ID") & " group by KalkulacijeS.IDArtikla,KalkulacijeS.EAN")

                    If dtNameArt.Rows.Count > 0 Then

                        For Counter = 0 To dtNameArt.Rows.Count - 1

                            ' Each unknown article again adds its own ARTIKLI: heading, followed
                            ' by the ID and EAN on one line separated by a tab.
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & ml_string(5434, "ARTIKLI:") & vbCrLf & "IDArtikla: " & dtNameArt.Rows(Counter)("IDArtikla") & vbTab & "EAN: " & dtNameArt.Rows(Counter)("EAN") & vbCrLf

                        Next
                    End If

                    dtNameArt = SelectResult("Select Adresar.ID, Adresar.NazivTvrtke from Adresar INNER JOIN KalkulacijeG on KalkulacijeG.Dobavljac=Adresar.ID where KalkulacijeG.ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then
                        NazivMjestaTroska = dtNameArt.Rows(0)("NazivTvrtke")

                        dtNameArt = SelectResult("SELECT 'KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrijediOd as VrijediOd, 'T' as VrstaSkladista, VrijediDo as VrijediDo FROM KalkulacijeG where ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument") & "(" & NazivMjestaTroska & ")"
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            ' When the supplier is found, NazivDatoteke holds only the
                            ' unknown-article list, and the supplier name goes into Naziv.
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("VrijediOd"), "yyyy-MM-dd 00:00:00")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = Trim(dtNameArt.Rows(0)("VrijediDo"))

                            dtTmp.Rows.Add(dtrowTmp)
                            dtNameArt = Nothing
                        End If
                    Else
                        dtNameArt = SelectResult("SELECT 'KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrijediOd as VrijediOd, 'T' as VrstaSkladista, VrijediDo as VrijediDo, Dobavljac FROM KalkulacijeG where ID=" & dtCetr.Rows(k)("ID"))

                        If dtNameArt.Rows.Count > 0 Then

                            ' When the supplier is not found, the DOBAVLJAČ line with the raw ID
                            ' is appended after the unknown-article list.
                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & vbCrLf & ml_string(5436, "DOBAVLJAČ: ") & dtNameArt.Rows(0)("Dobavljac") & vbCrLf

                            Dim dtrowTmp As DataRow
                            dtrowTmp = dtTmp.NewRow()
                            dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                            dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                            dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                            dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                            dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("VrijediOd"), "yyyy-MM-dd 00:00:00")
                            dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                            dtrowTmp("VrijediDo") = Trim(dtNameArt.Rows(0)("VrijediDo"))

                            dtTmp.Rows.Add(dtrowTmp)
                        End If
                    End If
                End If
            End If

        Next

        dtCetr = Nothing
        dtName = Nothing
        dtNameArt = Nothing
        '*****************
        'Proizvodne kalkulacije
        '*****************
        dtCetr = SelectResult("Select KalkulacijeProizvG.ID from KalkulacijeProizvG inner join KalkulacijeProizvS on KalkulacijeProizvG.ID=KalkulacijeProizvS.ID where MT=" & MT & " and Zakljuceno=0 and Godina=" & DateTime.Now.Year & " group by KalkulacijeProizvG.ID,Datum,Broj order by Datum,Broj")

        ' Production calculations of this MT, not closed and in the current year, are ordered by
        ' Datum and then Broj. This section has no supplier or MT lookup, so Naziv never carries a
        ' name in parentheses.
        For k = 0 To dtCetr.Rows.Count - 1

            dtName = SelectResult("Select IDArtikla from KalkulacijeProizvS where ID=" & dtCetr.Rows(k)("ID") & " group by IDArtikla")

            If dtName.Rows.Count > 0 Then

                ' j again counts the distinct article IDs on the production calculation's lines,
                ' to be compared with the Artikli join below.
                j = dtName.Rows.Count

                dtNameArt = SelectResult("select Artikli.ID from KalkulacijeProizvS INNER Join Artikli on KalkulacijeProizvS.IDArtikla=Artikli.ID where KalkulacijeProizvS.ID=" & dtCetr.Rows(k)("ID") & " group by Artikli.ID")

                'postoje svi artikli u pripremi na MT u skladistu SmartSkladistenje?
                If dtNameArt.Rows.Count = j Then

                    ' VrstaSkladista is read from the header here, unlike calculations and
                    ' records, where it is the fixed 'T'.
                    dtNameArt = SelectResult("SELECT 'PROIZVODNA KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrstaSkladista FROM KalkulacijeProizvG where ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then

                        Dim dtrowTmp As DataRow
                        dtrowTmp = dtTmp.NewRow()
                        dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                        dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                        dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                        dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                        dtrowTmp("NazivDatoteke") = ""

                        ' Both validity columns get the document date cut to midnight by the
                        ' literal time part of the format.
                        dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))

                        dtrowTmp("VrijediDo") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")

                        dtTmp.Rows.Add(dtrowTmp)

                    End If
                Else

                    Dim NazivTvrtkeDobavljaaca As String = ""

                    'dohvat artikala koji ne postoje
                    dtNameArt = SelectResult("Select KalkulacijeProizvS.IDArtikla,KalkulacijeProizvS.EAN from KalkulacijeProizvS where KalkulacijeProizvS.IDArtikla not in (Select ID from Artikli) and KalkulacijeProizvS.ID=" & dtCetr.Rows(k)("ID") & " group by KalkulacijeProizvS.IDArtikla,KalkulacijeProizvS.EAN")

                    ' Each unknown article adds an ARTIKLI: entry. The header row below is built
                    ' the same way as in the known-articles case; only NazivDatoteke differs.
                    If dtNameArt.Rows.Count > 0 Then

                        For Counter = 0 To dtNameArt.Rows.Count - 1

                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & ml_string(5434, "ARTIKLI:") & vbCrLf & "IDArtikla: " & dtNameArt.Rows(Counter)("IDArtikla") & vbTab & "EAN: " & dtNameArt.Rows(Counter)("EAN") & vbCrLf

                        Next
                    End If

                    ' Re-reads the production header after the article list is built. The literal
                    ' Dokument text becomes Naziv without any suffix.
                    dtNameArt = SelectResult("SELECT 'PROIZVODNA KALKULACIJA ' as Dokument, Broj as Broj, Datum as Datum, VrstaSkladista FROM KalkulacijeProizvG where ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then

                        Dim dtrowTmp As DataRow
                        dtrowTmp = dtTmp.NewRow()
                        dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                        dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                        dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                        dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                        dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                        dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                        dtrowTmp("VrijediDo") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtTmp.Rows.Add(dtrowTmp)


                    End If

                End If

            End If

        Next

        dtCetr = Nothing
        dtName = Nothing
        dtNameArt = Nothing

        '*****************
        'Zapisnici
        '*****************
        dtCetr = SelectResult("Select ZapisnikG.ID from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika where MT=" & MT & " and RucnoKreiran=1 and Zakljuceno=0 and Godina=" & DateTime.Now.Year & " group by ZapisnikG.ID,Datum,BrojZapisnika order by Datum,BrojZapisnika")

        ' Only records with RucnoKreiran=1, not closed and in the current year are listed.
        ' ZapisnikS links to its header through IDZapisnika, and headers are ordered by Datum and
        ' then BrojZapisnika.
        For k = 0 To dtCetr.Rows.Count - 1

            dtName = SelectResult("Select IDArtikla from ZapisnikS where IDZapisnika=" & dtCetr.Rows(k)("ID") & " group by IDArtikla")

            If dtName.Rows.Count > 0 Then

                j = dtName.Rows.Count

                dtNameArt = SelectResult("select Artikli.ID from ZapisnikS INNER Join Artikli on ZapisnikS.IDArtikla=Artikli.ID where ZapisnikS.IDZapisnika=" & dtCetr.Rows(k)("ID") & " group by Artikli.ID")

                'postoje svi artikli u pripremi na MT u skladistu SmartSkladistenje?
                If dtNameArt.Rows.Count = j Then

                    ' BrojZapisnika is exposed as Broj, and VrstaSkladista is the literal 'T'.
                    dtNameArt = SelectResult("SELECT 'ZAPISNIK ' as Dokument, BrojZapisnika as Broj, Datum as Datum, 'T' as VrstaSkladista FROM ZapisnikG where ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then

                        Dim dtrowTmp As DataRow
                        dtrowTmp = dtTmp.NewRow()
                        dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                        dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                        dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                        dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                        dtrowTmp("NazivDatoteke") = ""
                        ' Both validity columns take the record date at midnight, the same as for
                        ' production calculations.
                        dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                        dtrowTmp("VrijediDo") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")

                        dtTmp.Rows.Add(dtrowTmp)

                    End If
                Else

                    Dim NazivTvrtkeDobavljaaca As String = ""

                    'dohvat artikala koji ne postoje
                    dtNameArt = SelectResult("Select ZapisnikS.IDArtikla,ZapisnikS.EAN from ZapisnikS where ZapisnikS.IDArtikla not in (Select ID from Artikli) and ZapisnikS.IDZapisnika=" & dtCetr.Rows(k)("ID") & " group by ZapisnikS.IDArtikla,ZapisnikS.EAN")

                    ' Unknown articles on the record's lines are listed one ID and EAN pair per
                    ' entry, each with its own ARTIKLI: heading.
                    If dtNameArt.Rows.Count > 0 Then

                        For Counter = 0 To dtNameArt.Rows.Count - 1

                            NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & ml_string(5434, "ARTIKLI:") & vbCrLf & "IDArtikla: " & dtNameArt.Rows(Counter)("IDArtikla") & vbTab & "EAN: " & dtNameArt.Rows(Counter)("EAN") & vbCrLf

                        Next
                    End If

                    dtNameArt = SelectResult("SELECT 'ZAPISNIK ' as Dokument, BrojZapisnika as Broj, Datum as Datum, 'T' as VrstaSkladista FROM ZapisnikG where ID=" & dtCetr.Rows(k)("ID"))

                    If dtNameArt.Rows.Count > 0 Then

                        Dim dtrowTmp As DataRow
                        dtrowTmp = dtTmp.NewRow()
                        dtrowTmp("Naziv") = dtNameArt.Rows(0)("Dokument")
                        dtrowTmp("Broj") = dtNameArt.Rows(0)("Broj")
                        dtrowTmp("Datum") = dtNameArt.Rows(0)("Datum")
                        dtrowTmp("ID") = dtCetr.Rows(k)("ID")
                        dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
                        dtrowTmp("VrijediOd") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtrowTmp("VrstaSkladista") = Trim(dtNameArt.Rows(0)("VrstaSkladista"))
                        dtrowTmp("VrijediDo") = Format(dtNameArt.Rows(0)("Datum"), "yyyy-MM-dd 00:00:00")
                        dtTmp.Rows.Add(dtrowTmp)

                    End If

                End If

            End If

        Next

        dtCetr = Nothing
        dtName = Nothing
        dtNameArt = Nothing

        '*****************
        'Cjenik
        '*****************

        dtCetr = SelectResult("Select Kasa from CjenikPriprema where MT = " & MT & " group by Kasa order by kasa")

        ' Adds one row per distinct Kasa in CjenikPriprema for this MT. Unlike the document
        ' sections, there is no year or Zakljuceno filter and no count comparison, so every till
        ' always gets a row, whether or not an article is unknown.
        For k = 0 To dtCetr.Rows.Count - 1

            Dim NazivTvrtkeDobavljaaca As String = ""
            ' Unknown articles are looked up per MT and Kasa. Grouping by IDArtikla alone lists
            ' each ID once, and no EAN is read.
            dtName = SelectResult("Select CjenikPriprema.IDArtikla from CjenikPriprema where CjenikPriprema.IDArtikla not in (Select ID from Artikli) and CjenikPriprema.MT=" & MT & " and CjenikPriprema.Kasa=" & dtCetr.Rows(k)("Kasa") & " group by CjenikPriprema.IDArtikla")

            If dtName.Rows.Count > 0 Then

                For Counter = 0 To dtName.Rows.Count - 1

                    ' Each entry repeats both the KASA: line and the ARTIKLI: heading. Example:
                    ' Kasa 3 with unknown IDs 40 and 41 gives KASA: 3, ARTIKLI:, IDArtikla: 40,
                    ' then KASA: 3 and ARTIKLI: again before IDArtikla: 41.
                    NazivTvrtkeDobavljaaca = NazivTvrtkeDobavljaaca & ml_string(3669, "KASA: ") & dtCetr.Rows(k)("Kasa") & vbCrLf & ml_string(5434, "ARTIKLI:") & vbCrLf & "IDArtikla: " & dtName.Rows(Counter)("IDArtikla") & vbCrLf

                Next
            End If

            Dim dtrowTmp As DataRow
            dtrowTmp = dtTmp.NewRow()
            ' Naziv carries the MT code itself, not an MT name.
            dtrowTmp("Naziv") = ml_string(5437, "CJENIK MT: ") & MT
            ' Broj and ID both hold the Kasa number, so in these rows ID identifies a till, not a
            ' header row.
            dtrowTmp("Broj") = dtCetr.Rows(k)("Kasa")
            ' Price lists have no document date, so Datum and both validity columns get the
            ' current time. It is formatted as dd.MM.yyyy HH:mm:ss text for the DateTime column to
            ' parse, and each of the three assignments reads the clock separately.
            dtrowTmp("Datum") = Format(Date.Now(), "dd.MM.yyyy HH:mm:ss")
            dtrowTmp("ID") = dtCetr.Rows(k)("Kasa")
            dtrowTmp("NazivDatoteke") = NazivTvrtkeDobavljaaca
            dtrowTmp("VrijediOd") = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
            ' VrstaSkladista is the literal 'U' for every price-list row.
            dtrowTmp("VrstaSkladista") = "U"
            dtrowTmp("VrijediDo") = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
            dtTmp.Rows.Add(dtrowTmp)

        Next

        dtCetr = Nothing
        dtName = Nothing

        ' Binding happens only after every section has run. It replaces the grid's previous data
        ' source with the newly built table in one step.
        dgvPristigliPodaci.DataSource = dtTmp

    End Sub


End Class
