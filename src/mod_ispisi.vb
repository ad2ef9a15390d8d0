' Builds Crystal Reports documents for a consumption-tax form, a cash register summary, a posting
' overview and wholesale invoices. Each report is filled from DataTables or SQL queries, with
' labels from MLString.ml_string and company details from module-level globals such as
' mNazivKorisnika and mOIB. DajPPPodatkeZa2015 queries consumption tax per municipality and rate
' and returns the tax office name by reference. A caller hands that table to
' Ispis_pp_obrasca_od_2015, which builds the form through ispis_pp_obrasca and shows it in frmCR.
' IspisVPRacun picks its header, logo and memorandum layout from registry settings read with
' GetSetting, and uses CheckDigit_MOD11INI for the foreign-currency payment reference. Failures
' are handled differently per method: some return Nothing, some show a message, and
' ispis_vanjsko_knjizenje lets exceptions reach its caller.
Imports DevExpress.XtraEditors

Module mod_ispisi

#Region "Povrat poreza prodaja strancima"
    ''' <summary>
    ''' Returns the PP form report bound to _podaci, with labels, company data, period and cost
    ''' centre filled in. Any exception is caught and Nothing is returned, so callers must accept a
    ''' Nothing result instead of an error.
    ''' </summary>
    Public Function ispis_pp_obrasca(ByVal _podaci As DataTable, _
                                 ByVal nadlezna_pu As String, _
                                 ByVal mt_id As Integer, _
                                 ByVal naziv_mt As String, _
                                 ByVal datum_od As Date, _
                                 ByVal datum_do As Date) As rptPregledPPObrazac2015
        Try
            Dim optRpt As New rptPregledPPObrazac2015
            optRpt.SetDataSource(_podaci)
            ' Each label pairs an MLString.ml_string text number with a fallback text. The
            ' parameter names must match the ones defined in rptPregledPPObrazac2015.
            optRpt.SetParameterValue("mNadleznaIspostava", MLString.ml_string(6577, "Nadležna ispostava Porezne uprave:"))
            optRpt.SetParameterValue("mImeiPrezime", MLString.ml_string(6578, "NAZIV / IME I PREZIME:"))
            optRpt.SetParameterValue("mAdresa", MLString.ml_string(6579, "ADRESA:"))
            optRpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            optRpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            optRpt.SetParameterValue("mObrazacPP", MLString.ml_string(6580, "Obrazac PP-MI-PO"))
            optRpt.SetParameterValue("mRedniBr", MLString.ml_string(6581, "REDNI BROJ"))
            optRpt.SetParameterValue("mOpcinaGrad", MLString.ml_string(6582, "OPĆINA / GRAD"))
            optRpt.SetParameterValue("mBrojObjekta", MLString.ml_string(6583, "BROJ OBJEKATA"))
            optRpt.SetParameterValue("mOsnovica", MLString.ml_string(6584, "OSNOVICA"))
            optRpt.SetParameterValue("mStopa", MLString.ml_string(6585, "STOPA"))
            optRpt.SetParameterValue("mPorezNaPotrosnju", MLString.ml_string(6521, "POREZ NA POTROŠNJU"))
            optRpt.SetParameterValue("mSifra", MLString.ml_string(6586, "ŠIFRA"))
            optRpt.SetParameterValue("mNaziv", MLString.ml_string(6587, "NAZIV"))
            optRpt.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
            optRpt.SetParameterValue("mDatumSastavljanja", MLString.ml_string(6588, "DATUM SASTAVLJANJA:"))
            optRpt.SetParameterValue("mMP", MLString.ml_string(6526, "M.P."))
            optRpt.SetParameterValue("mPotpisPoreznogObveznika", MLString.ml_string(6589, "( Potpis poreznog obveznika / ovlaštene osobe poreznog obveznika )"))
            optRpt.SetParameterValue("mPotvrdaPrimitka", MLString.ml_string(6590, "POTVRDA PRIMITKA:"))
            optRpt.SetParameterValue("mZaMjesec", MLString.ml_string(6591, "ZA MJESEC "))
            optRpt.SetParameterValue("mGodine", MLString.ml_string(6592, "GODINE "))
            optRpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6593, "IZVJEŠĆE O OBRAČUNU POREZA NA POTROŠNJU"))
            ' nadlezna_pu is passed through unchanged; DajPPPodatkeZa2015 reads such a value from
            ' Config.NadleznaPU.
            optRpt.SetParameterValue("NadleznaPU", nadlezna_pu)
            optRpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            optRpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            optRpt.SetParameterValue("MB", mOIB)
            ' The month comes from the start date and the year from the end date. A period running
            ' from December into January of the next year therefore prints month 12 with the later
            ' year's number.
            optRpt.SetParameterValue("Mjesec", Month(datum_od))
            optRpt.SetParameterValue("Godina", Year(datum_do))
            ' mt_id 0 is the all-cost-centres scope in DajPPPodatkeZa2015; here it hides the
            ' caption txtMT and the field MT1 in Section2. The MT parameter is set the same way in
            ' both branches, so with 0 it still receives "0, " followed by naziv_mt.
            If mt_id = 0 Then
                optRpt.Section2.ReportObjects("txtMT").ObjectFormat.EnableSuppress = True
                optRpt.Section2.ReportObjects("MT1").ObjectFormat.EnableSuppress = True
                optRpt.SetParameterValue("MT", mt_id & ", " & naziv_mt)
            Else
                optRpt.Section2.ReportObjects("txtMT").ObjectFormat.EnableSuppress = False
                optRpt.Section2.ReportObjects("MT1").ObjectFormat.EnableSuppress = False
                optRpt.SetParameterValue("MT", mt_id & ", " & naziv_mt)
            End If


            Return optRpt
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Pregled obracuna s blagajne"

    ''' <summary>
    ''' Builds the cash register overview. It copies _podaci into the temp table #ispis, which has
    ''' the fixed columns z, datum and A to N, then reads the rows back and binds them to the
    ''' report. Parameters name each letter column after a source column. The first two columns of
    ''' _podaci become z and datum, and every further column must hold a number. An exception while
    ''' filling #ispis reaches the caller; one while setting up the report returns Nothing.
    ''' </summary>
    Public Function ispis_obracuna_s_blagajne(ByVal _podaci As DataTable, ByVal datum_od As Date, ByVal datum_do As Date, ByVal naziv_mt As String, ByVal naziv_brivovik As String, ByVal s_repkom As Boolean) As rpt_pregled_obracuna
        ' Runs on myConnection. #ispis is a session temp table, so the create, the inserts and the
        ' drop all go through this one command.
        Dim cmdTemp As New SqlClient.SqlCommand("", myConnection)

        Dim i As Integer
        ' i_org is the index of the last column of _podaci; the value columns are the indexes 2 to
        ' i_org.
        Dim i_org As Integer = _podaci.Columns.Count - 1
        Dim j As Integer

        Dim query_insert_1 As String

        Dim kolone_temp_tbl As String
        Dim kolone_temp_tbl_X As String


        Dim res As DataTable
        ' Holds up to 16 column names, matching the 16 columns of #ispis. A _podaci with more than
        ' 16 columns throws when the 17th name is stored.
        Dim mKolone_org(15) As String
        Dim k As Integer = 0
        For Each column As DataColumn In _podaci.Columns
            mKolone_org(k) = column.ColumnName
            k += 1
        Next

        ' The table layout is z int, datum datetime and then 14 decimal(18,2) columns.
        ' kolone_temp_tbl_X is the same list without types, used as the INSERT column list.
        kolone_temp_tbl = "z int,datum datetime "
        kolone_temp_tbl_X = "z ,datum"



        ' Chr(65) to Chr(78) are the letters A to N, giving exactly 14 value columns.
        For j = 65 To 78
            kolone_temp_tbl = kolone_temp_tbl & "," & Chr(j).ToString & " decimal(18,2) "
            kolone_temp_tbl_X = kolone_temp_tbl_X & "," & Chr(j).ToString
        Next

        ' The create runs outside the Try, so if it fails the exception reaches the caller and the
        ' Finally drop does not run.
        cmdTemp.CommandText = "create table #ispis (" & kolone_temp_tbl & ")"
        cmdTemp.ExecuteNonQuery()
        ' The Finally drops #ispis whether or not the inserts succeed, so a later call in the same
        ' session can create the table again.
        Try

        query_insert_1 = ""

        For i = 0 To _podaci.Rows.Count - 1
            ' One INSERT is built as text for each row. Values are concatenated into the
            ' statement, so the formatting of each value below decides the SQL literal it becomes.
            query_insert_1 = "insert into #ispis (" & kolone_temp_tbl_X & ") values ("

            For j = 0 To 1
                If j = 1 Then
                    ' The second column is written as a quoted 'yyyy-MM-dd' literal, which drops
                    ' any time of day.
                    query_insert_1 = query_insert_1 & "'" & Format(_podaci.Rows(i)(mKolone_org(j)), "yyyy-MM-dd") & "'"
                Else
                    ' The first column goes in unquoted, with commas turned into dots, so a
                    ' decimal comma from the current culture becomes a dot.
                    query_insert_1 = query_insert_1 & Replace(_podaci.Rows(i)(mKolone_org(j)), ",", ".")
                End If
                query_insert_1 = query_insert_1 & ","
            Next

            ' Value columns are written from last to first. Column i_org goes to A, i_org−1 to B,
            ' and so on down to column 2. Example: with 5 columns (indexes 0–4), column 4 fills A,
            ' column 3 fills B, column 2 fills C, and D to N get null.
            For j = i_org To 2 Step -1
                If j = 1 Then
                    query_insert_1 = query_insert_1 & "'" & Format(_podaci.Rows(i)(mKolone_org(j)), "yyyy-MM-dd") & "',"
                Else
                    ' Adding 0 makes the late-bound value numeric before "###0.00" formats it with
                    ' two decimals. The replace then turns a decimal comma into a dot. Example:
                    ' 1234,5 formats as 1234,50 and is written as 1234.50.
                    query_insert_1 = query_insert_1 & Replace(Format(0 + _podaci.Rows(i)(mKolone_org(j)), "###0.00"), ",", ".") & ","
                End If
            Next

            ' Pads the unused letter columns with null, so every INSERT lists exactly 16 values: 2
            ' + (i_org − 1) + (15 − i_org) = 16.
            For j = i_org + 1 To 15
                query_insert_1 = query_insert_1 & "null,"
            Next

            ' Removes the trailing comma left after the last value and closes the VALUES list.
            query_insert_1 = Mid(query_insert_1, 1, Len(query_insert_1) - 1) & ")"

            cmdTemp.CommandText = query_insert_1
            cmdTemp.ExecuteNonQuery()

        Next

        ' res has the fixed column names of #ispis rather than those of _podaci, which is why the
        ' report can bind to it whatever the source columns were called.
        res = SelectResult("select * from #ispis")
        Finally
        cmdTemp.CommandText = "drop table #ispis"
        cmdTemp.ExecuteNonQuery()
        End Try


        Try
            Dim res_rpt As New rpt_pregled_obracuna()
            res_rpt.SetDataSource(res)


            ' Parameters A to N follow the same mapping as the inserts. Starting at "A", each
            ' value column's name, from last to first, labels its letter, and the remaining
            ' letters get "" so their headings print blank. With 5 columns, A, B and C get the
            ' names of columns 4, 3 and 2, and D to N get "".
            j = 65

            For i = i_org To 2 Step -1
                res_rpt.SetParameterValue(CStr(Chr(j)), mKolone_org(i))
                j += 1
            Next

            For i = i_org + 1 To 15
                res_rpt.SetParameterValue(CStr(Chr(j)), "")
                j += 1
            Next

            res_rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            res_rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            res_rpt.SetParameterValue("mNaplatnoMjesto", MLString.ml_string(6401, "Naplatno mjesto - kasa:"))
            res_rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(5047, "PREGLED OBRAČUNA S BLAGAJNE"))
            res_rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            res_rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            res_rpt.SetParameterValue("Tel", mTelefon)
            res_rpt.SetParameterValue("Fax", mFax)
            res_rpt.SetParameterValue("Ziro", mZiro)
            res_rpt.SetParameterValue("MB", mMB)
            res_rpt.SetParameterValue("OIB", mOIB)
            res_rpt.SetParameterValue("mTel", MLstring.ml_string(89, "Telefon:"))
            res_rpt.SetParameterValue("mFax", MLstring.ml_string(23, "Fax:"))
            res_rpt.SetParameterValue("mZiro", MLstring.ml_string(1298, "Žiro račun:"))
            res_rpt.SetParameterValue("mMB", MLstring.ml_string(3393, "MB:"))
            res_rpt.SetParameterValue("mOIB", MLstring.ml_string(15, "OIB:"))
            res_rpt.SetParameterValue("DatumOd", datum_od)
            res_rpt.SetParameterValue("DatumDo", datum_do)
            res_rpt.SetParameterValue("MT", naziv_mt)
            res_rpt.SetParameterValue("Kasa", naziv_brivovik)
            ' s_repkom only picks the VrstaIspisa caption here; it does not touch the rows.
            If s_repkom Then
                res_rpt.SetParameterValue("VrstaIspisa", MLString.ml_string(2303, "Pregled s reprezentacijom"))
            Else
                res_rpt.SetParameterValue("VrstaIspisa", MLString.ml_string(2302, "Pregled bez reprezentacije"))
            End If


            ' The info line is the localized prefix, the application's major.minor.build, the
            ' computer name, the current user name and the current time as dd.MM.yyyy HH:mm:ss.
            res_rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            Return res_rpt

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
#End Region

