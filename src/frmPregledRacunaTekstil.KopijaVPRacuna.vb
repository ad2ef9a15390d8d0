' Builds and shows a printable invoice-style copy of an existing receipt identified by IDRacuna.
' It reads the header, cost centre, register, payment, customer, tax summary and item lines from
' one of two table sets, chosen by mZakljuceniRac. It then copies each item line into the
' in-memory table dtVelo, adding a price with tax taken out and the article's main EAN. dtVelo
' feeds the main report and the grouped tax table feeds its first subreport. The parameters come
' from the form's fields and combo boxes and from the receipt data, and the report is shown in
' frmCR. It returns True only when the report is shown.
Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' IDRacuna is the header ID shared by the header, payment, tax and item tables. When
    ''' mZakljuceniRac is True, the MPR* tables are read; otherwise the Racuni* tables are read. It
    ''' returns False when the receipt has no payment of Vrsta 3, when it has no item lines, or when
    ''' any step throws.
    ''' </summary>
    Function KopijaVPRacuna(ByVal IDRacuna As Long, ByVal mZakljuceniRac As Boolean) As Boolean

        Dim StrSQL As String = ""
        Dim strMT As String = ""
        Dim strBlagajna As String = ""
        Dim NazivKupca As String = ""
        Dim AdresaKupca As String = ""
        Dim MBKupca As String = ""
        Dim GradKupca As String = ""
        ' Odgoda stays 0 when the receipt has no customer, so the due date printed later equals
        ' the receipt date.
        Dim Odgoda As Integer = 0
        Dim FakturiranKupac As Boolean = False
        Dim Ean As String = ""
        Dim Napomena As String = ""
        Dim mImeOperatera As String = ""
        Dim mMjesto As String = ""
        Dim mPTT As String = ""
        Dim mPorukaFooterMT As String = ""
        Dim mFooter1 As String = ""
        Dim mFooter2 As String = ""
        Dim mFooter3 As String = ""
        Dim mPopust As Decimal

        Dim BrojRacuna As Long = 0
        Dim Kupac As Long
        Dim mOperater As Long
        ' mDatRacuna drives the due date, the reference number, the print-place line and the
        ' choice of the R1 heading, so every later date parameter depends on the header row having
        ' been found.
        Dim mDatRacuna As DateTime

        Dim dtTmp As DataTable
        Dim dtVrstePlacanja As DataTable
        Dim dtPorezi As DataTable
        Dim dtStavke As DataTable
        Dim dtMT As DataTable


        ' The report binds to this table rather than to dtStavke, because it needs extra columns
        ' the query does not return: vpc, ean, and the two notes. napomena is the receipt-level
        ' note, repeated on every row, and napomenaS is the line's own note.
        Dim dtVelo As New DataTable("dtStavke")
        Dim dtVelo_id As New DataColumn("id", GetType(Long))
        Dim dtVelo_BrStavke As New DataColumn("brstavke", GetType(Integer))
        Dim dtVelo_NazivArtikla As New DataColumn("nazivartikla", GetType(String))
        Dim dtVelo_Kolicina As New DataColumn("kolicina", GetType(Decimal))
        Dim dtVelo_MPC As New DataColumn("mpc", GetType(Decimal))
        Dim dtVelo_Iznos As New DataColumn("iznos", GetType(Decimal))
        Dim dtVelo_PorezID As New DataColumn("porezid", GetType(Integer))
        Dim dtVelo_Osnovica As New DataColumn("osnovica", GetType(Decimal))
        Dim dtVelo_Stopa As New DataColumn("stopa", GetType(Decimal))
        Dim dtVelo_IznosPoreza As New DataColumn("iznosporeza", GetType(Decimal))
        Dim dtVelo_ppID As New DataColumn("ppid", GetType(Integer))
        Dim dtVelo_ppOsn As New DataColumn("pposn", GetType(Decimal))
        Dim dtVelo_ppStopa As New DataColumn("ppstopa", GetType(Decimal))
        Dim dtVelo_ppIznosPoreza As New DataColumn("ppiznosporeza", GetType(Decimal))
        Dim dtVelo_Ambalaza As New DataColumn("ambalaza", GetType(Decimal))
        Dim dtVelo_Popust As New DataColumn("popust", GetType(Decimal))
        Dim dtVelo_idArtikla As New DataColumn("idartikla", GetType(Long))
        Dim dtVelo_Ean As New DataColumn("ean", GetType(String))
        Dim dtVelo_VPC As New DataColumn("vpc", GetType(Decimal))
        Dim dtVelo_Napomena As New DataColumn("napomena", GetType(String))
        Dim dtVelo_NapomenaS As New DataColumn("napomenaS", GetType(String))

        dtVelo.Columns.Add(dtVelo_id)
        dtVelo.Columns.Add(dtVelo_BrStavke)
        dtVelo.Columns.Add(dtVelo_NazivArtikla)
        dtVelo.Columns.Add(dtVelo_Kolicina)
        dtVelo.Columns.Add(dtVelo_MPC)
        dtVelo.Columns.Add(dtVelo_Iznos)
        dtVelo.Columns.Add(dtVelo_PorezID)
        dtVelo.Columns.Add(dtVelo_Osnovica)
        dtVelo.Columns.Add(dtVelo_Stopa)
        dtVelo.Columns.Add(dtVelo_IznosPoreza)
        dtVelo.Columns.Add(dtVelo_ppID)
        dtVelo.Columns.Add(dtVelo_ppOsn)
        dtVelo.Columns.Add(dtVelo_ppStopa)
        dtVelo.Columns.Add(dtVelo_ppIznosPoreza)
        dtVelo.Columns.Add(dtVelo_Ambalaza)
        dtVelo.Columns.Add(dtVelo_Popust)
        dtVelo.Columns.Add(dtVelo_idArtikla)
        dtVelo.Columns.Add(dtVelo_Ean)
        dtVelo.Columns.Add(dtVelo_VPC)
        dtVelo.Columns.Add(dtVelo_Napomena)
        dtVelo.Columns.Add(dtVelo_NapomenaS)

        Try

            ' Both branches fill the same local variables. The MPR branch reads Grad, PTT and
            ' PorukaRacun from MT but no footers. The Racuni branch reads Footer1 to Footer3 but
            ' not the others, so the values a branch does not read reach the report as empty
            ' strings.
            If mZakljuceniRac = True Then

                dtTmp = modSmartOffice.SelectResult("Select * from MPRGlava where ID=" & IDRacuna, Nothing, True)
                If dtTmp.Rows.Count > 0 Then
                    ' Rows(0) assumes the cost centre row exists. If it is missing, the
                    ' IndexOutOfRange exception goes to the Catch block and the method returns
                    ' False.
                    dtMT = modSmartOffice.SelectResult("Select * from MT where MT=" & dtTmp.Rows(0).Item("MT"), Nothing, True)
                    strMT = dtMT.Rows(0).Item("NazivMT")
                    mMjesto = dtMT.Rows(0).Item("Grad")
                    mPTT = dtMT.Rows(0).Item("PTT")
                    mPorukaFooterMT = dtMT.Rows(0).Item("PorukaRacun")

                    dtMT = modSmartOffice.SelectResult("Select NazivBrivovik from Brivovik where MT=" & dtTmp.Rows(0).Item("MT") & " and BrBrivovik=" & dtTmp.Rows(0).Item("Kasa"), Nothing, True)
                    strBlagajna = dtMT.Rows(0).Item("NazivBrivovik")

                    Napomena = dtTmp.Rows(0).Item("Napomena")
                    mOperater = dtTmp.Rows(0).Item("Operater")
                    ' The date and time columns are joined into one string and converted
                    ' implicitly to DateTime, so the conversion follows the current culture's date
                    ' format.
                    mDatRacuna = dtTmp.Rows(0).Item("DatumRacuna") & " " & dtTmp.Rows(0).Item("Sat")
                    mPopust = dtTmp.Rows(0).Item("Popust")
                End If

                ' Only payments whose VrstePlacanja.Vrsta is 3 qualify. A receipt without one is
                ' rejected before any item line is read.
                dtVrstePlacanja = modSmartOffice.SelectResult(" SELECT MPRGlava.Kupac, VrstePlacanja.Vrsta, MPRGlava.BrRacuna, MPRGlava.BrojFakture " & _
                          " FROM MPRGlava INNER JOIN MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                          " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                          " WHERE VrstePlacanja.Vrsta=3 and MPRGlava.ID=" & IDRacuna, Nothing, True)
                If dtVrstePlacanja.Rows.Count = 0 Then
                    modSmartOffice.poruka_radim(True, "", "")
                    Return False
                End If
                ' When several qualifying payment rows exist, only the first supplies BrRacuna and
                ' Kupac.
                BrojRacuna = dtVrstePlacanja.Rows(0).Item("BrRacuna")

                ' A Kupac of 0 means no customer. The customer name, address, town and MB fields
                ' then stay empty strings on the report.
                If dtVrstePlacanja.Rows(0).Item("Kupac") <> 0 Then
                    FakturiranKupac = True
                    Kupac = dtVrstePlacanja.Rows(0).Item("Kupac")
                    ' dtVrstePlacanja is reused for the address book row. The payment result is no
                    ' longer needed once BrRacuna and Kupac are read.
                    dtVrstePlacanja = modSmartOffice.SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,Odgoda from Adresar where ID=" & Kupac, Nothing, True)
                    If dtVrstePlacanja.Rows.Count > 0 Then
                        NazivKupca = dtVrstePlacanja.Rows(0).Item("NazivTvrtke")
                        AdresaKupca = dtVrstePlacanja.Rows(0).Item("Adresa")
                        GradKupca = dtVrstePlacanja.Rows(0).Item("PTT") & " " & dtVrstePlacanja.Rows(0).Item("Grad")
                        ' MB and OIB are combined into one line with translated labels, for
                        ' example "MB: 123 OIB: 456" when the default texts are used.
                        MBKupca = MLString.ml_string(5127, "MB: ") & dtVrstePlacanja.Rows(0).Item("MB") & MLString.ml_string(5142, " OIB: ") & dtVrstePlacanja.Rows(0).Item("PB")
                        Odgoda = dtVrstePlacanja.Rows(0).Item("Odgoda")
                    End If
                End If

                ' Tax rows are summed per VrstaPoreza and Stopa for the subreport. For example,
                ' two lines at stopa 25 with osnovica 100 and 40 give one row with Osn 140.
                dtPorezi = modSmartOffice.SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from" & _
                                      " MPRPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)

                ' Each item line is joined to its tax rows by id and brstavke. VrstaPoreza 0 rows
                ' become the pdv columns and VrstaPoreza 1 rows become the pp columns, and the
                ' left joins keep lines that have no tax rows, with null tax columns. A
                ' VrstaPoreza 1 row only appears when the same line also has a VrstaPoreza 0 row,
                ' since pp is joined onto pdv.
                StrSQL = " select MPRStavke.id,MPRStavke.brstavke,MPRStavke.nazivartikla,MPRStavke.kolicina, " & _
                " MPRStavke.MPC,MPRStavke.Iznos, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza,MPRStavke.ambalaza,MPRStavke.popust,MPRStavke.idartikla,MPRStavke.napomena " & _
                " from MPRStavke " & _
                " Left Join " & _
                " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
                " (select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as pdvid, " & _
                " MPRPorezi.osnovica as pdvosn,MPRPorezi.stopa as pdvstopa, " & _
                " MPRPorezi.iznosporeza as pdviznosporeza " & _
                " from MPRPorezi where MPRPorezi.vrstaporeza=0)pdv " & _
                " Left Join " & _
                " (select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as ppid, " & _
                " MPRPorezi.osnovica as pposn,MPRPorezi.stopa as ppstopa, MPRPorezi.iznosporeza as ppiznosporeza " & _
                " from MPRPorezi where MPRPorezi.vrstaporeza=1)pp " & _
                " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                " on MPRStavke.id=porezi.id and MPRStavke.brstavke=porezi.brstavke " & _
                " where MPRStavke.ID = " & IDRacuna & " ORDER BY MPRStavke.BrStavke "
                dtStavke = modSmartOffice.SelectResult(StrSQL, Nothing, True)

            Else

                dtTmp = modSmartOffice.SelectResult("Select * from RacuniG where ID=" & IDRacuna, Nothing, True)
                If dtTmp.Rows.Count > 0 Then
                    dtMT = modSmartOffice.SelectResult("Select * from MT where MT=" & dtTmp.Rows(0).Item("MT"), Nothing, True)
                    strMT = dtMT.Rows(0).Item("NazivMT")
                    mFooter1 = dtMT.Rows(0).Item("Footer1")
                    mFooter2 = dtMT.Rows(0).Item("Footer2")
                    mFooter3 = dtMT.Rows(0).Item("Footer3")

                    dtMT = modSmartOffice.SelectResult("Select NazivBrivovik from Brivovik where MT=" & dtTmp.Rows(0).Item("MT") & " and BrBrivovik=" & dtTmp.Rows(0).Item("Kasa"), Nothing, True)
                    strBlagajna = dtMT.Rows(0).Item("NazivBrivovik")

                    Napomena = dtTmp.Rows(0).Item("Napomena")
                    mOperater = dtTmp.Rows(0).Item("Operater")
                    mDatRacuna = dtTmp.Rows(0).Item("DatumRacuna") & " " & dtTmp.Rows(0).Item("Sat")
                    mPopust = dtTmp.Rows(0).Item("Popust")
                End If

                dtVrstePlacanja = modSmartOffice.SelectResult(" SELECT RacuniG.Kupac, VrstePlacanja.Vrsta, RacuniG.BrRacuna, RacuniG.BrojFakture " & _
                                      " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                                      " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                                      " WHERE VrstePlacanja.Vrsta=3 and RacuniG.ID=" & IDRacuna, Nothing, True)
                If dtVrstePlacanja.Rows.Count = 0 Then
                    modSmartOffice.poruka_radim(True, "", "")
                    Return False
                End If
                BrojRacuna = dtVrstePlacanja.Rows(0).Item("BrRacuna")

                If dtVrstePlacanja.Rows(0).Item("Kupac") <> 0 Then
                    FakturiranKupac = True
                    Kupac = dtVrstePlacanja.Rows(0).Item("Kupac")
                    dtVrstePlacanja = modSmartOffice.SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,Odgoda from Adresar where ID=" & Kupac, Nothing, True)
                    If dtVrstePlacanja.Rows.Count > 0 Then
                        NazivKupca = dtVrstePlacanja.Rows(0).Item("NazivTvrtke")
                        AdresaKupca = dtVrstePlacanja.Rows(0).Item("Adresa")
                        GradKupca = dtVrstePlacanja.Rows(0).Item("PTT") & " " & dtVrstePlacanja.Rows(0).Item("Grad")
                        MBKupca = MLString.ml_string(5127, "MB: ") & dtVrstePlacanja.Rows(0).Item("MB") & MLString.ml_string(5142, " OIB: ") & dtVrstePlacanja.Rows(0).Item("PB")
                        Odgoda = dtVrstePlacanja.Rows(0).Item("Odgoda")
                    End If
                End If

                dtPorezi = modSmartOffice.SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from" & _
                                      " RacuniPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)

                ' This is the same line-and-tax query as the MPR branch, over RacuniS and
                ' RacuniPorezi, so dtStavke has identical columns in both branches.
                StrSQL = " select RacuniS.id,RacuniS.brstavke,RacuniS.nazivartikla,RacuniS.kolicina, " & _
            " RacuniS.MPC,RacuniS.Iznos, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
            " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza,RacuniS.ambalaza,RacuniS.popust,RacuniS.idartikla,RacuniS.napomena " & _
            " from RacuniS " & _
            " Left Join " & _
            " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
            " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
            " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " & _
            " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " & _
            " RacuniPorezi.iznosporeza as pdviznosporeza " & _
            " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " & _
            " Left Join " & _
            " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " & _
            " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " & _
            " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " & _
            " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
            " on RacuniS.id=porezi.id and RacuniS.brstavke=porezi.brstavke " & _
            " where RacuniS.ID = " & IDRacuna & " ORDER BY RacuniS.BrStavke "
                dtStavke = modSmartOffice.SelectResult(StrSQL, Nothing, True)

            End If

            ' Exit Function here returns False, Boolean's default value. Unlike the other failure
            ' paths, it does not call poruka_radim.
            If dtStavke.Rows.Count = 0 Then
                Exit Function
            End If

            ' These are per-line scratch values, overwritten on every iteration, not running
            ' totals.
            Dim IznosPoreza As Decimal = 0
            Dim ppIznosPoreza As Decimal = 0

            For i As Integer = 0 To dtStavke.Rows.Count - 1

                Dim dtVelo_NewRow As DataRow = dtVelo.NewRow()
                dtVelo_NewRow("id") = dtStavke.Rows(i)("id")
                dtVelo_NewRow("brstavke") = dtStavke.Rows(i)("brstavke")
                dtVelo_NewRow("nazivartikla") = dtStavke.Rows(i)("nazivartikla")
                dtVelo_NewRow("kolicina") = dtStavke.Rows(i)("kolicina")
                ' The query returns MPC, but lookup by "mpc" still works because DataRow column
                ' lookup falls back to a case-insensitive match when the name is unique.
                dtVelo_NewRow("mpc") = dtStavke.Rows(i)("mpc")
                dtVelo_NewRow("iznos") = dtStavke.Rows(i)("iznos")
                dtVelo_NewRow("porezid") = dtStavke.Rows(i)("porezid")
                dtVelo_NewRow("osnovica") = dtStavke.Rows(i)("osnovica")
                dtVelo_NewRow("stopa") = dtStavke.Rows(i)("stopa")

                ' A line without tax rows comes back with null tax columns from the left join. Its
                ' tax amount is stored as 0, while porezid, osnovica and stopa are copied through
                ' as DBNull.
                If IsDBNull(dtStavke.Rows(i)("iznosporeza")) Then
                    IznosPoreza = 0
                Else
                    IznosPoreza = dtStavke.Rows(i)("iznosporeza")
                End If
                dtVelo_NewRow("iznosporeza") = IznosPoreza

                dtVelo_NewRow("ppid") = dtStavke.Rows(i)("ppid")
                dtVelo_NewRow("pposn") = dtStavke.Rows(i)("pposn")
                dtVelo_NewRow("ppstopa") = dtStavke.Rows(i)("ppstopa")
                ' The same null-to-zero rule applies to the pp amount.
                If IsDBNull(dtStavke.Rows(i)("ppiznosporeza")) Then
                    ppIznosPoreza = 0
                Else
                    ppIznosPoreza = dtStavke.Rows(i)("ppiznosporeza")
                End If
                dtVelo_NewRow("ppiznosporeza") = ppIznosPoreza
                dtVelo_NewRow("ambalaza") = dtStavke.Rows(i)("ambalaza")
                dtVelo_NewRow("popust") = dtStavke.Rows(i)("popust")
                dtVelo_NewRow("idartikla") = dtStavke.Rows(i)("idartikla")
                ' Net price is taken back out of the gross price, e.g. mpc 125 at stopa 25 gives
                ' 125 / 1.25 = 100. A line without a stopa keeps its mpc as the net price.
                If IsDBNull(dtStavke.Rows(i)("stopa")) Then
                    dtVelo_NewRow("vpc") = dtStavke.Rows(i)("mpc")
                Else
                    dtVelo_NewRow("vpc") = dtStavke.Rows(i)("mpc") / (1 + (dtStavke.Rows(i)("stopa") / 100))
                End If

                ' One query runs per item line to fetch the article's EAN flagged glavniean=1.
                ' With no such row the EAN is empty, and with several rows the first is used.
                dtVrstePlacanja = modSmartOffice.SelectResult("Select ean from ean where idartikla=" & dtStavke.Rows(i)("idartikla") & _
                " and glavniean=1", Nothing, True)
                If dtVrstePlacanja.Rows.Count = 0 Then
                    Ean = ""
                Else
                    Ean = dtVrstePlacanja.Rows(0).Item("ean")
                End If
                dtVelo_NewRow("ean") = Ean
                ' The header note is repeated on every row so that the report can show it from any
                ' row of dtVelo.
                dtVelo_NewRow("napomena") = Napomena
                dtVelo_NewRow("napomenaS") = dtStavke.Rows(i)("napomena")
                dtVelo.Rows.Add(dtVelo_NewRow)
            Next

            ' mOperater is still 0 when the header row was not found. The operator name then falls
            ' back to "???".
            dtTmp = modSmartOffice.SelectResult("Select * from Operateri where ID=" & mOperater, Nothing, True)
            If dtTmp.Rows.Count > 0 Then
                mImeOperatera = dtTmp.Rows(0).Item("ImeOperatera")
            Else
                mImeOperatera = "???"
            End If

            Dim rpt As New rptVeleRacun
            ' The line data goes to the main report and the grouped tax summary goes to the first
            ' subreport. If the report has no subreport at index 0, the exception is caught below.
            rpt.SetDataSource(dtVelo)
            rpt.Subreports(0).SetDataSource(dtPorezi)

            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' GetSetting reads a stored per-user setting, defaulting to "1". Only the value "0"
            ' prints the company's own name, address, phone, fax, account and OIB with their
            ' labels; any other value blanks all ten parameters.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "1") = "0" Then
                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                rpt.SetParameterValue("Ziro", mZiro)
                rpt.SetParameterValue("MB", mOIB)
                rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            Else
                rpt.SetParameterValue("NazivKorisnika", "")
                rpt.SetParameterValue("AdresaKorisnika", "")
                rpt.SetParameterValue("Tel", "")
                rpt.SetParameterValue("Fax", "")
                rpt.SetParameterValue("Ziro", "")
                rpt.SetParameterValue("MB", "")
                rpt.SetParameterValue("mTel", "")
                rpt.SetParameterValue("mFax", "")
                rpt.SetParameterValue("mZiro", "")
                rpt.SetParameterValue("mMB", "")
            End If

            rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
            ' Extra IBANs are appended only when they are not empty. For example, mIban "A",
            ' mIban2 "" and mIban3 "C" give "A,C". The SWIFT line below follows the same rule.
            rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
            rpt.SetParameterValue("MT", strMT)
            ' This footer line records the application version, machine name, user and the time
            ' the copy was printed, not the receipt time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("Blagajna", strBlagajna)

            ' The number combines BrojRacuna with the cost centre and register currently selected
            ' on the form, not the MT and Kasa read from the header. For example, 57 with
            ' selections 2 and 1 gives "57-2-1".
            rpt.SetParameterValue("Broj", BrojRacuna & "-" & cboMT.SelectedValue & "-" & cboKasa.SelectedValue)
            ' The due date is the receipt date plus the customer's Odgoda in days. For example,
            ' Odgoda 15 moves the receipt date forward by 15 days.
            rpt.SetParameterValue("DatumValute", Format(mDatRacuna.AddDays(Odgoda), "dd.MM.yyyy"))
            rpt.SetParameterValue("mBrRN", MLString.ml_string(2167, "Broj računa:"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBlagajna", MLString.ml_string(2151, "Blagajna:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mDatumValute", MLString.ml_string(6657, "Datum valute:"))
            rpt.SetParameterValue("mDjelatnik", MLString.ml_string(1681, "Djelatnik:"))
            rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rpt.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
            rpt.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
            rpt.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:"))
            rpt.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:"))
            rpt.SetParameterValue("mIznosRN", MLString.ml_string(1038, "Iznos računa:"))
            rpt.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
            rpt.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            rpt.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
            rpt.SetParameterValue("mNacinPlacanja", MLString.ml_string(6658, "Način plaćanja:     TRANSAKCIJSKI RAČUN"))
            rpt.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:"))
            rpt.SetParameterValue("mMP", MLString.ml_string(6413, "M.P"))

            rpt.SetParameterValue("NazivKupca", NazivKupca)
            rpt.SetParameterValue("AdresaKupca", AdresaKupca)
            rpt.SetParameterValue("GradKupca", GradKupca)
            rpt.SetParameterValue("MBKupca", MBKupca)
            rpt.SetParameterValue("ImeOperatera", mImeOperatera)
            ' The payment reference is the two-digit year, then BrojRacuna padded to nine digits,
            ' then a check digit computed by RacunCheckDigit over those eleven characters. For
            ' example, BrojRacuna 57 gives yy + "000000057" + check digit.
            rpt.SetParameterValue("PozivNaBroj", Format(mDatRacuna, "yy") & Format(BrojRacuna, "000000000") & RacunCheckDigit(Format(mDatRacuna, "yy") & Format(BrojRacuna, "000000000")))
            ' mMjesto is only read in the MPR branch. In the Racuni branch this line therefore
            ' starts with ", " followed by the receipt date and time.
            rpt.SetParameterValue("MjestoIspisa", mMjesto & ", " & Format(mDatRacuna, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("PorukaRacun", mPorukaFooterMT)

            ' mSUSPDV picks the R1 heading text, and receipts dated before the cutoff date get the
            ' older wording. A value of mSUSPDV other than 0, 1 or 2 leaves R1 unset.
            If mSUSPDV = 0 Then
                rpt.SetParameterValue("R1", IIf(mDatRacuna < DateSerial(2013, 7, 1), "", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat")))
            ElseIf mSUSPDV = 1 Then
                rpt.SetParameterValue("R1", IIf(mDatRacuna < DateSerial(2013, 7, 1), MLString.ml_string(5143, "RAČUN R-1"), MLString.ml_string(5144, "RAČUN")))
            ElseIf mSUSPDV = 2 Then
                rpt.SetParameterValue("R1", IIf(mDatRacuna < DateSerial(2013, 7, 1), MLString.ml_string(5145, "RAČUN R-2"), MLString.ml_string(5144, "RAČUN") & ControlChars.NewLine & MLString.ml_string(5146, "(obračun prema naplaćenoj naknadi)")))
            End If
            ' The footers are only read in the Racuni branch, so copies from the MPR tables pass
            ' empty footers.
            rpt.SetParameterValue("Footer1", mFooter1)
            rpt.SetParameterValue("Footer2", mFooter2)
            rpt.SetParameterValue("Footer3", mFooter3)
            rpt.SetParameterValue("PopustRacun", mPopust)

            ' The viewer already holds rpt, so showing the form renders the report with the
            ' parameters set above. This is the only path that returns True.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Return True

        Catch ex As Exception
            ' Any failure after the table is built ends here: a missing lookup row, a failed
            ' conversion or a report parameter error. The method shows the exception message under
            ' the translated title and returns False.
            modSmartOffice.poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False


        End Try


    End Function

End Class
