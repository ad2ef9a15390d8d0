' Adds three button handlers to frmPrimkaTrg: one prints rptDeklaracije reports for the lines of
' the document whose ID is nudIDPrimke.Value, one updates that document's PrimkeG header, and one
' unlocks it. Each of these handlers first calls SmijeDOK_NaBazi for the selected MT and stops
' with a message when it returns False. The report handler reads the document's lines into an
' in-memory DataTable and asks frmVrstaDeklaracije for a layout. It then binds the chosen report
' and shows it in the shared frmCR viewer. The header update runs as a single SQL transaction on
' myConnection, while unlocking passes a chain of database checks before it calls OtkljucajPrimku
' and reloads the form with PrikaziPrimku.
Imports System.Data.SqlClient

Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnDeklaracije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeklaracije.Click

        Dim eanKod As String
        Dim jmj As String

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' An empty grid means there is nothing to print, so the handler returns before any query
        ' or dialog.
        If dgvPrimke.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim dt As New DataTable
        Dim dtEan As DataTable
        Dim dtIdentifikatori As DataTable
        Dim dtArtikli As DataTable
        Dim dtArtikliJmj As DataTable
        ' These five columns are the data source for report types 1 to 4, with one row per
        ' document line and no repetition by quantity.
        dt.Columns.Add("Naziv", GetType(System.String))
        dt.Columns.Add("MPC", GetType(System.Decimal))
        dt.Columns.Add("EAN", GetType(System.String))
        dt.Columns.Add("Napomena", GetType(System.String))
        dt.Columns.Add("JMJ", GetType(System.String))
        Dim dtMPC As DataTable = Nothing

        Try
            ' The LEFT JOIN keeps document lines that have no matching Artikli row, and their
            ' Naziv and MPC come back as DBNull. Kolicina is read here only for report type 5,
            ' which prints one row per unit.
            dtArtikli = SelectResult("select IDArtikla, Naziv, MPC, Kolicina from PrimkeS LEFT JOIN Artikli ON Artikli.ID=PrimkeS.IDArtikla where PrimkeS.IDGlave=" & nudIDPrimke.Value)
            Dim dRow As DataRow
            For i = 0 To dtArtikli.Rows.Count - 1

                ' When an item has several EAN rows, the first returned row is used, and an item
                ' with none gets an empty string.
                dtEan = SelectResult("SELECT EAN from EAN where IDArtikla=" & dtArtikli.Rows(i).Item("IDArtikla"))
                If dtEan.Rows.Count = 0 Then
                    eanKod = ""
                Else
                    eanKod = dtEan.Rows(0).Item("EAN")
                End If

                ' Sorting by KalkulacijeS.id descending puts the newest calculation for this item
                ' on the selected MT in row 0. Only its Broj and Godina are used, so Broj 12
                ' produces "Kalk: 12 / " followed by that row's Godina.
                dtMPC = SelectResult("Select MPC,Broj,Godina from KalkulacijeS INNER JOIN KalkulacijeG on KalkulacijeS.ID=KalkulacijeG.ID where IDArtikla=" & _
                                     dtArtikli.Rows(i).Item("IDArtikla") & " and mt=" & cboMT.SelectedValue & " order by KalkulacijeS.id DESC")
                Dim napomena As String
                If dtMPC.Rows.Count = 0 Then
                    napomena = ""
                Else
                    napomena = ("Kalk: " & dtMPC.Rows(0).Item("Broj") & " / " & dtMPC.Rows(0).Item("Godina")).ToString
                End If

                'jmj
                dtArtikliJmj = SelectResult(" SELECT Lower(JMJ.NazivJMJ) as JMJ " & _
                        " FROM Artikli INNER JOIN " & _
                        " JMJ ON Artikli.JMJ = JMJ.IDJMJ " & _
                        " WHERE Artikli.ID = " & dtArtikli.Rows(i).Item("IDArtikla"))
                ' The unit name is lowercased in SQL, and "kom" is the fallback when the item has
                ' no matching JMJ row.
                If dtArtikliJmj.Rows.Count = 0 Then
                    jmj = "kom"
                Else
                    jmj = dtArtikliJmj.Rows(0).Item("JMJ")
                End If

                dRow = dt.NewRow()
                dRow("EAN") = eanKod
                dRow("Naziv") = dtArtikli.Rows(i).Item("Naziv")
                dRow("MPC") = dtArtikli.Rows(i).Item("MPC")
                dRow("Napomena") = napomena
                dRow("JMJ") = jmj
                dt.Rows.Add(dRow)

            Next

        Catch ex As Exception
            ' Any failure while gathering data ends the handler before the layout dialog is shown.
            XtraMessageBox.Show(ex.Message, ml_string(5400, "Greška pri ispisu deklaracija"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim vrstaDeklaracije As Integer

        ' A return value of 0 means no layout was chosen, so the handler exits before the busy
        ' message appears.
        vrstaDeklaracije = frmVrstaDeklaracije.VrstaDeklaracije(False)
        If vrstaDeklaracije = 0 Then Exit Sub

        poruka_radim()
        ' DoEvents lets the busy message paint before the slow report work blocks the UI thread.
        Application.DoEvents()
        Try

            ' Types 1 to 4 reuse the table built above and differ only in report class and
            ' parameters. Types 3 and 4 pass mNazivKorisnika, and type 4 also gets a "KALK: Broj /
            ' Godina" caption from nudBrojKalk and nudGodinaKalk.
            Select Case vrstaDeklaracije

                Case 0
                    Exit Sub

                Case 1

                    Dim rptDek As New rptDeklaracije
                    rptDek.SetDataSource(dt)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek

                Case 2

                    Dim rptDek As New rptDeklaracije1
                    rptDek.SetDataSource(dt)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek

                Case 3

                    Dim rptDek As New rptDeklaracije3
                    rptDek.SetDataSource(dt)
                    rptDek.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek

                Case 4

                    Dim rptDek As New rptDeklaracije5
                    rptDek.SetDataSource(dt)
                    rptDek.SetParameterValue("NazivDok", "KALK: " & nudBrojKalk.Value & " / " & nudGodinaKalk.Value)
                    rptDek.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek

                ' Type 5 builds its own data: dtglavna holds one main row per unit, and dt2 holds
                ' identifier rows for the subreport. The two are linked through the RB column.
                Case 5

                    Dim dtglavna As New DataTable
                    Dim dt2 As New DataTable
                    Dim dtMPC2 As Decimal
                    Dim i As Integer
                    Dim l As Integer

                    dtMPC2 = 0

                    dtglavna.Columns.Add("Uvoznik", GetType(System.String))
                    dtglavna.Columns.Add("Proizvodjac", GetType(System.String))
                    dtglavna.Columns.Add("ZemljaPorijekla", GetType(System.String))
                    dtglavna.Columns.Add("Napomena", GetType(System.String))
                    dtglavna.Columns.Add("Naziv", GetType(System.String))
                    dtglavna.Columns.Add("EAN", GetType(System.String))
                    dtglavna.Columns.Add("NapomenaPlacanje", GetType(System.String))
                    dtglavna.Columns.Add("NapomenaPlacanje2", GetType(System.String))
                    dtglavna.Columns.Add("Sifra", GetType(System.String))
                    dtglavna.Columns.Add("MPC", GetType(Decimal))
                    ' RB stores the item's index i in dtArtikli, so every unit row of an item and
                    ' that item's identifier rows share the same value.
                    dtglavna.Columns.Add("RB", GetType(Int64))
                    dtglavna.Columns.Add("RucniUnosCijene", GetType(Int32))

                    dt2.Columns.Add("NazivGrupe", GetType(System.String))
                    dt2.Columns.Add("NazivIdent", GetType(System.String))
                    dt2.Columns.Add("RB", GetType(Int64))

                    Dim rptDek As New rptDeklaracije6
                    Dim kolicinaArtikla As Decimal = 0

                    For i = 0 To dtArtikli.Rows.Count - 1

                        ' The quantity sets how many identical rows the inner loop adds, so a
                        ' Kolicina of 3 gives three rows and 0 gives none.
                        kolicinaArtikla = dtArtikli.Rows(i).Item("Kolicina")

                        For l = 1 To kolicinaArtikla

                            ' dt is reassigned here because the type 1 to 4 table is no longer
                            ' needed. The inner join to Artikli_Dodatno and the GlavniEAN = 1
                            ' filter return rows only for items that have an Artikli_Dodatno row
                            ' and an EAN row flagged as main.
                            dt = SelectResult("Select Uvoznik.Naziv as Uvoznik, Proizvodjac.Naziv as Proizvodjac, ZemljaPodrijetla.Naziv as ZemljaPorijekla, Sastav.Naziv as Napomena, Artikli.Naziv, EAN.EAN, Artikli_Dodatno.NapomenaPlacanje, Artikli_Dodatno.NapomenaPlacanje2, Artikli.Sifra from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID left join Sastav on Artikli_Dodatno.SastavID=Sastav.ID left join EAN on Artikli.ID = EAN.IDArtikla where EAN.GlavniEAN = 1 and Artikli.ID = " & dtArtikli.Rows(i).Item("IDArtikla"))

                            ' With no such row, control jumps to SljedeciArtikl. That skips this
                            ' item's remaining units and its identifiers as well.
                            If dt.Rows.Count = 0 Then GoTo SljedeciArtikl
                            ' MPC can be DBNull because of the LEFT JOIN in the first query, and
                            ' it is printed as 0 in that case.
                            If IsDBNull(dtArtikli.Rows(i).Item("MPC")) = True Then
                                dtMPC2 = 0
                            Else
                                dtMPC2 = dtArtikli.Rows(i).Item("MPC")
                            End If
                            Dim dRow As DataRow
                            dRow = dtglavna.NewRow()
                            dRow("Uvoznik") = dt.Rows(0).Item("Uvoznik")
                            dRow("Proizvodjac") = dt.Rows(0).Item("Proizvodjac")
                            dRow("ZemljaPorijekla") = dt.Rows(0).Item("ZemljaPorijekla")
                            dRow("Napomena") = dt.Rows(0).Item("Napomena")
                            dRow("Naziv") = dt.Rows(0).Item("Naziv")
                            dRow("EAN") = dt.Rows(0).Item("EAN")
                            dRow("NapomenaPlacanje") = dt.Rows(0).Item("NapomenaPlacanje")
                            dRow("NapomenaPlacanje2") = dt.Rows(0).Item("NapomenaPlacanje2")
                            dRow("Sifra") = dt.Rows(0).Item("Sifra")
                            dRow("MPC") = dtMPC2
                            dRow("RB") = i
                            ' Every generated row carries 0 in RucniUnosCijene.
                            dRow("RucniUnosCijene") = 0
                            dtglavna.Rows.Add(dRow)

                        Next

                        'dodavanje identifikatora

                        dtIdentifikatori = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe " +
                             "inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " +
                             "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID " +
                             "where Artikli_Identifikatori.IDArtikla = " & dtArtikli.Rows(i).Item("IDArtikla") & " and IdentifikatoriGrupe.IDGrupe = 4")

                        ' Only identifiers in group IDGrupe = 4 that are assigned to this item are
                        ' added, each tagged with the same RB as the item's unit rows.
                        Dim dRow2 As DataRow

                        For j = 0 To dtIdentifikatori.Rows.Count - 1
                            dRow2 = dt2.NewRow()
                            dRow2("NazivGrupe") = dtIdentifikatori.Rows(j).Item("NazivGrupe")
                            dRow2("NazivIdent") = dtIdentifikatori.Rows(j).Item("NazivIdent")
                            dRow2("RB") = i
                            dt2.Rows.Add(dRow2)
                        Next

' The label sits just before Next, so the GoTo continues with the following item instead of
' leaving the loop.
SljedeciArtikl:
                    Next

                    ' The subreport named "subrptDeklaracija6Ident" gets its own data table,
                    ' separate from the main report source set on the next line.
                    rptDek.Subreports.Item("subrptDeklaracija6Ident").SetDataSource(dt2)
                    rptDek.SetDataSource(dtglavna)
                    rptDek.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.CrystalReportViewer1.ReportSource = rptDek

            End Select
            ' All report types end here, so frmCR is shown maximized with whichever report was
            ' assigned in the Select Case.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ex.Message, ml_string(5400, "Greška pri ispisu deklaracija"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Proposes the next document number as ZadnjaPrimka() + 1. Any exception, including a value
    ''' the control rejects, is swallowed, and nudBroj keeps its previous value.
    ''' </summary>
    Private Sub PrikaziBrojDok()

        Try
            nudBroj.Value = ZadnjaPrimka() + 1
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A disabled btnZakljuci or an ID of 0 ends the handler silently, with no message or
        ' confirmation.
        If btnZakljuci.Enabled = False Then Exit Sub
        If nudIDPrimke.Value = 0 Then Exit Sub

        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(4564, "Ažuriranje zaglavlja"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The one @Dokument parameter writes the same text into both Otpremnica and Racun.
        Dim SQLcom As String = "Update PrimkeG SET PartnerID=@PartnerID , Datum=@Datum , Otpremnica=@Dokument, Racun=@Dokument where ID=@ID"
        Dim sqlTrans As SqlTransaction
        Dim dbCommand As New System.Data.SqlClient.SqlCommand(SQLcom, myConnection)
        dbCommand.Parameters.AddWithValue("@PartnerID", cboDobavljac.SelectedValue)
        ' The date is sent as a "yyyy-MM-dd" string, so any time-of-day part of dtpDatum is
        ' dropped.
        dbCommand.Parameters.AddWithValue("@Datum", Format(dtpDatum.Value, "yyyy-MM-dd"))
        dbCommand.Parameters.AddWithValue("@Dokument", txtDokument.Text)
        dbCommand.Parameters.AddWithValue("@ID", nudIDPrimke.Value)

        Try
            ' BeginTransaction works on the shared myConnection, so that connection has to be open
            ' already, or the catch block shows the generic error.
            sqlTrans = myConnection.BeginTransaction
            dbCommand.Transaction = sqlTrans

            dbCommand.CommandText = SQLcom
            dbCommand.ExecuteNonQuery()

            dbCommand.Transaction.Commit()
            dbCommand = Nothing
            sqlTrans = Nothing

            nudBroj.Focus()

            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))

        Catch ex As Exception
            ' Rollback runs only when the transaction was actually attached. A failure inside
            ' BeginTransaction leaves nothing to undo.
            If dbCommand IsNot Nothing AndAlso dbCommand.Transaction IsNot Nothing Then dbCommand.Transaction.Rollback()
            dbCommand = Nothing
            sqlTrans = Nothing
            XtraMessageBox.Show(ml_string(4565, "Greška pri ažuriranju zaglavlja dokumenta."), ml_string(5401, "Trgovačka primka"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The unlock checks run in a fixed order: foreign-currency calculation, permission, open
    ''' fiscal day, and document state. Then come later inventories and period locks, and each
    ''' failed check shows its own message and stops before confirmation.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click

        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Try

            Dim deviznaKalk As Long
            Dim dtPrimkeG, dtDevizneKalk, dtInventuraG, dtLock As DataTable


            dtDevizneKalk = Nothing
            ' The lookup matches KalkulacijeG.ID against the document ID, so a document tied to a
            ' foreign-currency calculation row with the same ID cannot be unlocked here. The
            ' message shows that calculation's MT, Broj and Godina.
            dtDevizneKalk = SelectResult("select ID, MT, Broj, Godina from KalkulacijeG where DeviznaKalk=1 and ID =" & nudIDPrimke.Value)

            If dtDevizneKalk.Rows.Count > 0 Then
                XtraMessageBox.Show(ml_string(5380, "ODABRANA PRIMKA JE DEFINIRANA KROZ DEVIZNU KALKULACIJU.") + vbCrLf & vbCrLf & _
                                    ml_string(3667, "MT: ") & dtDevizneKalk.Rows(0).Item("MT") & vbCrLf & _
                                    ml_string(5381, "BROJ DEVIZNE KALK: ") & dtDevizneKalk.Rows(0).Item("Broj") & vbCrLf & _
                                    ml_string(5382, "GODINA: ") & dtDevizneKalk.Rows(0).Item("Godina"), _
                                    ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboMT.Focus()
                Exit Sub
            End If

            ' DozvolaOK decides for the current gUserID, and a False result ends the handler
            ' without any message from this method.
            If DozvolaOK(265, gUserID) = False Then
                Exit Sub
            End If
            ' A Nothing result from ZBO_Z for the selected MT counts as a closed fiscal day and
            ' blocks the unlock.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            deviznaKalk = 0

            ' Zakljuceno, Storno and DatumZaklj drive the next three checks, and DatumZaklj is
            ' also the reference date for the inventory and lock checks.
            dtPrimkeG = SelectResult("Select Zakljuceno, Storno, DatumZaklj from PrimkeG where ID=" & nudIDPrimke.Value)
            If dtPrimkeG.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(5402, "PRIMKA NE POSTOJI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If dtPrimkeG.Rows(0).Item("Zakljuceno") = False Then
                XtraMessageBox.Show(ml_string(5404, "NE ZAKLJUČENU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If dtPrimkeG.Rows(0).Item("Storno") = True Then
                XtraMessageBox.Show(ml_string(5405, "STORNIRANU PRIMKU NE MOŽETE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' This counts closed, non-cancelled inventories for the MT with VrstaSkladista 'T' and
            ' VrstaInventure 1 whose closing time is at or after the document's DatumZaklj. The
            ' date is compared as a "yyyy-MM-dd HH:mm:ss" string.
            dtInventuraG = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & cboMT.SelectedValue & " and VrstaSkladista='T' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " & _
                                        " and DatumZaklj >= '" & Format(dtPrimkeG.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'")
            ' Only more than one such inventory blocks the unlock, so zero or exactly one still
            ' lets it through.
            If dtInventuraG.Rows.Count > 1 Then
                XtraMessageBox.Show(ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") + vbCrLf + _
                                    ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            dtLock = SelectResult("Select LockDatum from Lock where MT=" & cboMT.SelectedValue & " order by LockDatum DESC")
            If dtLock.Rows.Count > 0 Then

                ' Row 0 holds the latest lock because of the descending sort. A lock dated on or
                ' after DatumZaklj blocks the unlock, including the case where both values are
                ' equal.
                If dtLock.Rows(0).Item("LockDatum") >= dtPrimkeG.Rows(0).Item("DatumZaklj") Then
                    XtraMessageBox.Show(ml_string(5407, "POSLOVNI PERIOD U KOJEM SE PRIMKA NALAZI JE ZAKLJUČAN") + vbCrLf + _
                                        ml_string(5406, "PRIMKU JE NEMOGUĆE OTKLJUČATI"), ml_string(5403, "OTKLJUČAVANJE PRIMKE"), _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub


            ' OtkljucajPrimku reports success through its Boolean result, and PrikaziPrimku below
            ' refreshes the form in both outcomes.
            If OtkljucajPrimku(nudIDPrimke.Value) = True Then
                Poruka(ml_string(5408, "PRIMKA USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(ml_string(5409, "PRIMKA NIJE USPJEŠNO OTKLJUČANA"))
            End If

            dtPrimkeG = Nothing
            dtInventuraG = Nothing
            dtLock = Nothing

            PrikaziPrimku()

        Catch ex As Exception
            ' Any exception in the checks or the unlock shows a fixed message, and the exception
            ' text is not displayed.
            XtraMessageBox.Show(ml_string(5410, "GREŠKA PRI OTKLJUČAVANJU PRIMKE"), ml_string(5411, "DOKUMENT PRIMKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


    End Sub

    Private Sub txtDokument_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDokument.TextChanged
    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        Prazni()
    End Sub

    Private Sub nudKolicina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKolicina.ValueChanged

    End Sub

End Class