#Region "Pregled za vanjsko knjizenje"
    ''' <summary>
    ''' Builds the posting overview. The main report is bound to _mtPDV, the first subreport to
    ''' _mtPP (except when mDrzava is 1), and every total comes as a parameter from row 0 of
    ''' _mtGlavni. There is no Try, so an empty _mtGlavni or a missing column throws to the caller.
    ''' </summary>
    Public Function ispis_vanjsko_knjizenje(ByVal _mtGlavni As DataTable, _
                                            ByVal _mtPDV As DataTable, _
                                            ByVal _mtPP As DataTable, _
                                            ByVal pdv_na_repku As Boolean, _
                                            ByVal pp_na_repku As Boolean, _
                                            ByVal _naziv_MT As String, _
                                            ByVal _datum_od As Date, ByVal _datum_do As Date) As rpt_vanjsko_knjizenje

        Dim rpt As New rpt_vanjsko_knjizenje
        ' When mDrzava is 1, the subreport gets no data source from here and _mtPP is not used.
        If mDrzava <> 1 Then
            rpt.Subreports(0).SetDataSource(_mtPP)
        End If

        rpt.SetDataSource(_mtPDV)


        rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
        rpt.SetParameterValue("mUgostiteljstvo", MLString.ml_string(429, "UGOSTITELJSTVO"))
        rpt.SetParameterValue("mTrgovina", MLString.ml_string(428, "TRGOVINA"))
        rpt.SetParameterValue("mVeleprodaja", MLString.ml_string(1529, "VELEPRODAJA"))
        rpt.SetParameterValue("mUsluge", MLString.ml_string(7138, "USLUGE"))
        rpt.SetParameterValue("mUkupno", MLString.ml_string(1148, "UKUPNO"))


        rpt.SetParameterValue("mUkupanBruttoPromet", MLString.ml_string(2887, "BRUTTO PROMET:"))
        rpt.SetParameterValue("mBruttoPromet", MLString.ml_string(6507, "Bez reprezentacije:"))
        rpt.SetParameterValue("mOslobodenoPDVa", MLString.ml_string(2881, "OSLOBOĐENO PDV-a:"))
        rpt.SetParameterValue("mUkupanNettoPromet", MLString.ml_string(2889, "NETTO PROMET:"))
        rpt.SetParameterValue("mNettoPromet", MLString.ml_string(6507, "Bez reprezentacije:"))
        rpt.SetParameterValue("mOdabraniPopusti", MLstring.ml_string(6508, "Odabreni popusti"))
        rpt.SetParameterValue("mAmbalaza", MLstring.ml_string(1030, "Ambalaža:"))
        rpt.SetParameterValue("mNabVrPrRobe", MLstring.ml_string(2886, "Nab.vrijednost:"))
        'Hrana-Pice-Reprezentacija
        rpt.SetParameterValue("mHrana", MLString.ml_string(2884, "Hrana:"))
        rpt.SetParameterValue("mPice", MLString.ml_string(2883, "Piće:"))
        rpt.SetParameterValue("mReprezentacija", MLString.ml_string(6509, "Reprezentacija (NV):"))

        'Hrana-Pice
        rpt.SetParameterValue("mHrana1", MLString.ml_string(2884, "Hrana:"))
        rpt.SetParameterValue("mPice1", MLString.ml_string(2883, "Piće:"))
        ' This value does not reach the report: mPDV is set again at the end to the fixed text
        ' "PDV".
        rpt.SetParameterValue("mPDV", MLstring.ml_string(6510, "POREZ NA DODANU VRIJEDNOST"))
        rpt.SetParameterValue("mStopaPDV", MLstring.ml_string(6511, "Stopa PDV (%)"))

        'pdv
        rpt.SetParameterValue("mUgostiteljstvo1", MLString.ml_string(429, "UGOSTITELJSTVO"))
        rpt.SetParameterValue("mTrgovina1", MLString.ml_string(428, "TRGOVINA"))
        rpt.SetParameterValue("mVeleprodaja1", MLString.ml_string(1529, "VELEPRODAJA"))
        rpt.SetParameterValue("mUsluge1", MLString.ml_string(7138, "USLUGE"))
        rpt.SetParameterValue("mUkupno1", MLString.ml_string(1148, "UKUPNO"))
        'pdv
        rpt.SetParameterValue("mOsnovica", MLString.ml_string(1989, "Osnovica"))
        rpt.SetParameterValue("mPorez", MLString.ml_string(634, "Porez"))

        rpt.SetParameterValue("mOsnovica1", MLString.ml_string(1989, "Osnovica"))
        rpt.SetParameterValue("mPorez1", MLString.ml_string(634, "Porez"))

        rpt.SetParameterValue("mOsnovica2", MLString.ml_string(1989, "Osnovica"))
        rpt.SetParameterValue("mPorez2", MLString.ml_string(634, "Porez"))

        rpt.SetParameterValue("mOsnovica3", MLString.ml_string(1989, "Osnovica"))
        rpt.SetParameterValue("mPorez3", MLString.ml_string(634, "Porez"))

        rpt.SetParameterValue("mOsnovicaUk", MLString.ml_string(1989, "Osnovica"))
        rpt.SetParameterValue("mPorezUk", MLString.ml_string(634, "Porez"))


        rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6512, "PREGLED REALIZACIJE ZA KNJIŽENJE"))
        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt.SetParameterValue("Tel", mTelefon)
        rpt.SetParameterValue("Fax", mFax)
        rpt.SetParameterValue("Ziro", mZiro)
        rpt.SetParameterValue("MB", mMB)
        rpt.SetParameterValue("OIB", mOIB)
        rpt.SetParameterValue("mTel", MLstring.ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", MLstring.ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", MLstring.ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", MLstring.ml_string(3393, "MB:"))
        rpt.SetParameterValue("mOIB", MLstring.ml_string(15, "OIB:"))
        rpt.SetParameterValue("MT", _naziv_MT)
        rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))
        rpt.SetParameterValue("Od", _datum_od)
        rpt.SetParameterValue("Do", _datum_do)

        'BRUTTO
        rpt.SetParameterValue("UkBruttoUgo", _mtGlavni.Rows(0)("brutto_ugo"))
        rpt.SetParameterValue("UkBruttoTrg", _mtGlavni.Rows(0)("brutto_trg"))
        rpt.SetParameterValue("UkBruttoVP", _mtGlavni.Rows(0)("brutto_vp"))
        rpt.SetParameterValue("UkBruttoUsl", _mtGlavni.Rows(0)("brutto_usl"))
        rpt.SetParameterValue("UkBrutto", _mtGlavni.Rows(0)("brutto_ugo") + _mtGlavni.Rows(0)("brutto_trg") + _mtGlavni.Rows(0)("brutto_vp") + _mtGlavni.Rows(0)("brutto_usl"))

        ' The _bez_rep values exist only for ugo, trg and usl, so Brutto adds those three and has
        ' no vp part. The Netto values below follow the same pattern.
        rpt.SetParameterValue("BruttoUgo", _mtGlavni.Rows(0)("brutto_ugo_bez_rep"))
        rpt.SetParameterValue("BruttoTrg", _mtGlavni.Rows(0)("brutto_trg_bez_rep"))
        rpt.SetParameterValue("BruttoUsl", _mtGlavni.Rows(0)("brutto_usl_bez_rep"))
        rpt.SetParameterValue("Brutto", _mtGlavni.Rows(0)("brutto_ugo_bez_rep") + _mtGlavni.Rows(0)("brutto_trg_bez_rep") + _mtGlavni.Rows(0)("brutto_usl_bez_rep"))

        'NETTO
        rpt.SetParameterValue("UkNettoUgo", _mtGlavni.Rows(0)("netto_ugo"))
        rpt.SetParameterValue("UkNettoTrg", _mtGlavni.Rows(0)("netto_trg"))
        rpt.SetParameterValue("UkNettoVP", _mtGlavni.Rows(0)("netto_vp"))
        rpt.SetParameterValue("UkNettoUsl", _mtGlavni.Rows(0)("netto_usl"))
        rpt.SetParameterValue("UkNetto", _mtGlavni.Rows(0)("netto_ugo") + _mtGlavni.Rows(0)("netto_trg") + _mtGlavni.Rows(0)("netto_vp") + _mtGlavni.Rows(0)("netto_usl"))

        rpt.SetParameterValue("NettoUgo", _mtGlavni.Rows(0)("netto_ugo_bez_rep"))
        rpt.SetParameterValue("NettoTrg", _mtGlavni.Rows(0)("netto_trg_bez_rep"))
        rpt.SetParameterValue("NettoUsl", _mtGlavni.Rows(0)("netto_usl_bez_rep"))
        rpt.SetParameterValue("Netto", _mtGlavni.Rows(0)("netto_ugo_bez_rep") + _mtGlavni.Rows(0)("netto_trg_bez_rep") + _mtGlavni.Rows(0)("netto_usl_bez_rep"))

        'POPUSTI
        rpt.SetParameterValue("PopustUgo", _mtGlavni.Rows(0)("popust_ugo"))
        rpt.SetParameterValue("PopustTrg", _mtGlavni.Rows(0)("popust_trg"))
        rpt.SetParameterValue("PopustVP", _mtGlavni.Rows(0)("popust_vp"))
        rpt.SetParameterValue("PopustUsl", _mtGlavni.Rows(0)("popust_usl"))
        ' The leading 0 makes the late-bound + add the four values as numbers.
        rpt.SetParameterValue("Popust", 0 + _mtGlavni.Rows(0)("popust_ugo") + _mtGlavni.Rows(0)("popust_trg") + _mtGlavni.Rows(0)("popust_vp") + _mtGlavni.Rows(0)("popust_usl"))

        'AMBALAZA
        rpt.SetParameterValue("AmbalazaUgo", _mtGlavni.Rows(0)("ambalaza_ugo"))
        rpt.SetParameterValue("AmbalazaTrg", _mtGlavni.Rows(0)("ambalaza_trg"))
        rpt.SetParameterValue("AmbalazaVP", _mtGlavni.Rows(0)("ambalaza_vp"))
        rpt.SetParameterValue("Ambalaza", _mtGlavni.Rows(0)("ambalaza_ugo") + _mtGlavni.Rows(0)("ambalaza_trg") + _mtGlavni.Rows(0)("ambalaza_vp"))

        'Nabavna vrijednost prodanih proizvoda
        rpt.SetParameterValue("NabProdUgo", _mtGlavni.Rows(0)("nc_ugo"))
        rpt.SetParameterValue("NabProdTrg", _mtGlavni.Rows(0)("nc_trg"))
        rpt.SetParameterValue("NabProdVP", _mtGlavni.Rows(0)("nc_vp"))
        rpt.SetParameterValue("NabProd", _mtGlavni.Rows(0)("nc_ugo") + _mtGlavni.Rows(0)("nc_trg") + _mtGlavni.Rows(0)("nc_vp"))

        rpt.SetParameterValue("NabProdHrana", _mtGlavni.Rows(0)("nc_hrana"))
        rpt.SetParameterValue("NabProdHranaVP", _mtGlavni.Rows(0)("nc_hrana_vp"))
        rpt.SetParameterValue("Hrana", _mtGlavni.Rows(0)("nc_hrana") + _mtGlavni.Rows(0)("nc_hrana_vp"))

        rpt.SetParameterValue("NabProdPice", _mtGlavni.Rows(0)("nc_pice"))
        rpt.SetParameterValue("NabProdPiceVP", _mtGlavni.Rows(0)("nc_pice_vp"))
        rpt.SetParameterValue("Pice", _mtGlavni.Rows(0)("nc_pice") + _mtGlavni.Rows(0)("nc_pice_vp"))

        rpt.SetParameterValue("RepUgo", _mtGlavni.Rows(0)("nc_rep_ugo"))
        rpt.SetParameterValue("RepTrg", _mtGlavni.Rows(0)("nc_rep_trg"))
        ' nc_rep_hrana and nc_rep_pice each feed two parameters, so the two report fields for each
        ' show the same figure.
        rpt.SetParameterValue("Rep", _mtGlavni.Rows(0)("nc_rep_ugo") + _mtGlavni.Rows(0)("nc_rep_trg"))
        rpt.SetParameterValue("RepHrana", _mtGlavni.Rows(0)("nc_rep_hrana"))
        rpt.SetParameterValue("HranaRep", _mtGlavni.Rows(0)("nc_rep_hrana"))
        rpt.SetParameterValue("RepPice", _mtGlavni.Rows(0)("nc_rep_pice"))
        rpt.SetParameterValue("PiceRep", _mtGlavni.Rows(0)("nc_rep_pice"))

        'BEZ POREZA

        If _mtGlavni.Rows(0)("bez_por_ugo") <> 0 _
            Or _mtGlavni.Rows(0)("bez_por_trg") <> 0 _
            Or _mtGlavni.Rows(0)("bez_por_usl") <> 0 Or _mtGlavni.Rows(0)("bez_por_vp") <> 0 Then
            ' The tax-free values are passed only when at least one of the four columns is
            ' non-zero. Otherwise the Else branch passes zeros and hides the column's label and
            ' fields.
            rpt.SetParameterValue("BezPorezaUgo", _mtGlavni.Rows(0)("bez_por_ugo"))
            rpt.SetParameterValue("BezPorezaTrg", _mtGlavni.Rows(0)("bez_por_trg"))
            rpt.SetParameterValue("BezPorezaVP", _mtGlavni.Rows(0)("bez_por_vp"))
            rpt.SetParameterValue("BezPorezaUsl", _mtGlavni.Rows(0)("bez_por_usl"))
            rpt.SetParameterValue("BezPoreza", _mtGlavni.Rows(0)("bez_por_ugo") + _mtGlavni.Rows(0)("bez_por_trg") + _mtGlavni.Rows(0)("bez_por_usl") + _mtGlavni.Rows(0)("bez_por_vp"))
        Else
            rpt.SetParameterValue("BezPorezaUgo", 0)
            rpt.SetParameterValue("BezPorezaTrg", 0)
            rpt.SetParameterValue("BezPorezaVP", 0)
            rpt.SetParameterValue("BezPorezaUsl", 0)
            rpt.SetParameterValue("BezPoreza", 0)
            ' Setting Width to 0 hides the label and its five value fields without suppressing a
            ' section.
            rpt.Section2.ReportObjects("lbltxtBezPoreza").Width = 0
            rpt.Section2.ReportObjects("txtBezPorezaUgo").Width = 0
            rpt.Section2.ReportObjects("txtBezPorezaTrg").Width = 0
            rpt.Section2.ReportObjects("BezPorezaVP1").Width = 0
            rpt.Section2.ReportObjects("BezPorezaUsl1").Width = 0
            rpt.Section2.ReportObjects("txtBezPoreza").Width = 0

        End If

        ' These texts are fixed strings and do not go through MLString.ml_string. The "not
        ' calculated" variants start with a space.
        rpt.SetParameterValue("PP_Reprezentacija", IIf(pp_na_repku = True, "(PP obračunat i na reprezentaciju)", " (PP nije obračunat na reprezentaciju)"))


        rpt.SetParameterValue("PDV_Reprezentacija", IIf(pdv_na_repku = True, "(PDV obračunat i na reprezentaciju)", " (PDV nije obračunat na reprezentaciju)"))
        ' This replaces the long label set earlier for mPDV; the report shows "PDV".
        rpt.SetParameterValue("mPDV", "PDV")


        Return rpt
    End Function
#End Region

#Region "Ispis rcuna"
    ''' <summary>
    ''' Loads wholesale invoice id_racuna with its customer, cost centre and items, and shows it in
    ''' frmCR in the kuna layout (rptVPRacun) or the foreign-currency layout (rptVPRacunDevizni).
    ''' Any failure clears the busy indicator and shows an error message; no report is shown.
    ''' </summary>
    Public Sub IspisVPRacun(ByVal id_racuna As Long)
        ' brivovik holds the customer's Adresar row. It is declared before the Try so it stays in
        ' scope for the whole method.
        Dim brivovik As DataTable = Nothing
        Dim Adresa1Naplatno As String = ""
        Dim PTTNaplatno As String = ""
        Dim PoRaku As String = ""
        Dim MTRobAKRiterij As Boolean = False
        Dim OsobaOvlastena As String = ""
        Dim Footer1 As String = ""
        Dim Footer2 As String = ""
        Dim Footer3 As String = ""
        Dim Adresa As String = ""
        Dim PDVOslId As Integer = 0
        ' "KN" is the default; it is replaced by the Moneta of the Drzave row matching the
        ' invoice's valuta.
        Dim Moneta As String = "KN"
        Dim NazivMTRobA4 As String = ""
        Try

            ' poruka_radim(False) here is paired with poruka_radim(True) on every exit path. An
            ' error from this first call is ignored, so the invoice is still built.
            poruka_radim(False)
        Catch ex As Exception

        End Try
        Try

            ' Reads the single header row, adding the exemption text, parcel count and weight
            ' through left joins. These default to '' and 0 when the invoice has no exemption or
            ' no delivery.
            Dim VPRGlava As DataTable = SelectResult("Select VPRGlava.*,isnull(PDVOslobodjenja.Opis,'') OslobodjenjeTekst,isnull(isporuke.BrojKoleta,0) BrojKoleta,isnull(Isporuke.Tezina,0) Tezina from VPRGlava left join PDVOslobodjenja on VPRGlava.PDVOslID=PDVOslobodjenja.ID left join Isporuke on VPRGlava.IDIsporuke=Isporuke.ID where VPRGlava.ID=" & id_racuna)
            ' An unknown id ends quietly: the indicator is reset and nothing is shown, with no
            ' message.
            If VPRGlava.Rows.Count = 0 Then
                poruka_radim(True)
                Exit Sub
            End If
            Dim VPRStavke As DataTable
            brivovik = SelectResult("Select * from Adresar where ID=" & VPRGlava.Rows(0)("PartnerID"))
            ' Despite its name, Adresa holds the VAT exemption text. It feeds OslobodjenjeTekst
            ' and the report-footer test further down.
            Adresa = VPRGlava.Rows(0)("OslobodjenjeTekst")
            PDVOslId = VPRGlava.Rows(0)("PDVOslID")

            ' With no Drzave row for the valuta id, Rows(0) throws and the final Catch shows the
            ' error.
            Dim dtDrzava As DataTable = SelectResult("Select Moneta from Drzave where id=" & VPRGlava.Rows(0)("valuta"))
            Moneta = dtDrzava.Rows(0)("Moneta")

            ' NazivMTRobA4 is the cost-centre name. It becomes the MT parameter only in the
            ' foreign-currency layout.
            Dim dtMT As DataTable = SelectResult("Select NazivMT from MT where mt=" & VPRGlava.Rows(0)("MT"))
            NazivMTRobA4 = dtMT.Rows(0)("NazivMT")

            ' An invoice in a foreign currency (valuta not 0) with mDevizniRac_Devize set asks
            ' whether to print in kuna; the default answer is No. No loads the lines from
            ' VPRStavkeValuta and leaves MTRobAKRiterij False, which selects the foreign layout.
            ' Yes loads kuna lines from VPRStavke and sets it True. Every other invoice takes the
            ' Else branch and the kuna layout.
            If VPRGlava.Rows(0)("Valuta") <> 0 And mDevizniRac_Devize Then
                ' Each item query is a UNION ALL of lines with positive and lines with negative
                ' Kolicina, grouped apart so a return never nets against a sale of the same
                ' article; lines with Kolicina 0 are left out. Iznos is Σ Kolicina×VPC − Σ
                ' Kolicina×RabatIznos; for example, 3 × 10.00 with RabatIznos 1.00 gives 30.00 −
                ' 3.00 = 27.00. NazivArtikla adds "( Sifra )" to the catalogue name when Sifra is
                ' not empty.
                If XtraMessageBox.Show(MLString.ml_string(4849, "ISPIS U KUNAMA ?"), MLstring.ml_string(5546, "DEVIZNI RAČUN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    'faktura u stranoj valuti
                    VPRStavke = SelectResult(" Select VPRStavkeValuta.ID,VPRStavkeValuta.BrStavke,VPRStavkeValuta.IDArtikla,sum(VPRStavkeValuta.Kolicina) as Kolicina,VPRStavkeValuta.NC,VPRStavkeValuta.RabatIznos,VPRStavkeValuta.Marza,VPRStavkeValuta.MarzaIznos, " & _
                    " VPRStavkeValuta.PDVID,VPRStavkeValuta.PDVStopa,VPRStavkeValuta.PDVIznos,VPRStavkeValuta.PPIznos,VPRStavkeValuta.Ambalaza,VPRStavkeValuta.MPC,VPRStavkeValuta.VPC,VPRStavkeValuta.Rabat, " & _
                    " VPRStavkeValuta.FakturnaCijena,VPRStavkeValuta.EAN,VprstavkeValuta.Ambalaza, " & _
                    " case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as NazivArtikla, VPRStavkeValuta.Napomena,VPRStavkeValuta.JMJ, sum((VPRStavkeValuta.Kolicina*VPRStavkeValuta.VPC)-(VPRStavkeValuta.Kolicina*VPRStavkeValuta.RabatIznos)) as Iznos from VPRStavkeValuta " & _
                    " inner join Artikli on Artikli.ID = VPRStavkeValuta.IDArtikla where VPRStavkeValuta.ID = " & _
                    id_racuna & " and VPRStavkeValuta.Kolicina>0 " & _
                    " group by VPRStavkeValuta.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, VprstavkeValuta.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavkeValuta.JMJ,VPRStavkeValuta.Ambalaza " & _
                    " UNION ALL " & _
                    " Select VPRStavkeValuta.ID,VPRStavkeValuta.BrStavke,VPRStavkeValuta.IDArtikla,sum(VPRStavkeValuta.Kolicina) as Kolicina,VPRStavkeValuta.NC,VPRStavkeValuta.RabatIznos,VPRStavkeValuta.Marza,VPRStavkeValuta.MarzaIznos, " & _
                    " VPRStavkeValuta.PDVID,VPRStavkeValuta.PDVStopa,VPRStavkeValuta.PDVIznos,VPRStavkeValuta.PPIznos,VPRStavkeValuta.Ambalaza,VPRStavkeValuta.MPC,VPRStavkeValuta.VPC,VPRStavkeValuta.Rabat, " & _
                    " VPRStavkeValuta.FakturnaCijena,VPRStavkeValuta.EAN,VprstavkeValuta.Ambalaza, " & _
                    " case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as NazivArtikla, VPRStavkeValuta.Napomena,VPRStavkeValuta.JMJ, sum((VPRStavkeValuta.Kolicina*VPRStavkeValuta.VPC)-(VPRStavkeValuta.Kolicina*VPRStavkeValuta.RabatIznos)) as Iznos from VPRStavkeValuta " & _
                    " inner join Artikli on Artikli.ID = VPRStavkeValuta.IDArtikla where VPRStavkeValuta.ID = " & _
                    id_racuna & " and VPRStavkeValuta.Kolicina<0 " & _
                    " group by VPRStavkeValuta.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, VprstavkeValuta.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavkeValuta.JMJ,VPRStavkeValuta.Ambalaza" & _
                    " order by BrStavke ")
                Else
                    'faktura u kn-ma.
                    VPRStavke = SelectResult(" Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " & _
                    " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.PPIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " & _
                    " VPRStavke.FakturnaCijena,VPRStavke.EAN,Vprstavke.Ambalaza, " & _
                    " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " & _
                    " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla where VPRStavke.ID = " & _
                    id_racuna & " and VPRStavke.Kolicina > 0 " & _
                    " group by VPRStavke.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza " & _
                    " UNION ALL " & _
                    " Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " & _
                    " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.PPIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " & _
                    " VPRStavke.FakturnaCijena,VPRStavke.EAN, Vprstavke.Ambalaza, " & _
                    " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " & _
                    " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla where VPRStavke.ID = " & _
                    id_racuna & " and VPRStavke.Kolicina < 0 " & _
                    " group by VPRStavke.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza" & _
                    " order by BrStavke ")

                    ' In the kuna queries, a stored NazivArtikla that differs from the catalogue
                    ' name is printed instead of it. Setting True selects rptVPRacun below even
                    ' when mDevizniRac_Devize is set.
                    MTRobAKRiterij = True

                End If

            Else
                'faktura u kn-ma.
                VPRStavke = SelectResult(" Select VPRStavke.ID,ROW_NUMBER() OVER (ORDER BY MAX(VPRStavke.brStavke)) BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " & _
                " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.PPIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " & _
                " VPRStavke.FakturnaCijena,VPRStavke.EAN,Vprstavke.Ambalaza, " & _
                " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " & _
                " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla where VPRStavke.ID = " & _
                id_racuna & " and VPRStavke.Kolicina > 0 " & _
                " group by VPRStavke.ID,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza " & _
                " UNION ALL " & _
                " Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina,VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " & _
                " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.PPIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " & _
                " VPRStavke.FakturnaCijena,VPRStavke.EAN, Vprstavke.Ambalaza, " & _
                " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " & _
                " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla where VPRStavke.ID = " & _
                id_racuna & " and VPRStavke.Kolicina < 0 " & _
                " group by VPRStavke.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,PPIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza" & _
                " order by BrStavke ")

                ' Here the positive lines are renumbered 1, 2, 3… by ROW_NUMBER, in the order of
                ' their highest stored BrStavke. BrStavke is left out of their grouping, so
                ' otherwise equal lines under different item numbers merge into one. Negative
                ' lines keep their stored BrStavke, and the final order by BrStavke interleaves
                ' the two sets.
                MTRobAKRiterij = True

            End If

            Dim Naziv As String
            ' The customer comes from Adresar by PartnerID. A missing partner throws here and ends
            ' in the final Catch.
            Naziv = brivovik.Rows(0)("NazivTvrtke")
            Dim Ulica As String
            Ulica = brivovik.Rows(0)("Adresa")
            Dim Mjesto As String
            ' Mjesto joins PTT and Grad with a single space.
            Mjesto = brivovik.Rows(0)("PTT") & " " & brivovik.Rows(0)("Grad")
            Dim MB As String
            MB = brivovik.Rows(0)("MB")
            Dim PB As String
            PB = brivovik.Rows(0)("PB")
            Dim Drzava As String
            Drzava = brivovik.Rows(0)("Drzava")
            Dim Jedinica As String
            Jedinica = ""
            Dim drzava_id As Integer
            drzava_id = brivovik.Rows(0)("id_drzave")
            Dim EORI As String
            EORI = brivovik.Rows(0)("eori")


            Dim dtNadredna As DataTable
            ' The invoice's own MT row supplies the place of issue (Grad), the invoice message,
            ' the registration text and the three footers.
            dtNadredna = SelectResult("Select * from MT where MT=" & VPRGlava.Rows(0)("MT"))

            Adresa1Naplatno = dtNadredna.Rows(0)("Grad")

            PTTNaplatno = dtNadredna.Rows(0)("PTT")

            PoRaku = dtNadredna.Rows(0)("PorukaRacun")

            OsobaOvlastena = dtNadredna.Rows(0)("PodaciORegi")

            Footer1 = dtNadredna.Rows(0)("Footer1")
            Footer2 = dtNadredna.Rows(0)("Footer2")
            Footer3 = dtNadredna.Rows(0)("Footer3")

            Dim LogoR As DataTable = Nothing
            ' A logo is loaded when either LogoNaDok or LogoDokPlusTekst is "1". GetSetting reads
            ' these from the current user's registry under "Bratenex"/"OM". A stored value of
            ' exactly four bytes counts as no logo and leaves LogoR as Nothing, which keeps the
            ' logo header hidden below.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                LogoR = SelectResult("Select Logo from Config")

                Dim dasPngR As String = New System.Text.ASCIIEncoding().GetString(LogoR.Rows(0)("Logo"))
                If Len(dasPngR) = 4 Then
                    LogoR = Nothing

                End If
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                LogoR = SelectResult("Select Logo from Config")
                Dim dasPngR As String = New System.Text.ASCIIEncoding().GetString(LogoR.Rows(0)("Logo"))
                If Len(dasPngR) = 4 Then
                    LogoR = Nothing
                End If
            End If

            ' rptVPRacun is used when kuna lines were chosen or when mDevizniRac_Devize is off.
            ' With that setting off, even a foreign-currency invoice prints its VPRStavke lines
            ' here, with Valuta and Tecaj filled in further down.
            If MTRobAKRiterij Or (mDevizniRac_Devize = False) Then

                Dim rbc As New rptVPRacun

                Dim Porezi As DataTable = Nothing

                ' An invoice with an exemption (PDVOslId not 0) gets Nothing as the tax subreport
                ' source instead of queried rows. Otherwise there is one row per VAT rate,
                ' followed by rows per consumption-tax rate for lines with PPID not 0, each with
                ' base Σ kolicina × (VPC − RabatIznos). Example: 2 × (50.00 − 5.00) with a
                ' per-unit VAT amount of 11.25 gives base 90.00 and tax 22.50.
                If PDVOslId <> 0 Then
                    rbc.Subreports("subrptPorezi").SetDataSource(Porezi)
                Else
                    Porezi = SelectResult("Select PDVStopa as Stopa, sum(kolicina*(VPC-RabatIznos)) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from  VPRStavke where id=" & id_racuna & _
                                                  " group by PDVStopa" & _
                                                  " UNION ALL" & _
                                                  " Select PPStopa as Stopa, sum(kolicina*(VPC-RabatIznos)) as Osnovica, sum(kolicina*PPIznos) as IznosPoreza from  VPRStavke where id=" & id_racuna & _
                                                  " and PPID<>0" & _
                                                  " group by PPStopa")
                    rbc.Subreports("subrptPorezi").SetDataSource(Porezi)
                End If

                ' Both logo subreports read the same LogoR table, which is Nothing when no logo is
                ' enabled or the stored logo is empty.
                rbc.Subreports("subrptLogo").SetDataSource(LogoR)
                rbc.Subreports("subrptMaliLogo").SetDataSource(LogoR)

                rbc.SetDataSource(VPRStavke)

                ' The viewer holds this same rbc object, so the parameters set after this point
                ' are the ones it shows when frmCR opens at the end.
                frmCR.CrystalReportViewer1.ReportSource = rbc


                rbc.SetParameterValue("mInterniBr", MLString.ml_string(6718, "Interni broj:"))
                rbc.SetParameterValue("mBrRN", MLString.ml_string(2167, "Broj računa:"))
                rbc.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rbc.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                rbc.SetParameterValue("mDatumIsporuke", MLString.ml_string(1628, "Datum isporuke:"))
                rbc.SetParameterValue("mDatumValute", MLString.ml_string(6657, "Datum valute:"))
                rbc.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))

                rbc.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                rbc.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
                rbc.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                rbc.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                rbc.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                rbc.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
                rbc.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %"))
                rbc.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                rbc.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:"))
                rbc.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:"))
                rbc.SetParameterValue("mIznosRN", MLString.ml_string(1038, "Iznos računa:"))
                rbc.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
                rbc.SetParameterValue("mPovratnaNaknada", MLString.ml_string(2844, "Povratna naknada:"))
                rbc.SetParameterValue("mSveukupno", MLString.ml_string(6765, "SVEUKUPNO KN :"))
                rbc.SetParameterValue("mPovratnaNaknadaJe", MLString.ml_string(6766, "Povratna naknada je prolazna stavka prema čl.8.st.1. Zakona o PDV-u i čl.54.st.9 Pravilnika o PDV-u"))
                rbc.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
                rbc.SetParameterValue("mNacinPlacanja", MLString.ml_string(6658, "Način plaćanja:     TRANSAKCIJSKI RAČUN"))
                rbc.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:"))
                rbc.SetParameterValue("mMP", MLString.ml_string(6413, "M.P"))


                ' The header choice depends on two settings. IspisiNazivFirmeNaA4 "1" with
                ' LogoDokPlusTekst "0" gives the company text header; "0" with "1" gives the
                ' logo-plus-text header; any other combination sets the company parameters to "".
                ' The memorandum and LogoNaDok settings below run later and set the same section
                ' flags again, so they take precedence.
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True

                    rbc.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    rbc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rbc.SetParameterValue("Tel", mTelefon)
                    rbc.SetParameterValue("Fax", mFax)
                    If mZiro = "" Then
                        rbc.SetParameterValue("Ziro", "")
                        rbc.SetParameterValue("mZiro", "")
                    Else
                        rbc.SetParameterValue("Ziro", mZiro)
                        rbc.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    End If

                    If mMB = "" Then
                        rbc.SetParameterValue("MB", "")
                        rbc.SetParameterValue("mMB", "")
                    Else
                        rbc.SetParameterValue("MB", mMB)
                        rbc.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    End If

                    rbc.SetParameterValue("OIB", mOIB)
                    rbc.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rbc.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))

                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rbc.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                    rbc.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                    ' Extra IBANs are appended only when they are non-empty. For example, mIban
                    ' "A", mIban2 "" and mIban3 "C" give "A,C". Swift is built the same way.
                    rbc.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rbc.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = False
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True

                    rbc.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    rbc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rbc.SetParameterValue("Tel", mTelefon)
                    rbc.SetParameterValue("Fax", mFax)
                    If mZiro = "" Then
                        rbc.SetParameterValue("Ziro", "")
                        rbc.SetParameterValue("mZiro", "")
                    Else
                        rbc.SetParameterValue("Ziro", mZiro)
                        rbc.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    End If

                    If mMB = "" Then
                        rbc.SetParameterValue("MB", "")
                        rbc.SetParameterValue("mMB", "")
                    Else
                        rbc.SetParameterValue("MB", mMB)
                        rbc.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    End If

                    rbc.SetParameterValue("OIB", mOIB)
                    ' Here mTel gets a fixed text rather than one from MLString.ml_string, unlike
                    ' the first branch.
                    rbc.SetParameterValue("mTel", "Telefon:")
                    rbc.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rbc.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                    rbc.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                    rbc.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rbc.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                Else
                    ' mOIB is set first and then cleared again at the end of this list, so the
                    ' blank value is the one used.
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rbc.SetParameterValue("NazivKorisnika", "")
                    rbc.SetParameterValue("AdresaKorisnika", "")
                    rbc.SetParameterValue("Tel", "")
                    rbc.SetParameterValue("Fax", "")
                    rbc.SetParameterValue("Ziro", "")
                    rbc.SetParameterValue("MB", "")
                    rbc.SetParameterValue("OIB", "")
                    rbc.SetParameterValue("mTel", "")
                    rbc.SetParameterValue("mFax", "")
                    rbc.SetParameterValue("mZiro", "")
                    rbc.SetParameterValue("mMB", "")
                    rbc.SetParameterValue("mOIB", "")
                    rbc.SetParameterValue("mIban", "")
                    rbc.SetParameterValue("mSwift", "")
                    rbc.SetParameterValue("Iban", "")
                    rbc.SetParameterValue("Swift", "")
                End If
                ' With the memorandum setting on, only Section2 stays visible among the header
                ' sections. Its height and the footer height come from settings. With the setting
                ' off, Section2 is hidden and the footer height is 0.
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = False
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True
                    ' Heights are whole-number settings multiplied by 566.929133858, so "2" gives
                    ' about 1133.86. A setting that is not an integer throws, and the outer Catch
                    ' ends printing with an error message.
                    rbc.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rbc.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
                Else
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageFooterSection2.Height = 0
                End If
                ' LogoNaDok hides Section2, PageHeaderSection4 and PageHeaderSection1 even after
                ' the memorandum branch has shown them. PageHeaderSection5 shows only when a logo
                ' was actually loaded.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True
                    If IsNothing(LogoR) Then
                        rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        rbc.PageHeaderSection5.SectionFormat.EnableSuppress = False

                    End If

                End If

                ' When mSUSPDV is 0, the not-in-VAT-system note is chosen by whether DatumFakture
                ' falls before the DateSerial cutoff, and Subreport1 is hidden. Otherwise the note
                ' is empty and Subreport1 is shown.
                If mSUSPDV = 0 Then

                    If VPRGlava.Rows(0)("DatumFakture") < DateSerial(2013, 7, 1) Then
                        rbc.SetParameterValue("NijeUSusPDV", MLstring.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                    Else
                        rbc.SetParameterValue("NijeUSusPDV", MLstring.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                    End If
                    rbc.ReportDefinition.ReportObjects("Subreport1").ObjectFormat.EnableSuppress = True
                Else
                    rbc.SetParameterValue("NijeUSusPDV", "")
                    rbc.ReportDefinition.ReportObjects("Subreport1").ObjectFormat.EnableSuppress = False
                End If
                ' Before the same cutoff, R1 is "R - 1". From the cutoff on, it is "R - 2" with
                ' its explanatory note when mR12 is 2, and empty otherwise.
                If VPRGlava.Rows(0)("DatumFakture") < DateSerial(2013, 7, 1) Then
                    rbc.SetParameterValue("R1", MLString.ml_string(5158, "R - 1"))
                    rbc.SetParameterValue("NapomenaR2", "")
                Else
                    If mR12 = 2 Then
                        rbc.SetParameterValue("R1", MLString.ml_string(5159, "R - 2"))
                        rbc.SetParameterValue("NapomenaR2", MLString.ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                    Else
                        rbc.SetParameterValue("R1", "")
                        rbc.SetParameterValue("NapomenaR2", "")

                    End If
                End If
                rbc.SetParameterValue("VrstaRacuna", MLString.ml_string(5247, "R A Č U N"))
                ' The kuna layout shows the MT number here, while the foreign layout passes the
                ' cost-centre name.
                rbc.SetParameterValue("MT", VPRGlava.Rows(0)("MT"))

                rbc.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

                rbc.SetParameterValue("DatumValute", Format(VPRGlava.Rows(0)("Dospijece"), "dd.MM.yyyy"))
                ' InterniBroj is Broj, then " / ", then the year of DatumFakture; for example,
                ' Broj 57 gives "57 / " followed by that year.
                rbc.SetParameterValue("InterniBroj", VPRGlava.Rows(0)("Broj").ToString & " / " & VPRGlava.Rows(0)("DatumFakture").Year)
                ' Broj joins the invoice Broj, the MTFiskalOznaka result for the MT and a fixed
                ' suffix, separated by dashes.
                rbc.SetParameterValue("Broj", VPRGlava.Rows(0)("Broj").ToString & "-" & MTFiskalOznaka(VPRGlava.Rows(0)("MT")) & "-88888")
                rbc.SetParameterValue("DatumZaklj", VPRGlava.Rows(0)("DatumZaklj"))
                rbc.SetParameterValue("ImeOperatera", gUserName)
                rbc.SetParameterValue("NazivKupca", Naziv)
                rbc.SetParameterValue("AdresaKupca", Ulica)
                rbc.SetParameterValue("GradKupca", Mjesto)
                rbc.SetParameterValue("MBKupca", MB)
                rbc.SetParameterValue("OIBKupca", PB)
                rbc.SetParameterValue("kAdresa", MLString.ml_string(17, "Adresa:"))
                rbc.SetParameterValue("kMB", MLString.ml_string(3393, "MB:"))
                ' The buyer's tax-number caption follows the "Drzava" setting: "1" gives PIB:, "2"
                ' gives PDVID:, and "0" or any other value gives OIB:.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(3302, "PIB:"))
                ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(5547, "PDVID:"))
                ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                Else
                    rbc.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                End If
                rbc.SetParameterValue("DrzavaKupca", Drzava)
                Dim poziv_na_broj As String
                poziv_na_broj = Format(VPRGlava.Rows(0)("MT"), "000") & Format(VPRGlava.Rows(0)("BrojFakture"), "0000") & "-" & VPRGlava.Rows(0)("DatumFakture").Year & "-" & CheckDigit_MOD11INI(Format(VPRGlava.Rows(0)("MT"), "000") & Format(VPRGlava.Rows(0)("BrojFakture"), "0000") & "-" & VPRGlava.Rows(0)("DatumFakture").Year)
                ' The kuna reference is the two-digit year of DatumFakture, then Broj padded to
                ' nine digits, then RacunCheckDigit of those eleven digits. For example, Broj 57
                ' gives yy & "000000057" followed by the check digit.
                rbc.SetParameterValue("PozivNaBroj", Format(VPRGlava.Rows(0)("DatumFakture"), "yy") & Format(VPRGlava.Rows(0)("Broj"), "000000000") & RacunCheckDigit(Format(VPRGlava.Rows(0)("DatumFakture"), "yy") & Format(VPRGlava.Rows(0)("Broj"), "000000000")))
                ' MjestoIspisa is the MT's Grad followed by the closing time DatumZaklj, including
                ' seconds.
                rbc.SetParameterValue("MjestoIspisa", Adresa1Naplatno & ", " & Format(VPRGlava.Rows(0)("DatumZaklj"), "dd.MM.yyyy HH:mm:ss"))
                rbc.SetParameterValue("DatumIsporuke", Format(VPRGlava.Rows(0)("DatumFakture"), "dd.MM.yyyy"))
                rbc.SetParameterValue("PorukaRacun", PoRaku)
                ' Parcel count and weight print only when the invoice is linked to a delivery
                ' (IDIsporuke not 0).
                If VPRGlava.Rows(0)("IDIsporuke") <> 0 Then
                    rbc.SetParameterValue("BrojKoleta", MLString.ml_string(5548, "Broj koleta  : ") & Format(VPRGlava.Rows(0)("BrojKoleta"), "##,##0"))
                    rbc.SetParameterValue("UkupnaTezina", MLString.ml_string(5549, "Ukupna težina : ") & Format(VPRGlava.Rows(0)("Tezina"), "##,##0.00"))
                Else
                    rbc.SetParameterValue("BrojKoleta", "")
                    rbc.SetParameterValue("UkupnaTezina", "")

                End If
                ' The exchange-rate line prints only when Tecaj is not 1, shown with six decimals.
                If VPRGlava.Rows(0)("Tecaj") <> 1 Then
                    rbc.SetParameterValue("TecajIspis", MLString.ml_string(5550, "Tečaj : ") & Format(VPRGlava.Rows(0)("Tecaj"), "##,##0.000000"))
                Else
                    rbc.SetParameterValue("TecajIspis", "")
                End If
                ' Storno takes precedence: a cancelled invoice says so even if it is closed. A
                ' closed invoice prints no status, and an open one is marked as not closed.
                rbc.SetParameterValue("StatusDokumenta", IIf(VPRGlava.Rows(0)("Storno") = True, "DOKUMENT STORNIRAN", IIf(VPRGlava.Rows(0)("Zakljuceno") = True, "", "NEZAKLJUČENI DOKUMENT")))
                ' The two header notes print on separate lines; an empty second note leaves a
                ' trailing line break.
                rbc.SetParameterValue("NapomenaG", VPRGlava.Rows(0)("Napomena") & vbCrLf & VPRGlava.Rows(0)("Napomena2"))
                rbc.SetParameterValue("Footer1", Footer1)
                rbc.SetParameterValue("Footer2", Footer2)
                rbc.SetParameterValue("Footer3", Footer3)
                rbc.SetParameterValue("PodaciORegi", OsobaOvlastena)
                rbc.SetParameterValue("OslobodjenjeTekst", Adresa)
                ' A non-zero valuta shows the currency symbol and the rate. Kuna invoices pass
                ' rate 1 and shrink TotalValuta1 to width 0 to hide it.
                If VPRGlava.Rows(0)("valuta") <> 0 Then
                    rbc.SetParameterValue("Valuta", Moneta & " :")
                    rbc.SetParameterValue("Tecaj", VPRGlava.Rows(0)("Tecaj"))
                Else
                    rbc.SetParameterValue("Valuta", "")
                    rbc.SetParameterValue("Tecaj", 1)
                    rbc.Section4.ReportObjects("TotalValuta1").Width = 0

                End If


                ' The report footer is hidden only when it would have nothing to show: both notes
                ' empty, no exemption text, Tecaj 1 and no delivery.
                If Len(VPRGlava.Rows(0)("Napomena")) = 0 And Len(VPRGlava.Rows(0)("Napomena2")) = 0 And Len(Adresa) = 0 And VPRGlava.Rows(0)("Tecaj") = 1 And VPRGlava.Rows(0)("IDIsporuke") = 0 Then
                    rbc.ReportFooterSection1.SectionFormat.EnableSuppress = True
                Else
                    rbc.ReportFooterSection1.SectionFormat.EnableSuppress = False
                End If
            Else ' FAKTURA U STRANOJ VALUTI

                ' The foreign-currency taxes come from VPRStavkeValuta by VAT rate only, with base
                ' Σ kolicina × (VPC − RabatIznos). Consumption tax is not
                ' listed.
                Dim VPRGlavaPorezi As DataTable

                ' The foreign layout takes its own parameter set: mJMJ, mCijena, mVrijednost,
                ' mValuta and the EORI values, instead of the kuna layout's price, discount and
                ' refund captions.
                Dim rbc As New rptVPRacunDevizni

                VPRGlavaPorezi = SelectResult("select PDVStopa as Stopa, sum(kolicina*(VPC-RabatIznos)) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from VPRStavkeValuta where id=" & id_racuna & " group by PDVStopa")
                rbc.Subreports("subrptPorezi").SetDataSource(VPRGlavaPorezi)

                rbc.Subreports("subrptLogo").SetDataSource(LogoR)
                rbc.Subreports("subrptMaliLogo").SetDataSource(LogoR)

                rbc.SetDataSource(VPRStavke)

                frmCR.CrystalReportViewer1.ReportSource = rbc

                rbc.SetParameterValue("mInterniBr", MLString.ml_string(6718, "Interni broj:"))
                rbc.SetParameterValue("mBrRN", MLString.ml_string(2167, "Broj računa:"))
                rbc.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rbc.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                rbc.SetParameterValue("mDatumIsporuke", MLString.ml_string(1628, "Datum isporuke:"))
                rbc.SetParameterValue("mDatumValute", MLString.ml_string(6657, "Datum valute:"))
                rbc.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))

                rbc.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                rbc.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
                rbc.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                rbc.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                rbc.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                rbc.SetParameterValue("mCijena", MLString.ml_string(677, "Cijena"))
                rbc.SetParameterValue("mVrijednost", MLString.ml_string(2891, "Vrijednost"))
                rbc.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
                rbc.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
                rbc.SetParameterValue("mNacinPlacanja", MLString.ml_string(6658, "Način plaćanja:     TRANSAKCIJSKI RAČUN"))
                rbc.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:"))
                rbc.SetParameterValue("mMP", MLString.ml_string(6413, "M.P"))
                rbc.SetParameterValue("OslobodjenjeTekst", Adresa)


                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True

                    rbc.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    rbc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rbc.SetParameterValue("Tel", mTelefon)
                    rbc.SetParameterValue("Fax", mFax)
                    If mZiro = "" Then
                        rbc.SetParameterValue("Ziro", "")
                        rbc.SetParameterValue("mZiro", "")
                    Else
                        rbc.SetParameterValue("Ziro", mZiro)
                        rbc.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    End If

                    If mMB = "" Then
                        rbc.SetParameterValue("MB", "")
                        rbc.SetParameterValue("mMB", "")
                    Else
                        rbc.SetParameterValue("MB", mMB)
                        rbc.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    End If

                    rbc.SetParameterValue("OIB", mOIB)
                    rbc.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rbc.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    ' mOIB gets a fixed "OIB:" here and is set again from MLString.ml_string at
                    ' the end of the branch; the later value is the one used.
                    rbc.SetParameterValue("mOIB", "OIB:")
                    rbc.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                    rbc.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                    rbc.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rbc.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                    ' The company EORI prints only when mEori is not empty. In this branch the
                    ' "EORI: " prefix is fixed; in the next branch it comes from
                    ' MLString.ml_string.
                    rbc.SetParameterValue("EORI", IIf(Len(mEori) > 0, "EORI: " & mEori, ""))
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = False
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True

                    rbc.SetParameterValue("NazivKorisnika", mNazivKorisnika)

                    rbc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rbc.SetParameterValue("Tel", mTelefon)
                    rbc.SetParameterValue("Fax", mFax)
                    If mZiro = "" Then
                        rbc.SetParameterValue("Ziro", "")
                        rbc.SetParameterValue("mZiro", "")
                    Else
                        rbc.SetParameterValue("Ziro", mZiro)
                        rbc.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    End If

                    If mMB = "" Then
                        rbc.SetParameterValue("MB", "")
                        rbc.SetParameterValue("mMB", "")
                    Else
                        rbc.SetParameterValue("MB", mMB)
                        rbc.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    End If

                    rbc.SetParameterValue("OIB", mOIB)
                    rbc.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rbc.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rbc.SetParameterValue("mOIB", "OIB:")
                    rbc.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                    rbc.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                    rbc.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rbc.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                    rbc.SetParameterValue("EORI", IIf(Len(mEori) > 0, MLString.ml_string(5551, "EORI: ") & mEori, ""))
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                Else
                    rbc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rbc.SetParameterValue("NazivKorisnika", "")
                    rbc.SetParameterValue("AdresaKorisnika", "")
                    rbc.SetParameterValue("Tel", "")
                    rbc.SetParameterValue("Fax", "")
                    rbc.SetParameterValue("Ziro", "")
                    rbc.SetParameterValue("MB", "")
                    rbc.SetParameterValue("OIB", "")
                    rbc.SetParameterValue("mTel", "")
                    rbc.SetParameterValue("mFax", "")
                    rbc.SetParameterValue("mZiro", "")
                    rbc.SetParameterValue("mMB", "")
                    rbc.SetParameterValue("mOIB", "")
                    rbc.SetParameterValue("mIban", "")
                    rbc.SetParameterValue("mSwift", "")
                    rbc.SetParameterValue("Iban", "")
                    rbc.SetParameterValue("Swift", "")
                    rbc.SetParameterValue("EORI", "")
                End If
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rbc.Section2.SectionFormat.EnableSuppress = False
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True
                    rbc.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rbc.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
                Else
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageFooterSection2.Height = 0
                End If
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                    rbc.Section2.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection4.SectionFormat.EnableSuppress = True
                    rbc.PageHeaderSection1.SectionFormat.EnableSuppress = True

                    If IsNothing(LogoR) Then
                        rbc.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else

                        rbc.PageHeaderSection5.SectionFormat.EnableSuppress = False

                    End If

                End If
                ' Unlike the kuna layout, this branch does not show or hide Subreport1.
                If mSUSPDV = 0 Then
                    If VPRGlava.Rows(0)("DatumFakture") < DateSerial(2013, 7, 1) Then
                        rbc.SetParameterValue("NijeUSusPDV", MLstring.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                    Else
                        rbc.SetParameterValue("NijeUSusPDV", MLstring.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                    End If
                Else
                    rbc.SetParameterValue("NijeUSusPDV", "")
                End If
                If VPRGlava.Rows(0)("DatumFakture") < DateSerial(2013, 7, 1) Then
                    rbc.SetParameterValue("R1", MLString.ml_string(5158, "R - 1"))
                    rbc.SetParameterValue("NapomenaR2", "")
                Else
                    ' In this layout, "R - 2" is printed without its explanatory note.
                    If mR12 = 2 Then
                        rbc.SetParameterValue("R1", MLString.ml_string(5159, "R - 2"))
                        rbc.SetParameterValue("NapomenaR2", "")
                    Else
                        rbc.SetParameterValue("R1", "")
                        rbc.SetParameterValue("NapomenaR2", "")

                    End If
                End If
                rbc.SetParameterValue("VrstaRacuna", MLString.ml_string(5546, "DEVIZNI RAČUN"))
                ' This is the cost-centre name read from MT at the start, not the MT number.
                rbc.SetParameterValue("MT", NazivMTRobA4)

                rbc.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

                rbc.SetParameterValue("DatumValute", Format(VPRGlava.Rows(0)("Dospijece"), "dd.MM.yyyy"))
                ' The year here comes from the GodinaFakture column, not from DatumFakture as in
                ' the kuna layout.
                rbc.SetParameterValue("InterniBroj", VPRGlava.Rows(0)("Broj").ToString & " / " & VPRGlava.Rows(0)("GodinaFakture"))
                rbc.SetParameterValue("Broj", VPRGlava.Rows(0)("Broj").ToString & "-" & MTFiskalOznaka(VPRGlava.Rows(0)("MT")) & "-88888")
                rbc.SetParameterValue("DatumZaklj", VPRGlava.Rows(0)("DatumZaklj"))
                rbc.SetParameterValue("ImeOperatera", gUserName)
                rbc.SetParameterValue("NazivKupca", Naziv)
                rbc.SetParameterValue("AdresaKupca", Ulica)
                rbc.SetParameterValue("GradKupca", Mjesto)
                rbc.SetParameterValue("MBKupca", MB)
                rbc.SetParameterValue("OIBKupca", PB)
                rbc.SetParameterValue("kAdresa", MLString.ml_string(17, "Adresa:"))
                rbc.SetParameterValue("kMB", MLString.ml_string(3393, "MB:"))
                ' The buyer's EORI from Adresar prints with its caption only when it is not empty.
                rbc.SetParameterValue("kEORI", IIf(Len(EORI) > 0, MLString.ml_string(5551, "EORI: ") & EORI, ""))
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(3302, "PIB:"))
                ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(5547, "PDVID:"))
                ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                    rbc.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                Else
                    rbc.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                End If
                rbc.SetParameterValue("DrzavaKupca", Drzava)
                Dim poziv_na_broj As String
                ' The foreign reference is MT padded to three digits, BrojFakture padded to four,
                ' a dash, the invoice year, a dash and CheckDigit_MOD11INI of the text before it.
                ' That function removes the dashes before weighting. For example, MT 5 and
                ' BrojFakture 42 start the reference with "0050042-".
                poziv_na_broj = Format(VPRGlava.Rows(0)("MT"), "000") & Format(VPRGlava.Rows(0)("BrojFakture"), "0000") & "-" & VPRGlava.Rows(0)("DatumFakture").Year & "-" & CheckDigit_MOD11INI(Format(VPRGlava.Rows(0)("MT"), "000") & Format(VPRGlava.Rows(0)("BrojFakture"), "0000") & "-" & VPRGlava.Rows(0)("DatumFakture").Year)
                rbc.SetParameterValue("PozivNaBroj", poziv_na_broj)
                ' In this layout the place of issue carries the invoice date without a time.
                rbc.SetParameterValue("MjestoIspisa", Adresa1Naplatno & ", " & Format(VPRGlava.Rows(0)("DatumFakture"), "dd.MM.yyyy"))
                rbc.SetParameterValue("DatumIsporuke", Format(VPRGlava.Rows(0)("DatumFakture"), "dd.MM.yyyy"))
                rbc.SetParameterValue("PorukaRacun", PoRaku)
                rbc.SetParameterValue("mValuta", "( " & Moneta & " )")
                rbc.SetParameterValue("StatusDokumenta", IIf(VPRGlava.Rows(0)("Storno") = True, "DOKUMENT STORNIRAN", IIf(VPRGlava.Rows(0)("Zakljuceno") = True, "", "NEZAKLJUČENI DOKUMENT")))
                rbc.SetParameterValue("NapomenaG", VPRGlava.Rows(0)("Napomena") & vbCrLf & VPRGlava.Rows(0)("Napomena2"))
                rbc.SetParameterValue("Footer1", Footer1)
                rbc.SetParameterValue("Footer2", Footer2)
                rbc.SetParameterValue("Footer3", Footer3)
                rbc.SetParameterValue("PodaciORegi", OsobaOvlastena)
                If Len(VPRGlava.Rows(0)("Napomena")) = 0 And Len(VPRGlava.Rows(0)("Napomena2")) = 0 And Len(Adresa) = 0 And VPRGlava.Rows(0)("Tecaj") = 1 And VPRGlava.Rows(0)("IDIsporuke") = 0 Then
                    rbc.ReportFooterSection1.SectionFormat.EnableSuppress = True
                Else
                    rbc.ReportFooterSection1.SectionFormat.EnableSuppress = False
                End If

            End If


            ' Reached only after one layout has been fully set up; the viewer form opens
            ' maximized.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            poruka_radim(True)
        Catch ex As Exception
            ' Any failure above ends here, including a missing Adresar, Drzave or MT row and a
            ' height setting that is not an integer. The indicator is reset and the exception text
            ' is shown under the invoice caption.
            poruka_radim(True)
            XtraMessageBox.Show(MLstring.ml_string(4978, "GREŠKA PRI ISPISU") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5247, "R A Č U N"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns a check digit for a digit string. Each digit is weighted 2, 3, 4, … starting from
    ''' the rightmost, and the remainder of the weighted sum by 11 is taken. Remainders 0 and 1 give
    ''' 0; any other remainder r gives 11 − r, so the result is always 0 to 9. Example "123": 3×2 +
    ''' 2×3 + 1×4 = 16, remainder 5, digit 6.
    ''' </summary>
    Public Function CheckDigit_MOD11INI(ByVal Tekst As String) As Integer


        ' Dashes are removed so that a reference built with dashes is weighted as one digit
        ' string.
        Tekst = Replace(Tekst, "-", "")


        ' Text that is still not numeric, including the empty string, yields 0.
        If Not IsNumeric(Tekst) Then CheckDigit_MOD11INI = 0 : Exit Function

        Dim Suma As Double

        Dim Mnozitelj As Integer

        ' The weights keep growing by 1 per digit with no upper bound, so a 12-digit input uses
        ' weights 2 to 13.
        Mnozitelj = 2


        ' i runs from Len+1 down to 2 so that Mid(Tekst, i − 1, 1) visits the digits from last to
        ' first.
        For i As Integer = Len(Tekst) + 1 To 2 Step -1

            Suma = Suma + CDbl(Mid(Tekst, i - 1, 1)) * Mnozitelj

            Mnozitelj = Mnozitelj + 1

        Next



        ' Writes only to debug output and does not affect the result.
        Debug.Print(Suma \ Len(Tekst) & " : " & Suma / Len(Tekst))


        ' \ is integer division, so this compares the whole quotient with the exact one; an exact
        ' multiple of 11 returns 0 at once.
        If Suma \ 11 = Suma / 11 Then

            CheckDigit_MOD11INI = 0

        Else

            Dim Temp As Double

            Temp = Suma \ 11


            ' Suma − (Suma \ 11) × 11 is the remainder of Suma divided by 11; for 16 it is 16 − 11
            ' = 5.
            CheckDigit_MOD11INI = Suma - (Temp * 11)


            ' Remainder 1 also gives 0 instead of 10, which keeps the result a single digit.
            If CheckDigit_MOD11INI = 0 Or CheckDigit_MOD11INI = 1 Then

                CheckDigit_MOD11INI = 0

            Else

                CheckDigit_MOD11INI = 11 - CheckDigit_MOD11INI

            End If

        End If

    End Function
#Region "12 mjeseci"

    ''' <summary>
    ''' Returns the consumption tax of retail receipts in the date range, grouped by SifraOpcinaGrad
    ''' and Stopa: MPRPorezi rows with VrstaPoreza 1 joined to MPRGlava. The columns are OpcinaGrad,
    ''' osn, Stopa, izn and UkObjekata. On success NadleznaPU receives the office name from Config,
    ''' and when Ispis is False the optional totals are filled too. Any exception returns Nothing
    ''' and leaves every ByRef value unchanged.
    ''' </summary>
    Public Function DajPPPodatkeZa2015(ByVal mt_id As Integer, _
                                            ByVal s_repkom As Boolean, _
                                            ByVal datum_od As Date, _
                                            ByVal datum_do As Date, _
                                            ByVal Ispis As Boolean, _
                                            ByRef NadleznaPU As String, _
                                            Optional ByRef UkOsnovica As Decimal = 0, _
                                            Optional ByRef UkIznosPoreza As Decimal = 0, _
                                            Optional ByRef UkObjekata As Integer = 0) As DataTable
        ' Every query and conversion below is inside this Try, and its Catch returns Nothing.
        Try
            Dim res As DataTable = Nothing
            Dim res1 As DataTable = Nothing
            ' mt_id sets the scope: 0 takes every MT, −1 only MTs with UgovorPUPP = 1, and any
            ' other value only that single MT.
            If mt_id = 0 Then
                ' Without s_repkom, a receipt counts only if it has at least one payment whose
                ' VrstePlacanja.Vrsta is not 2. The inner GROUP BY MPRPlacanja.ID keeps a receipt
                ' with several such payments from being counted more than once. With s_repkom,
                ' every receipt in the range counts.
                If Not s_repkom Then
                    ' osn is not the stored base: it is the rounded tax sum divided by Stopa/100.
                    ' For example, izn 30.00 at Stopa 3 gives 30.00 / 0.03 = 1000.00. UkObjekata
                    ' counts the joined MT rows in each group, one per MT that has tax at that
                    ' rate.
                    res = SelectResult(" Select MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(ROUND(sum(x.izn),2),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    ' Totals are queried only when not printing. res1 sums the stored osnovica
                    ' values rather than the recomputed osn of res, so UkOsnovica can differ from
                    ' the total of the osn column.
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If

                Else
                    ' The range runs from datum_od at 00:00:00 to datum_do at 23:59:59, written as
                    ' text literals in yyyy-MM-dd form, so both end days are included in full.
                    res = SelectResult(" Select  MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(ROUND(sum(x.izn),2),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                     Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                     Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                    "' and VrstaPoreza=1 " & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                     Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                     Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                    "' and VrstaPoreza=1 " & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If
                End If
            ElseIf mt_id = -1 Then
                If Not s_repkom Then
                    ' This variant rounds each MT's tax before summing (sum(round(x.izn,2))),
                    ' while the other variants round the sum once.
                    res = SelectResult(" Select  MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(sum(round(x.izn,2)),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT and MT.UgovorPUPP=1 group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT and MT.UgovorPUPP=1 group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If
                Else
                    res = SelectResult(" Select MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(ROUND(sum(x.izn),2),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                     Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                     Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                    "' and VrstaPoreza=1 " & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT and MT.UgovorPUPP=1 group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                     Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                     Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                    "' and VrstaPoreza=1 " & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT and MT.UgovorPUPP=1 group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If
                End If
            Else
                If Not s_repkom Then
                    res = SelectResult(" Select  MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(ROUND(sum(x.izn),2),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 and MPRGlava.MT=" & mt_id & " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                       " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                       " inner join (SELECT MPRPlacanja.ID FROM MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                       " where VrstePlacanja.Vrsta<>2 GROUP BY MPRPlacanja.ID) MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID and MPRGlava.Datum between '" & _
                                        Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                        Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                       "' and VrstaPoreza=1 and MPRGlava.MT=" & mt_id & " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If
                Else
                    res = SelectResult(" Select  MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(isnull(ROUND(sum(x.izn),2),0)/(x.stopa/100),2) as osn,x.Stopa,isnull(ROUND(sum(x.izn),2),0) as izn, isnull(COUNT(MT.MT),0) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                      Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                      Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                     "' and VrstaPoreza=1 and MPRGlava.MT=" & mt_id & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa order by MT.SifraOpcinaGrad")
                    If Not Ispis Then
                        res1 = SelectResult(" Select isnull(ROUND(sum(y.osn),2),0) as UkOsn,isnull(ROUND(sum(y.izn),2),0) as UkIznos,isnull(sum(y.UkObjekata),0) as UkObjekata from (Select distinct MT.SifraOpcinaGrad, max(mt.Grad) as OpcinaGrad,ROUND(sum(x.osn),2) as osn,x.Stopa,ROUND(sum(x.izn),2) as izn, COUNT(MT.MT) as UkObjekata from MT inner join  (Select MPRGlava.MT, SUM(mprporezi.osnovica) as osn, " & _
                                   " MPRPorezi.Stopa, SUM(mprporezi.iznosporeza) as izn from MPRPorezi inner join MPRGlava on mprglava.ID=mprporezi.id " & _
                                   " where MPRGlava.Datum between '" & _
                                     Format(datum_od, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                     Format(datum_do, "yyyy-MM-dd 23:59:59") & _
                                    "' and VrstaPoreza=1 and MPRGlava.MT=" & mt_id & _
                                   " group by MPRGlava.MT,MPRPorezi.Stopa)x on MT.MT=x.MT group by MT.SifraOpcinaGrad,x.Stopa)y")
                    End If
                End If
            End If
            ' The office name comes from the first Config row, and stays "" when Config has no
            ' rows.
            Dim r_n_p_u As DataTable = SelectResult("Select NadleznaPU from Config")
            Dim nadlezna_pu As String = ""
            If r_n_p_u.Rows.Count > 0 Then
                nadlezna_pu = r_n_p_u.Rows(0)("NadleznaPU")
            End If
            ' NadleznaPU is set before the Ispis test, so it is filled whether or not totals are
            ' requested.
            NadleznaPU = nadlezna_pu
            If Not Ispis Then
                ' An aggregate query without GROUP BY returns exactly one row, so Rows(0) exists
                ' whenever res1 was queried. The isnull calls turn an empty range into zeros.
                If Not IsNothing(res1) Then
                    UkOsnovica = res1.Rows(0)("UkOsn")
                    UkIznosPoreza = res1.Rows(0)("UkIznos")
                    UkObjekata = res1.Rows(0)("UkObjekata")
                End If
            End If

            Return res
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows the PP form: mTable and mNadleznaPU go straight to ispis_pp_obrasca, and the result is
    ''' shown maximized in frmCR. ispis_pp_obrasca returns Nothing rather than throwing, so a
    ''' failure there reaches the viewer as a Nothing report source, with no message.
    ''' </summary>
    Public Sub Ispis_pp_obrasca_od_2015(ByVal mt_id As Integer, _
                                    ByVal mt_naziv As String, _
                                    ByVal datum_od As Date, _
                                    ByVal datum_do As Date, _
                                    ByVal mTable As DataTable, ByVal mNadleznaPU As String)

        Try
            ' An error from setting the busy indicator is ignored.
            poruka_radim(False)
            ' Lets pending window messages run after the indicator is set and before the report is
            ' built.
            Application.DoEvents()

        Catch ex As Exception

        End Try
        Try
            Dim res_rpt_new As rptPregledPPObrazac2015

            res_rpt_new = ispis_pp_obrasca(mTable, mNadleznaPU, mt_id, mt_naziv, datum_od, datum_do)

            frmCR.CrystalReportViewer1.ReportSource = res_rpt_new

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True)

        Catch ex As Exception
            ' Catches failures of the viewer calls: the indicator is reset and the exception text
            ' is shown under the PP caption.
            poruka_radim(True)
            XtraMessageBox.Show(MLstring.ml_string(4978, "GREŠKA PRI ISPISU") & vbCrLf & vbCrLf & ex.Message, MLstring.ml_string(5068, "PREGLED PP-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

End Module
