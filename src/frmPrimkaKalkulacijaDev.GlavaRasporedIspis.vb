' Keeps the header of a foreign-currency receipt and its costing in step, spreads dependent costs
' over the item lines, and prints the document. All three handlers work on the document whose ID
' is in nudIDKalk, and they share the form's open myConnection. The header update and the cost
' spread first check with SmijeDOK_NaBazi that the document may be worked on in this database for
' the selected cost centre. The header update changes PrimkeG and KalkulacijeG inside one
' transaction. The cost spread rewrites KalkulacijeS and PrimkeS line by line and then refreshes
' the grid, while printing only reads the item and cost tables into a Crystal report.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Events"

    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click

        ' The same database check guards the cost spread below, so both edits stop before touching
        ' any table when it fails.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        End If


        ' Updates only go ahead while the close button is enabled and a saved document is loaded,
        ' since ID 0 means nothing is stored yet.
        If btnZakljuci.Enabled = False Then Exit Sub
        If nudIDKalk.Value = 0 Then Exit Sub

        Dim strSQL As String = ""
        ' One command is reused for both UPDATE statements, so the parameters added below serve
        ' both; @Valuta is only referenced by the second statement.
        Dim myCommand As New SqlCommand(strSQL, myConnection)
        Dim tr As SqlTransaction = Nothing

        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            ' Both header tables change in one transaction, so PrimkeG and KalkulacijeG never end
            ' up with different partner or date values; the Catch rolls back if either statement
            ' fails.
            tr = myConnection.BeginTransaction
            myCommand.Transaction = tr
            myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
            myCommand.Parameters.AddWithValue("@UserLast", My.User.Name)
            myCommand.Parameters.AddWithValue("@Valuta", txtValuta.Text)

            'PrimkeG
            strSQL = " Update PrimkeG SET PartnerID=" & cboDobavljac.SelectedValue & ", " & _
                        " Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', " & _
                        " Otpremnica=@Napomena, " & _
                        " UserLast = @UserLast, " & _
                        " DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' " & _
                        " where ID = " & nudIDKalk.Value
            ' The partner ID and document ID are concatenated as numbers, and dates are written as
            ' yyyy-MM-dd text so the SQL does not depend on the client's date format.
            myCommand.CommandText = strSQL
            myCommand.ExecuteNonQuery()

            'KalkulacijeG
            strSQL = "Update KalkulacijeG SET " & _
                        "Dobavljac = " & cboDobavljac.SelectedValue & ", " & _
                        "Datum = '" & Format(dtpDatum.Value, "yyyy-MM-dd") & "', " & _
                        "VrijediOd = '" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "', " & _
                        "UserLast = @UserLast, " & _
                        "DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " & _
                        "Napomena = @Napomena, " & _
                        "Valuta = @Valuta, " & _
                        "Tecaj = " & Replace(CStr(Math.Round(nudTecaj.Value, 5)), ",", ".") & ", " & _
                        "IznosRn = " & Replace(CStr(Math.Round(nudIznosRacuna.Value, 2)), ",", ".") & ", " & _
                        "VrijediDo = '" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' " & _
                        "WHERE ID = " & nudIDKalk.Value
            ' Numeric values are rounded (rate to 5 places, amount to 2) and any comma is replaced
            ' with a point, because CStr uses the current culture's decimal separator and SQL
            ' needs a point.
            myCommand.CommandText = strSQL
            myCommand.ExecuteNonQuery()


            myCommand.Transaction.Commit() : myCommand = Nothing : tr = Nothing
            ' The controls are rounded the same way as the stored values, so the screen shows
            ' exactly what was saved.
            nudIznosRacuna.Value = Math.Round(nudIznosRacuna.Value, 2)
            nudTecaj.Value = Math.Round(nudTecaj.Value, 5)

            Poruka(MLString.ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            myCommand = Nothing : tr = Nothing
            XtraMessageBox.Show(MLString.ml_string(3365, "GREŠKA PRI AŽURIRANJU ZAGLAVLJA DOKUMENTA."), MLString.ml_string(5365, "DEVIZNA PRIMKA I KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


#End Region

#Region "Datagrid TBox Key Action & LostFocus"

    ''' <summary>
    ''' Fires on every focus loss of the field, whether or not its value changed.
    ''' </summary>
    Private Sub nudVPC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVPC.LostFocus
        Prikaz(3)
    End Sub


#End Region

#Region "Rasporedi zavisne troškove"
    Private Sub btnRasporedTroskova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRasporedTroskova.Click
        'Raspored zavisnog troška i troška platnog prometa je isti obračun

        'Rasporedjivanje posebno!! Troškovi pri mjenjačnici !!
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents()
            Exit Sub
        End If

        Dim i As Integer

        Dim tb As DataTable = Nothing
        Dim obrac_trosak, obrac_nabav, postotak_stvarni_trosak As Decimal
        Dim ukupni_stvarni_trosak, ukupna_nabav_cij As Decimal
        Dim myCommand As New SqlCommand("", myConnection)
        Try

            ' The total dependent cost is split across lines in proportion to each line's net
            ' foreign invoice value against the invoice total in currency.
            ukupni_stvarni_trosak = nudZavisniTroskovi.Value
            ukupna_nabav_cij = nudIznosRacuna.Value

            ' The invoice total is the divisor in the share formula, so zero is rejected here
            ' instead of failing inside the loop.
            If ukupna_nabav_cij = 0 Then
                XtraMessageBox.Show(MLString.ml_string(5366, "IZNOS RAČUNA U VALUTI NE SMIJE BITI 0"), _
                                    MLString.ml_string(5367, "RASPOREDI TROŠKOVE"), _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                nudIznosRacuna.Focus()
                nudIznosRacuna.Select(0, 20)
                Exit Sub
            End If

            'uzmi redove iz KalkulacijeS
            tb = SelectResult("Select * from KalkulacijeS where id=" & nudIDKalk.Value, Nothing, True)

            'Za sve redove iz stavki raspodjeli trosak po stavkama i azuriraj KalkulacijeS(narucenu i nabavnu cij), PrimkeS(narucenu i nabavnu cij)
            For i = 0 To tb.Rows.Count - 1

                ' Worked example: with a cost of 100, an invoice total of 1000, and a line with
                ' FakturnaCijena_Valuta 250 and RbtOsnovni_Valuta 50, the share is 100 * 200 /
                ' 1000 = 20.
                postotak_stvarni_trosak = (ukupni_stvarni_trosak * (tb.Rows(i).Item("FakturnaCijena_Valuta") - tb.Rows(i).Item("RbtOsnovni_Valuta"))) / ukupna_nabav_cij

                ' The purchase price is the invoice price minus rebate, plus duty, excise and the
                ' cost share. Continuing the example with 1500 - 100 + 0 + 0 + 20, it comes to
                ' 1420.
                obrac_nabav = tb.Rows(i).Item("FakturnaCijena") - tb.Rows(i).Item("UkupniRabat_KN") + tb.Rows(i).Item("Carina_KN") + tb.Rows(i).Item("Trosarina_KN") + postotak_stvarni_trosak

                ' The margin amount is the retail price without packaging and VAT minus the
                ' purchase price. With MPC 2250, no packaging and PDV_P 25, this is 2250 / 1.25 -
                ' 1420 = 380.
                obrac_trosak = ((tb.Rows(i).Item("MPC") - tb.Rows(i).Item("Ambalaza")) / (1 + (tb.Rows(i).Item("PDV_P") / 100))) - obrac_nabav

                ' The margin percent relates the margin to the purchase price, so 380 / 1420 * 100
                ' is about 26.76. A purchase price of 0 throws here; the Catch shows the error,
                ' and lines already written in earlier passes stay changed because no transaction
                ' wraps the loop.
                Dim temp As Decimal = (obrac_trosak / obrac_nabav)
                Dim marza_p As Decimal = temp * 100


                'UPDATE KalkulacijeS
                myCommand.CommandText = "Update KalkulacijeS set " & _
                                        " ZavisniTrosak=" & Replace(postotak_stvarni_trosak, ",", ".") & ", " & _
                                        " nc = " & Replace(obrac_nabav, ",", ".") & ", " & _
                                        " Marza_KN = " & Replace(obrac_trosak, ",", ".") & ", " & _
                                        " Marza_P = " & Replace(marza_p, ",", ".") & " " & _
                                        " where ID=" & nudIDKalk.Value & " and rb=" & tb.Rows(i).Item("rb")
                ' The KalkulacijeS line is matched by document ID and rb. The values are
                ' culture-formatted decimals with the comma swapped for a point.
                myCommand.ExecuteNonQuery()

                'UPDATE PrimkeS
                myCommand.CommandText = "Update PrimkeS set " & _
                                        " nc = " & Replace(obrac_nabav, ",", ".") & ", " & _
                                        " MarzaIznos = " & Replace(obrac_trosak, ",", ".") & ", " & _
                                        " Marza = " & Replace(marza_p, ",", ".") & " " & _
                                        " where IDGlave=" & nudIDKalk.Value & " and BrStavke=" & tb.Rows(i).Item("rb")
                ' The matching receipt line is found through IDGlave and BrStavke, which mirror
                ' KalkulacijeS ID and rb, so both tables get the same purchase price and margin.
                myCommand.ExecuteNonQuery()

            Next

            ' After every line is written, the form redistributes, reloads the items from the
            ' database and readies a fresh entry with focus on the EAN field.
            Raspored()
            PrikaziStavke(nudIDKalk.Value)
            NovaStavka()
            txtEAN.Select()

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5368, "Greška pri rasporedu zavisnih troškova !"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Ispis"
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' Errors from this call are swallowed so that printing still goes ahead.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            Dim tb As DataTable = Nothing
            Dim tb_tro As DataTable = Nothing
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing

            ' mDrzava = 2 picks the other report layout. That value also skips the translated
            ' label parameters below and switches the bank and ID labels further down.
            If mDrzava = 2 Then
                rpt = New rptKalkulacijaDEV_SLO
            Else
                rpt = New rptKalkulacijaDEV
            End If

            ' The LEFT JOIN keeps lines whose article is missing. The INNER JOIN keeps only lines
            ' that have a receipt row matching on document, line number and article.
            tb = SelectResult("select KalkulacijeS.RB, KalkulacijeS.IDArtikla, " & _
                                " Artikli.Naziv,PrimkeS.Kolicina, KalkulacijeS.FakturnaCijena, " & _
                                "KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, " & _
                                "KalkulacijeS.NC, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, " & _
                                "KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " & _
                                "KalkulacijeS.Ambalaza, KalkulacijeS.MPC, " & _
                                "KalkulacijeS.FakturnaCijena_Valuta, KalkulacijeS.RbtOsnovni_Valuta, KalkulacijeS.NC_Valuta, " & _
                                "KalkulacijeS.Carina_P, KalkulacijeS.Carina_KN, " & _
                                "KalkulacijeS.Trosarina_P, KalkulacijeS.Trosarina_KN, " & _
                                "KalkulacijeS.ZavisniTrosak, " & _
                                "PrimkeS.EAN, Artikli.Sifra " & _
                                "from KalkulacijeS " & _
                                "LEFT JOIN Artikli on KalkulacijeS.IDArtikla=Artikli.ID " & _
                                "inner join PrimkeS on KalkulacijeS.ID=PrimkeS.IDGlave and KalkulacijeS.RB=PrimkeS.BrStavke and KalkulacijeS.IDArtikla=PrimkeS.IDArtikla " & _
                                "where KalkulacijeS.ID = " & nudIDKalk.Value & " order by RB", Nothing, True)

            ' Rows from the cost table for the same document feed the first subreport.
            tb_tro = SelectResult("select RB,NazivTroska, StopaPDV, IznosPDV, IznosValuta, IznosKn " & _
                                    "from KalkulacijeT where id = " & nudIDKalk.Value & " order by RB", Nothing, True)

            ' Subreport data is bound by index, so the layout must keep the cost subreport first.
            rpt.Subreports(0).SetDataSource(tb_tro)

            ' The report is attached to the viewer before its parameters are filled, and the
            ' viewer is only shown once every parameter has been set.
            rpt.SetDataSource(tb) : frmCR.CrystalReportViewer1.ReportSource = rpt

            If mDrzava <> 2 Then
                rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rpt.SetParameterValue("mDatumKalkulacije", MLString.ml_string(1025, "Datum kalkulacije:"))
                rpt.SetParameterValue("mBroj", MLString.ml_string(98, "Broj:"))
                rpt.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                rpt.SetParameterValue("mVrijediOd", MLString.ml_string(497, "Vrijedi od:"))
                rpt.SetParameterValue("mValuta", MLString.ml_string(848, "Valuta:"))
                rpt.SetParameterValue("mTecaj", MLString.ml_string(847, "Tečaj:"))
                rpt.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))

                rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                rpt.SetParameterValue("mNaziv", MLString.ml_string(61, "Naziv"))
                rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                rpt.SetParameterValue("mFaktCijena", MLString.ml_string(6746, "Fakt.cijena"))
                rpt.SetParameterValue("mRabat1", MLString.ml_string(862, "Rabat %"))
                rpt.SetParameterValue("mRabat2", MLString.ml_string(506, "Rabat"))
                rpt.SetParameterValue("mCarina", MLString.ml_string(6747, "Carina"))
                rpt.SetParameterValue("mTrosarina", MLString.ml_string(6748, "Trošarina"))
                rpt.SetParameterValue("mZavTrosak", MLString.ml_string(6749, "Zav. trošak"))
                rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                rpt.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
                rpt.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
                rpt.SetParameterValue("mAmb", MLString.ml_string(6750, "Amb"))
                rpt.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(5365, "DEVIZNA PRIMKA I KALKULACIJA"))
            End If

            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            ' The footer joins the application's major.minor.build version, machine name, user
            ' name and print time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumKalk", dtpDatum.Value)
            ' The number is printed as the document number, a slash and the year.
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("VrijediOd", dtpVrijediOd.Value)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            rpt.SetParameterValue("Dobavljac", cboDobavljac.Text)
            rpt.SetParameterValue("OIB", mOIB)


            If mDrzava = 2 Then
                rpt.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                rpt.SetParameterValue("mOIB", MLString.ml_string(4343, "DŠ:"))
            Else
                rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            End If

            ' The status label's current text is printed as the closed/open state.
            rpt.SetParameterValue("Zakljuceno", lblStatusDok.Text)
            rpt.SetParameterValue("Valuta", txtValuta.Text)
            rpt.SetParameterValue("Tecaj", nudTecaj.Value)

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' poruka_radim is called with True only when an error occurs, before the error message
            ' is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5365, "DEVIZNA PRIMKA I KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region


End Class
