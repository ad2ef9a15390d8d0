' Saves the form's fields to an MT row when the save button is clicked, choosing INSERT or UPDATE
' by whether the ID box is still enabled. Before any write, a fixed chain of guards runs in order:
' a nonzero ID, the create or change right, a required address, a warning when an existing row's
' fiscal mark changes, and a final yes/no confirmation. Any of these can end the handler early.
' The optional external-ID uniqueness check then runs inside each branch, just before the SQL is
' built from the control values. After a successful write the handler calls NapuniMT,
' PostaviNakonSpremanja and DisableKontrole in that order, and any exception in that block shows
' one generic message.
Imports System.Data.SqlClient

Partial Public Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Spremanje "

    ''' <summary>
    ''' Nothing is written until every guard above the first Try has passed. A failed guard leaves
    ''' the form's values as they are and, where a control is named, moves focus to it.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Zero is rejected before any permission or database check, because the ID is the MT key
        ' used by the fiscal-mark lookup and by the UPDATE's where clause.
        If nudID.Value = 0 Then
            Poruka(ml_string(4604, "BROJ MJESTA TROŠKA NE MOŽE BITI NULA"))
            Application.DoEvents()
            nudID.Select(1, 20)
            nudID.Focus()
            Exit Sub
        End If

        ' An enabled ID box means a new row, so the create right is checked; a disabled box means
        ' an existing row, so the change right is checked. The same Enabled test picks INSERT or
        ' UPDATE below, so the two must stay in step.
        If nudID.Enabled = True Then 'new
            If DozvolaOK(gUserDozvole.MjestaTroskaNovo, gUserID, True) = False Then Exit Sub
        Else 'edit
            If DozvolaOK(gUserDozvole.MjestaTroskaPromjeni, gUserID, True) = False Then Exit Sub
        End If

        ' Len of an empty Text is 0, so this stops only a blank address; a value made only of
        ' spaces still passes.
        If Len(txtAdresa.Text) = 0 Then
            Poruka(ml_string(4605, "OBAVEZNO UNESITE ADRESU"))
            Application.DoEvents()
            txtAdresa.Focus()
            Exit Sub
        End If

        ' Only the first row of Config is read, so Config must hold at least one row; an empty
        ' table throws here, outside any Try. The fiscal-mark warning runs only when Drzava is 0.
        Dim dt As DataTable = SelectResult("select Drzava from Config")
        If dt.Rows(0).Item("Drzava") = 0 Then
            Dim dt1 As DataTable
            dt1 = SelectResult("select MTFiskalnaOznaka from MT where mt=" & nudID.Value)
            ' No row means the ID is not stored yet, so a new MT never triggers the warning. For
            ' an existing row the stored mark is compared as text with the box: stored PP1 with
            ' PP2 typed prompts, while identical text does not.
            If dt1.Rows.Count > 0 Then
                If dt1.Rows(0).Item("MTFiskalnaOznaka") <> txtFiskalnaOznaka.Text Then
                    ' Button2 is the default, so pressing Enter answers No and cancels the whole
                    ' save.
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Promjena fiskalne oznake prodajnog prostora može uzrokovati netočne podatke prema serveru porezne uprave !!!" & vbLf & "Jeste li sigurni da želite li promijeniti fiskalnu oznaku ?", "O P R E Z ! ! !", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' This is the last prompt. Past it, only the external-ID check can stop the handler before
        ' the database write.
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4606, "Jeste li sigurni da želite snimiti podatke za mjesta troška ?"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim strSQL As String = ""

        ' One command is created with empty text and reused; each branch sets CommandText just
        ' before executing it.
        Dim myCommand As New SqlCommand(strSQL, myConnection)

        If nudID.Enabled = True Then

            ' The external ID uniqueness check runs only when the registry setting under
            ' Bratenex/OM is "1"; a missing setting reads as "0" and skips it.
            If GetSetting("Bratenex", "OM", "ObavezanIDMTVanjski", "0") = "1" Then
                Dim dt2 As DataTable
                ' For a new row every existing MT counts, so any row already holding this external
                ' ID blocks the insert, and its NazivMT is shown in the message.
                dt2 = SelectResult("Select * from MT where IDMTVanjski = " & nudIDMTVanjski.Value)
                If dt2.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4607, "IDMjestoTroškaVanjski već postoji u bazi podataka kod mjesta troška ") & dt2.Rows(0).Item("NazivMT"), ml_string(236, "Mjesto troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Selecting the whole text lets the user type a new external ID over the old
                    ' one at once.
                    nudIDMTVanjski.Select(0, Len(nudIDMTVanjski.Text))
                    nudIDMTVanjski.Focus()
                    Exit Sub
                End If
            End If

            Try
                ' Each text value is wrapped in single quotes with every ' doubled, so O'Neil
                ' becomes 'O''Neil'; numbers and 1/0 flags go in unquoted. Vrsta stores
                ' SelectedIndex + 1, so the first item saves 1 and no selection (-1) saves 0.
                ' MSUlazZaliha is always the literal 0, and the opening and closing times keep
                ' each picker's full date and time as yyyy-MM-dd HH:mm:ss. The value list must
                ' stay in the same order as the column list.
                strSQL = " INSERT INTO MT ( MT,NazivMT,IDMTVanjski,UserOrg,DatumOrg,Adresa,PTT,Grad,Drzava,Tel1,Tel2,Fax,Vrsta,Centrala,KreiranjeDok, " & _
                " MSUlazZaliha,PorukaRacun,Aktivan,Server,Baza,KorisnickoIme,Lozinka,Port,CjenikLokalno, " & _
                " Footer1,Footer2,Footer3,PonOd,UtoOd,SriOd,CetOd,PetOd,SubOd,NedOd, " & _
                " PonDo,UtoDo,SriDo,CetDo,PetDo,SubDo,NedDo,KucniBroj,DodatakKucniBroj,Opcina,OstaliTipovi,OpisRadnoVrijeme, " & _
                " NazivMTCjenik,PodaciORegi,FooterCjenik1,FooterCjenik2,FooterCjenik3,FooterCjenik4,FooterCjenik5,FooterCjenik6, " & _
                " PodrucniUred,Ispostava,SifraOpcinaGrad,UgovorPUPP,MTFiskalnaOznaka,BrojKatOpcine,BrojCestice,BrojPodCestice,TipPokretne) " & _
                " VALUES ( " & _
                nudID.Value & ",'" & _
                Replace(txtNaziv.Text, "'", "''") & "'," & _
                nudIDMTVanjski.Value & ",'" & _
                Replace(My.User.Name, "'", "''") & "','" & _
                Format(System.DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Replace(txtAdresa.Text, "'", "''") & "'," & _
                nudPTT.Value & ",'" & _
                Replace(txtGrad.Text, "'", "''") & "','" & _
                Replace(txtDrzava.Text, "'", "''") & "','" & _
                Replace(txtTel1.Text, "'", "''") & "','" & _
                Replace(txtTel2.Text, "'", "''") & "','" & _
                Replace(txtFax.Text, "'", "''") & "'," & _
                cboVrsta.SelectedIndex + 1 & "," & _
                IIf(chkCentralnoMT.Checked, 1, 0) & "," & _
                IIf(rbKreiranjeDokDA.Checked, 1, 0) & ",0,'" & _
                Replace(txtPorukaRacun.Text, "'", "''") & "'," & _
                IIf(rbAktivan.Checked, 1, 0) & ",'" & _
                Replace(txtServer.Text, "'", "''") & "','" & _
                Replace(txtBaza.Text, "'", "''") & "','" & _
                Replace(txtKorisnickoIme.Text, "'", "''") & "','" & _
                Replace(txtLozinka.Text, "'", "''") & "'," & _
                nudPort.Value & "," & _
                IIf(chkCjenikLokalno.Checked, 1, 0) & ",'" & _
                Replace(txtFooter1.Text, "'", "''") & "','" & _
                Replace(txtFooter2.Text, "'", "''") & "','" & _
                Replace(txtFooter3.Text, "'", "''") & "','" & _
                Format(dtpPonOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpUtoOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpSriOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpCetOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpPetOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpSubOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpNedOd.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpPonDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpUtoDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpSriDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpCetDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpPetDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpSubDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Format(dtpNedDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
                Replace(txtKucniBroj.Text, "'", "''") & "','" & _
                Replace(txtDodatakKucnomBroju.Text, "'", "''") & "','" & _
                Replace(txtOpcina.Text, "'", "''") & "'," & _
                IIf(chkOstaliTipovi.Checked, 1, 0) & ",'" & _
                Replace(txtOpisRadnoVrijeme.Text, "'", "''") & "','" & _
                Replace(txtNazivMTCjenik.Text, "'", "''") & "','" & _
                Replace(txtPodaciORegi.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik1.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik2.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik3.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik4.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik5.Text, "'", "''") & "','" & _
                Replace(txtFooterCjenik6.Text, "'", "''") & "','" & _
                Replace(txtPodrucniUred.Text, "'", "''") & "','" & _
                Replace(txtIspostava.Text, "'", "''") & "','" & _
                Replace(txtSifraOpcinaGrad.Text, "'", "''") & "'," & _
                IIf(chkUgovorPUPP.Checked, 1, 0) & ",'" & _
                Replace(txtFiskalnaOznaka.Text, "'", "''") & "','" & _
                Replace(txtkatOpcina.Text, "'", "''") & "','" & _
                Replace(txtCestica.Text, "'", "''") & "','" & _
                Replace(txtPodCestica.Text, "'", "''") & "','" & _
                Replace(txtPokretna.Text, "'", "''") & "' )"

                myCommand.CommandText = strSQL
                ' If this throws, the rest of the Try is skipped and the Catch shows the generic
                ' insert error, discarding the exception's details.
                myCommand.ExecuteNonQuery()

                ' These calls run only after the row is written. An exception from any of them
                ' still lands in the Catch, so the error message can appear even though the insert
                ' succeeded.
                NapuniMT()
                PostaviNakonSpremanja()


                Poruka(ml_string(4608, "PODACI MJESTA TROŠKA SNIMLJENI !"))
                DisableKontrole()
            Catch Ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4609, "GREŠKA PRI SNIMANJU MJESTA TROŠKA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        Else

            ' This is the same registry switch as in the new-row branch, so both branches check or
            ' skip uniqueness together.
            If GetSetting("Bratenex", "OM", "ObavezanIDMTVanjski", "0") = "1" Then
                Dim dt2 As DataTable
                ' On edit the current row is excluded with MT <> ID, so keeping the row's own
                ' external ID passes, while reusing another row's external ID fails.
                dt2 = SelectResult("Select * from MT where IDMTVanjski = " & nudIDMTVanjski.Value & " and MT <> " & nudID.Value)
                If dt2.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4607, "IDMjestoTroškaVanjski već postoji u bazi podataka kod mjesta troška ") & dt2.Rows(0).Item("NazivMT"), ml_string(236, "Mjesto troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    nudIDMTVanjski.Select(0, Len(nudIDMTVanjski.Text))
                    nudIDMTVanjski.Focus()
                    Exit Sub
                End If
            End If

            Try
                ' This sets the same fields as the insert, except that UserLast and DatumLast
                ' replace UserOrg and DatumOrg, which leaves the creation stamp unchanged.
                ' MSUlazZaliha is not touched. Quoting and the Vrsta +1 rule match the insert, and
                ' the where clause targets rows whose MT equals the ID box.
                strSQL = " UPDATE MT " & _
                " SET NazivMT = '" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                " IDMTVanjski = " & nudIDMTVanjski.Value & "," & _
                " UserLast = '" & Replace(My.User.Name, "'", "''") & "'," & _
                " DatumLast = '" & Format(System.DateTime.Now, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " Adresa = '" & Replace(txtAdresa.Text, "'", "''") & "'," & _
                " PTT = " & nudPTT.Value & "," & _
                " Grad = '" & Replace(txtGrad.Text, "'", "''") & "'," & _
                " Drzava = '" & Replace(txtDrzava.Text, "'", "''") & "'," & _
                " Tel1 = '" & Replace(txtTel1.Text, "'", "''") & "'," & _
                " Tel2 = '" & Replace(txtTel2.Text, "'", "''") & "'," & _
                " Fax = '" & Replace(txtFax.Text, "'", "''") & "'," & _
                " Vrsta = " & cboVrsta.SelectedIndex + 1 & "," & _
                " Centrala =" & IIf(chkCentralnoMT.Checked, 1, 0) & "," & _
                " KreiranjeDok =" & IIf(rbKreiranjeDokDA.Checked, 1, 0) & "," & _
                " PorukaRacun = '" & Replace(txtPorukaRacun.Text, "'", "''") & "'," & _
                " Aktivan = " & IIf(rbAktivan.Checked, 1, 0) & "," & _
                " Server = '" & Replace(txtServer.Text, "'", "''") & "'," & _
                " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & _
                " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                " Port =" & nudPort.Value & "," & _
                " Footer1 = '" & Replace(txtFooter1.Text, "'", "''") & "'," & _
                " Footer2 = '" & Replace(txtFooter2.Text, "'", "''") & "'," & _
                " Footer3 = '" & Replace(txtFooter3.Text, "'", "''") & "'," & _
                " PonOd = '" & Format(dtpPonOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " UtoOd = '" & Format(dtpUtoOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " SriOd = '" & Format(dtpSriOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " CetOd = '" & Format(dtpCetOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " PetOd = '" & Format(dtpPetOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " SubOd = '" & Format(dtpSubOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " NedOd = '" & Format(dtpNedOd.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " PonDo = '" & Format(dtpPonDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " UtoDo = '" & Format(dtpUtoDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " SriDo = '" & Format(dtpSriDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " CetDo = '" & Format(dtpCetDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " PetDo = '" & Format(dtpPetDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " SubDo = '" & Format(dtpSubDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " NedDo = '" & Format(dtpNedDo.Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                " KucniBroj = '" & Replace(txtKucniBroj.Text, "'", "''") & "'," & _
                " DodatakKucniBroj = '" & Replace(txtDodatakKucnomBroju.Text, "'", "''") & "'," & _
                " Opcina = '" & Replace(txtOpcina.Text, "'", "''") & "'," & _
                " OstaliTipovi = " & IIf(chkOstaliTipovi.Checked, 1, 0) & "," & _
                " OpisRadnoVrijeme = '" & Replace(txtOpisRadnoVrijeme.Text, "'", "''") & "'," & _
                " NazivMTCjenik = '" & Replace(txtNazivMTCjenik.Text, "'", "''") & "'," & _
                " PodaciORegi = '" & Replace(txtPodaciORegi.Text, "'", "''") & "'," & _
                " FooterCjenik1 = '" & Replace(txtFooterCjenik1.Text, "'", "''") & "'," & _
                " FooterCjenik2 = '" & Replace(txtFooterCjenik2.Text, "'", "''") & "'," & _
                " FooterCjenik3 = '" & Replace(txtFooterCjenik3.Text, "'", "''") & "'," & _
                " FooterCjenik4 = '" & Replace(txtFooterCjenik4.Text, "'", "''") & "'," & _
                " FooterCjenik5 = '" & Replace(txtFooterCjenik5.Text, "'", "''") & "'," & _
                " FooterCjenik6 = '" & Replace(txtFooterCjenik6.Text, "'", "''") & "'," & _
                " PodrucniUred = '" & Replace(txtPodrucniUred.Text, "'", "''") & "'," & _
                " Ispostava = '" & Replace(txtIspostava.Text, "'", "''") & "'," & _
                " CjenikLokalno=" & IIf(chkCjenikLokalno.Checked, 1, 0) & "," & _
                " SifraOpcinaGrad = '" & Replace(txtSifraOpcinaGrad.Text, "'", "''") & "'," & _
                " MTFiskalnaOznaka = '" & Replace(txtFiskalnaOznaka.Text, "'", "''") & "'," & _
                " BrojKatOpcine = '" & Replace(txtkatOpcina.Text, "'", "''") & "'," & _
                " BrojCestice = '" & Replace(txtCestica.Text, "'", "''") & "'," & _
                " BrojPodCestice = '" & Replace(txtPodCestica.Text, "'", "''") & "'," & _
                " TipPokretne = '" & Replace(txtPokretna.Text, "'", "''") & "'," & _
                " UgovorPUPP=" & IIf(chkUgovorPUPP.Checked, 1, 0) & _
                " where MT = " & nudID.Value

                myCommand.CommandText = strSQL
                myCommand.ExecuteNonQuery()

                ' The follow-up order is the same as in the insert branch. A failure here shows
                ' the change-error message after the UPDATE has already been applied.
                NapuniMT()
                PostaviNakonSpremanja()

                Poruka(ml_string(4608, "PODACI MJESTA TROŠKA SNIMLJENI !"))
                DisableKontrole()
            Catch Ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4610, "GREŠKA PRI SNIMANJU PROMJENE MJESTA TROŠKA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

    End Sub

#End Region

End Class
