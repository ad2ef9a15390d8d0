' Activates the document in the selected row of the grid dgvPristigliPodaci by dispatching on the
' first four characters of its Naziv column to the matching closing routine, such as
' ZakljuciKalkulaciju, ZakljuciPrimku or AktivirajCjenik. A registry setting chooses between two
' dispatch tables that differ only for MEĐU documents. With the setting on, a MEĐU row whose
' VrstaSkladista is T is loaded into frmPretvorbaPristigliPodaci instead of being closed. Every
' branch except CJEN first validates the row's date with FunkProvjeriDatum and turns
' VrstaSkladista into boolean flags; KALK and ZAPI may then push article data through ŠaljiUVage,
' and most branches end with Prikaz. After poruka_radim(False) starts the work, every exit path,
' including the Catch, calls poruka_radim(True).
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports Chilkat

Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Takes no arguments: every input comes from SelectedRows(0) of dgvPristigliPodaci and from
    ''' GetSetting registry values. If no row is selected, indexing SelectedRows(0) throws inside
    ''' the Try, and the Catch reports the error. Any cell value that CLng cannot convert to a
    ''' number, or any missing database row read through Rows(0), also ends in that Catch.
    ''' </summary>
    Private Sub AktivirajDokumente()
        ' GetSetting returns a string, which is implicitly converted to Long here, so a missing
        ' setting yields 0. This line runs before the Try block, so a conversion failure here
        ' reaches the caller rather than the Catch below.
        Dim DefMT As Long = GetSetting("Bratenex", "OM", "DefMT", "0")
        Dim RbMedjusklad As String
        Dim DatumMedjusklad As String
        Dim NapomenaMedjusklad As String
        Dim NazivMT As String
        ' Holds the result of each query in turn. Every branch overwrites it before reading from
        ' it, so no value carries over between queries.
        Dim dsMedjusklad As DataTable
        ' Only the MEĐU conversion path fills this, with the line-item query.
        Dim dsSQL As String = ""

        Try

            ' Any NazivDatoteke value of at least one character blocks activation. The message
            ' shows that value, and the method leaves before asking for confirmation.
            If Len(dgvPristigliPodaci.SelectedRows(0).Cells("NazivDatoteke").Value) > 0 Then
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5427, "DOKUMENT NIJE MOGUĆE AKTIVIRATI JER SADRŽI MATIČNE PODATKE KOJI NEDOSTAJU U OVOJ BAZI PODATAKA.") & vbNewLine & vbNewLine _
                & dgvPristigliPodaci.SelectedRows(0).Cells("NazivDatoteke").Value, ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If
            ' The confirmation comes only after the NazivDatoteke check. Answering No exits
            ' without calling poruka_radim, because the False call below has not yet happened.
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5428, "ZAKLJUČENJE / AKTIVACIJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            ' Marks the start of work; each later exit pairs this with poruka_radim(True).
            poruka_radim(False, "", "")
            ' Processes pending window messages so the form updates before the database work
            ' blocks the UI thread.
            Application.DoEvents()

            ' Only the exact value "1" selects the first dispatch table. Any other value,
            ' including the default "0", selects the second table in the Else branch.
            If GetSetting("Bratenex", "OM", "PretvorbaPristigliPodaci", "0") = "1" Then

                ' Mid(..., 1, 4) takes the first four characters, so a Naziv beginning "KALK"
                ' matches Case "KALK". A prefix that matches no Case activates nothing and falls
                ' through to the final poruka_radim(True).
                Select Case Mid(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value, 1, 4)

                    Case "MEĐU"
                        ' For MEĐU the check receives the row's Datum and 0 as the third argument,
                        ' whereas KALK and ZAPI pass the row ID there.
                        If FunkProvjeriDatum("MEĐU", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If

                        ' The LEFT JOIN keeps the header even without a matching MT row. NazivMT
                        ' then comes back as DBNull, and the assignment below reads it as an
                        ' empty string.
                        dsMedjusklad = SelectResult("Select NazivMT,Napomena,Datum,RbMedjuskl from MedjusklG LEFT JOIN MT on MedjusklG.Otpremno=MT.MT WHERE MedjusklG.ID=" & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value), Nothing, True)

                        ' With no header row for this ID the branch exits; without this guard,
                        ' Rows(0) below would throw.
                        If dsMedjusklad.Rows.Count = 0 Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' The indicator is reset before the modal dialog opens. This path does not
                        ' call Prikaz after the dialog closes.
                        poruka_radim(True, "", "")
                        NazivMT = dsMedjusklad.Rows(0)("NazivMT").ToString()
                        NapomenaMedjusklad = dsMedjusklad.Rows(0)("Napomena").ToString()
                        ' The dd.MM.yyyy pattern pads day and month to two digits. For example,
                        ' day 7 of month 3 becomes "07.03." followed by the four-digit year.
                        DatumMedjusklad = Format(dsMedjusklad.Rows(0)("Datum"), "dd.MM.yyyy")
                        ' RbMedjuskl is assigned to a String through implicit conversion.
                        RbMedjusklad = dsMedjusklad.Rows(0)("RbMedjuskl")
                        ' A VrstaSkladista of T opens the conversion dialog. Every other value
                        ' closes the document directly in the Else branch.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ' The derived table keeps one row per article, with max(EAN) as its
                            ' EAN, so an article with several EANs gives the greatest one. The
                            ' LEFT join keeps articles with no EAN, whose EANTRG is then null. The
                            ' INNER join to MedjusklS drops lines whose IDArtikla has no Artikli
                            ' row.
                            dsSQL = "select Art.ID as IDArtiklaTRG, Art.EAN as EANTRG, Art.Naziv as NazivArtiklaTRG, Kolicina as KolicinaTRG from MedjusklS" & _
                            " INNER JOIN (select Artikli.ID , max(EAN.EAN) as EAN, max(Artikli.Naziv) as Naziv from Artikli LEFT join EAN on Artikli.ID=Ean.IDARtikla " & _
                            " group by Artikli.ID, Artikli.Naziv) Art on MedjusklS.IDArtikla=Art.ID " & _
                            " where(MedjusklS.IDGlave = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")"

                            ' The query result is bound directly as the dialog grid's DataSource.
                            ' Its TRG-suffixed aliases become the grid's column names.
                            dsMedjusklad = SelectResult(dsSQL, Nothing, True)
                            ' frmPretvorbaPristigliPodaci is used through the Visual Basic default
                            ' form instance. The values set here stay on that single instance when
                            ' ShowDialog opens it.
                            frmPretvorbaPristigliPodaci.dgv1.DataSource = dsMedjusklad
                            frmPretvorbaPristigliPodaci.lblNazivDokumenta.Text = dgvPristigliPodaci.SelectedRows(0).Cells("NazivDatoteke").Value
                            ' The row ID is stored in nudIDDokumenta, which gives the dialog the
                            ' document ID.
                            frmPretvorbaPristigliPodaci.nudIDDokumenta.Value = dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value
                            ' The header line is built from the header query above. An unmatched
                            ' MT makes NazivMT empty, so the text reads "Otpremno MT: ," followed
                            ' by the rest.
                            frmPretvorbaPristigliPodaci.lblDokument.Text = "Otpremno MT: " & NazivMT & ",   Datum: " & DatumMedjusklad & ",   Broj dokumenta: " & RbMedjusklad
                            ' ShowDialog blocks until the dialog closes, after which the branch
                            ' ends.
                            frmPretvorbaPristigliPodaci.ShowDialog()
                        Else
                            ' The same MEĐU date check runs again before direct closing.
                            If FunkProvjeriDatum("MEĐU", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                                poruka_radim(True, "", "")
                                Exit Sub
                            End If
                            ' K closes with flags (False, True, True). Any value other than T or K
                            ' closes with all three flags False.
                            If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                                ZakljuciMedjuskladisnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                            Else
                                ZakljuciMedjuskladisnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                            End If
                            Prikaz()
                        End If

                    Case "KALK"
                        ' KALK validates VrijediOd instead of Datum and passes the row ID as the
                        ' third argument.
                        If FunkProvjeriDatum("KALK", dgvPristigliPodaci.SelectedRows(0).Cells("VrijediOd").Value, dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If

                        ' Storno and DeviznaKalk select which flags ZakljuciKalkulaciju receives.
                        ' A missing header row makes Rows(0) throw into the Catch.
                        dsMedjusklad = SelectResult("Select Storno,DeviznaKalk from KalkulacijeG where ID=" & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value), Nothing, True)
                        ' The four ElseIf arms pass Storno as the second argument and DeviznaKalk
                        ' as the third. For example, DeviznaKalk True with Storno False calls
                        ' ZakljuciKalkulaciju(ID, False, True). A pair matching no arm skips
                        ' closing, but Prikaz still runs.
                        If dsMedjusklad.Rows(0)("DeviznaKalk") = True And dsMedjusklad.Rows(0)("Storno") = False Then
                            ' Scale transfer is considered only when closing returns True and
                            ' PrijenosVage is "1".
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    ' The query joins the calculation lines to Artikli_dodatno on
                                    ' IDArtikla, filtering KalkulacijeS.id by the header ID.
                                    ' IdeNaVagu is selected, but the decision uses only the row
                                    ' count: one matching line is enough to call ŠaljiUVage.
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = True And dsMedjusklad.Rows(0)("Storno") = True Then
                            ' Storno True with DeviznaKalk True closes with (True, True); the
                            ' scale step is the same as above.
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, True, True) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = False And dsMedjusklad.Rows(0)("Storno") = False Then
                            ' Both flags False close with (False, False).
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = False And dsMedjusklad.Rows(0)("Storno") = True Then
                            ' Storno True with DeviznaKalk False closes with (True, False).
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, True, False) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If

                        End If
                        ' Prikaz runs whatever the result of closing, including when no flag
                        ' combination matched.
                        Prikaz()
                    Case "PROI"
                        If FunkProvjeriDatum("PROI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' PROI passes the DefMT value read at the start as a Long.
                        ZakljuciProizvodnuKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, DefMT)
                        Prikaz()

                    Case "ZAPI"
                        dsMedjusklad = SelectResultThread("Select BrojZapisnika from ZapisnikG where ID=" & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value))

                        If FunkProvjeriDatum("ZAPI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If


                        ' ZakljuciZapisnik receives the ID, DefMT, the row's Datum and the record
                        ' number read above. The scale step runs only on a True result.
                        If ZakljuciZapisnik(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, DefMT, dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, dsMedjusklad.Rows(0)("BrojZapisnika")) = True Then
                            If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                ' ZAPI lines are filtered on ZapisnikS.IDZapisnika, not on an id
                                ' column as for KALK.
                                dsMedjusklad = SelectResult("select ZapisnikS.IDArtikla, Artikli_Dodatno.IdeNaVagu from ZapisnikS inner join Artikli_dodatno on ZapisnikS.IDArtikla=artikli_dodatno.IDArtikla where(ZapisnikS.IDZapisnika = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                            End If
                        End If

                        Prikaz()

                    Case "CJEN"
                        ' CJEN skips the date check. Mid(..., 12) passes everything from the
                        ' twelfth character on, so a 14-character Naziv gives its last 3
                        ' characters, and a Naziv shorter than 12 characters gives an empty
                        ' string.
                        AktivirajCjenik(Mid(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value, 12), dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False)
                        Prikaz()

                    Case "PRIM"
                        If FunkProvjeriDatum("PRIM", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If

                        ' Receipts map T to (False, True, False), K to (False, True, True) and
                        ' anything else to (False, False, False).
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, False)
                        ElseIf dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                        Else
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                        End If
                        Prikaz()

                    Case "POVR"
                        If FunkProvjeriDatum("POVR", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Returns use the same three-way flag mapping as receipts.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, False)
                        ElseIf dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                        Else
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                        End If
                        Prikaz()

                    Case "OTPI"
                        If FunkProvjeriDatum("OTPI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Write-offs have a single flag: only T sets it, and K is treated like any
                        ' other value.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciOtpis(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True)
                        Else
                            ZakljuciOtpis(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False)
                        End If
                        Prikaz()

                    Case "SAST"
                        If FunkProvjeriDatum("SAST", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ' SAST passes DefMT read again from the registry as the raw string,
                            ' not the Long local DefMT.
                            ZakljuciSastavnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, GetSetting("Bratenex", "OM", "DefMT", "0"))
                        Else
                            ZakljuciSastavnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, GetSetting("Bratenex", "OM", "DefMT", "0"))
                        End If
                        Prikaz()


                End Select
            Else
                ' This table matches the one above except for MEĐU, which always closes directly
                ' here and never opens the conversion dialog.
                Select Case Mid(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value, 1, 4)

                    Case "KALK"
                        ' KALK handling here is identical to the first table.
                        If FunkProvjeriDatum("KALK", dgvPristigliPodaci.SelectedRows(0).Cells("VrijediOd").Value, dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If

                        ' Same flag lookup as above; a missing header row throws into the Catch.
                        dsMedjusklad = SelectResult("Select Storno,DeviznaKalk from KalkulacijeG where ID=" & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value), Nothing, True)
                        ' Same mapping: the second argument is Storno and the third is
                        ' DeviznaKalk.
                        If dsMedjusklad.Rows(0)("DeviznaKalk") = True And dsMedjusklad.Rows(0)("Storno") = False Then
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = True And dsMedjusklad.Rows(0)("Storno") = True Then
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, True, True) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = False And dsMedjusklad.Rows(0)("Storno") = False Then
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If
                        ElseIf dsMedjusklad.Rows(0)("DeviznaKalk") = False And dsMedjusklad.Rows(0)("Storno") = True Then
                            If ZakljuciKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, True, False) = True Then
                                If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                    dsMedjusklad = SelectResult("select KalkulacijeS.IDArtikla, Artikli_Dodatno.IdeNaVagu from KalkulacijeS inner join Artikli_dodatno on KalkulacijeS.IDArtikla=artikli_dodatno.IDArtikla where(KalkulacijeS.id = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                    If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                                End If
                            End If

                        End If
                        ' As above, Prikaz runs even when closing returned False.
                        Prikaz()

                    Case "MEĐU"
                        If FunkProvjeriDatum("MEĐU", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' MEĐU here uses the same three-way mapping as receipts: T gives (False,
                        ' True, False), K gives (False, True, True), anything else all False.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciMedjuskladisnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, False)
                        ElseIf dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                            ZakljuciMedjuskladisnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                        Else
                            ZakljuciMedjuskladisnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                        End If
                        Prikaz()

                    Case "PROI"
                        If FunkProvjeriDatum("PROI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ZakljuciProizvodnuKalkulaciju(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, DefMT)
                        Prikaz()

                    Case "ZAPI"
                        ' BrojZapisnika is fetched first, as in the first table, with the same
                        ' exception path when no row exists.
                        dsMedjusklad = SelectResultThread("Select BrojZapisnika from ZapisnikG where ID=" & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value))
                        If FunkProvjeriDatum("ZAPI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Scale transfer follows only a successful close and PrijenosVage equal to
                        ' "1".
                        If ZakljuciZapisnik(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, DefMT, dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, dsMedjusklad.Rows(0)("BrojZapisnika")) = True Then
                            If GetSetting("Bratenex", "OM", "PrijenosVage", "0") = "1" Then
                                dsMedjusklad = SelectResult("select ZapisnikS.IDArtikla, Artikli_Dodatno.IdeNaVagu from ZapisnikS inner join Artikli_dodatno on ZapisnikS.IDArtikla=artikli_dodatno.IDArtikla where(ZapisnikS.IDZapisnika = " & CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value) & ")", Nothing, True)
                                If dsMedjusklad.Rows.Count > 0 Then ŠaljiUVage()
                            End If
                        End If

                        Prikaz()

                    Case "CJEN"
                        ' Same Mid(..., 12) extraction as in the first table, with no date check.
                        AktivirajCjenik(Mid(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value, 12), dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False)
                        Prikaz()

                    Case "PRIM"
                        If FunkProvjeriDatum("PRIM", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Same receipt flag mapping as in the first table.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, False)
                        ElseIf dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                        Else
                            ZakljuciPrimku(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                        End If
                        Prikaz()

                    Case "POVR"
                        If FunkProvjeriDatum("POVR", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Same return flag mapping as in the first table.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, False)
                        ElseIf dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "K" Then
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, True)
                        Else
                            ZakljuciPovrat(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, False)
                        End If
                        Prikaz()

                    Case "OTPI"
                        If FunkProvjeriDatum("OTPI", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' Only T sets the write-off flag.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciOtpis(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True)
                        Else
                            ZakljuciOtpis(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False)
                        End If
                        Prikaz()

                    Case "SAST"
                        If FunkProvjeriDatum("SAST", dgvPristigliPodaci.SelectedRows(0).Cells("Datum").Value, 0) = False Then
                            poruka_radim(True, "", "")
                            Exit Sub
                        End If
                        ' The registry DefMT string is read again for each bill-of-materials
                        ' close.
                        If dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value = "T" Then
                            ZakljuciSastavnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, True, GetSetting("Bratenex", "OM", "DefMT", "0"))
                        Else
                            ZakljuciSastavnicu(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value, False, False, GetSetting("Bratenex", "OM", "DefMT", "0"))
                        End If
                        Prikaz()


                End Select

            End If
            ' Reached after every normal Select Case path, including a prefix that matched no
            ' Case. The following DoEvents lets the reset display before control returns.
            poruka_radim(True, "", "")
            Application.DoEvents()
        Catch ex As Exception
            ' The Catch resets the indicator first, so it does not stay active behind the error
            ' message.
            poruka_radim(True, "", "")
            Application.DoEvents()
            ' Shows the exception text from any step, including a missing selection, a failed CLng
            ' conversion, an empty result read through Rows(0) and exceptions that reach here from
            ' the called closing routines.
            DevExpress.XtraEditors.XtraMessageBox.Show("Greška !" & vbNewLine & ex.Message)

        End Try
    End Sub


End Class
