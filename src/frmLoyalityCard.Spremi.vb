' Saves the loyalty card form: it checks that this is the main database and that a card number is
' entered, strips any configured card-reader prefix and suffix, then creates or updates the card
' owner and the card row. One SqlCommand is built with all form parameters bound once, and each
' statement reuses it by swapping CommandText. For an existing card a change of group is detected,
' the current row is copied into LoyalityCardHistory, and the card then takes the form values, the
' conditions of the selected group row, or its latest active history row. Afterwards it can push
' the card to a remote service, reloads the grid, reselects the saved card and resets the form for
' a new entry.
Imports System.Data.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports SmartOffice.modSmartOffice
Imports SmartSRVConector
Imports System.Data.SqlClient


Partial Public Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Order matters here: the guards come first, then card number normalisation, then the lookups
    ''' that decide between insert and update, then the writes, the optional remote push and the
    ''' grid refresh.
    ''' </summary>
    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click
        Dim command As SqlCommand
        ' Master data may only be saved on the main database, so the handler exits before anything
        ' is read or written.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            ' Pending window messages are processed before returning, as after each message this
            ' handler shows.
            Application.DoEvents()
            Exit Sub
        End If

        ' The emptiness check runs on the raw text, before the reader prefix and suffix are
        ' removed.
        If txtKartica.Text = "" Then
            Poruka(MLString.ml_string(4491, "UPIŠITE BROJ LOYALITY KARTICE"))
            Application.DoEvents()
            txtKartica.Focus()
            Exit Sub
        End If

        'MSR READER - ukloni prefix i sufix
        If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRPrefix3", "") <> "" Then
            ' At most one prefix is removed, tried in the order MSRPrefix, MSRPrefix2, MSRPrefix3.
            ' For example, with prefix "%B" and text "%B1234", Len is 2 and Mid from position 3
            ' gives "1234".
            If GetSetting("Bratenex", "OM", "MSRPrefix", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix", "") Then
                Me.txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix", "")) + 1)
            ElseIf GetSetting("Bratenex", "OM", "MSRPrefix2", "") <> "" And Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix2", "")) + 1)
            ElseIf Mid(txtKartica.Text, 1, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", ""))) = GetSetting("Bratenex", "OM", "MSRPrefix3", "") Then
                ' The third prefix is not checked for being empty, but with an empty setting
                ' Mid(text, 1, 0) equals "" and Mid(text, 1) returns the text unchanged, so this
                ' branch has no effect.
                txtKartica.Text = Mid(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRPrefix3", "")) + 1)
            End If
        End If

        If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" Or GetSetting("Bratenex", "OM", "MSRSufix3", "") <> "" Then
            ' Suffixes are handled the same way after the prefix, again removing only the first
            ' match. For example, suffix "?" on "1234?" keeps the first 5 - 1 = 4 characters,
            ' giving "1234".
            If GetSetting("Bratenex", "OM", "MSRSufix", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix", ""))) = GetSetting("Bratenex", "OM", "MSRSufix", "") Then
                Me.txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix", "")))
            ElseIf GetSetting("Bratenex", "OM", "MSRSufix2", "") <> "" And Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix2", ""))) = GetSetting("Bratenex", "OM", "MSRSufix2", "") Then
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix2", "")))
            ElseIf Microsoft.VisualBasic.Right(txtKartica.Text, Len(GetSetting("Bratenex", "OM", "MSRSufix3", ""))) = GetSetting("Bratenex", "OM", "MSRSufix3", "") Then
                ' With an empty third suffix, Right(text, 0) is "" and so matches, and Mid keeps
                ' the full length, so the text stays as it is.
                txtKartica.Text = Mid(txtKartica.Text, 1, Len(txtKartica.Text) - Len(GetSetting("Bratenex", "OM", "MSRSufix3", "")))
            End If
        End If
        'MSR READER - ukloni prefix i sufix
        Try
            Dim sqlCommand As String = ""
            ' The number of rows found decides the path below: no row means a new card is
            ' inserted, otherwise the existing card is updated. Single quotes are doubled so the
            ' name can sit inside the literal.
            Dim dt_cardCount As DataTable = SelectResult("Select * from LoyalityCard where Kartica='" & Replace(txtKartica.Text, "'", "''") & "'", Nothing, True)
            ' The owner is matched by exact name. If several owners share that name, only the
            ' first row's ID is used.
            Dim dtLoyOwner As DataTable = modSmartOffice.SelectResult("Select * from LoyalityCardOwner where NazivLoyKorisnik='" & Replace(txtKorisnik.Text, "'", "''") & "'", Nothing, True)

            ' Stays 0 in group mode or when no owner name is given, and that 0 is written to the
            ' card's KorisnikID.
            Dim id_vlasnika As Integer = 0

            Dim i As Integer

            ' The command starts with empty text. The parameters below are added once and shared
            ' by every statement this handler runs, so each later step only replaces CommandText.
            command = New SqlCommand(sqlCommand, modSmartOffice.myConnection)
            command.Parameters.AddWithValue("@Kartica", Me.txtKartica.Text)
            command.Parameters.AddWithValue("@Korisnik", Me.txtKorisnik.Text)
            command.Parameters.AddWithValue("@Grad", Me.txtGrad.Text)
            command.Parameters.AddWithValue("@Adresa", Me.txtAdresa.Text)
            command.Parameters.AddWithValue("@Email", Me.txtEmail.Text)
            command.Parameters.AddWithValue("@OIB", Me.txtOIB.Text)
            command.Parameters.AddWithValue("@Razlog", Me.txtRazlogNeaktivnosti.Text)
            command.Parameters.AddWithValue("@Napomena", Me.txtNapomena.Text)
            ' A Nothing user name is bound as an empty string.
            command.Parameters.AddWithValue("@User", If(gUserName, ""))

            ' Set when the user agrees that the card should take over the conditions of the newly
            ' selected group.
            Dim bIsUpdateongGrupe As Boolean = False
            ' Set on any group change. It makes the current card row get copied into history
            ' before the update and all history rows get activated after it.
            Dim bPromjenaGrupa As Boolean = False
            ' Set when the group is cleared and the user chooses to restore the card's own earlier
            ' conditions from history.
            Dim blIsOldGrupa_and_NewGrupaIsZero = False

            ' An owner name is required only when creating a new card in card mode. Existing cards
            ' and group entries can be saved without one.
            If dt_cardCount.Rows.Count = 0 And txtKorisnik.Text = "" And rbLoyalityCard.Checked = True Then
                Poruka(MLString.ml_string(4492, "UPIŠITE KORISNIKA KARTICE"))
                Application.DoEvents()
                txtKartica.Focus()
                Exit Sub
            End If

            ' Owner rows are only maintained in card mode and when a name is given, so id_vlasnika
            ' stays 0 otherwise.
            If rbLoyalityCard.Checked = True And Not txtKorisnik.Text = "" Then
                If dtLoyOwner.Rows.Count > 0 Then
                    ' Takes the ID of the owner whose name is in txtKorisnik.
                    id_vlasnika = dtLoyOwner.Rows(0).Item("LoyKorisnikID")
                    ' The owner was found by name, so only the address and contact fields are
                    ' updated. PTT is spliced in from the numeric control rather than bound as a
                    ' parameter.
                    sqlCommand = " UPDATE LoyalityCardOwner set PTT=" & Me.nudPTT.Value & ", Grad=@Grad, AdresaKorisnika=@Adresa, EmailKorisnika=@Email, OIBKorisnika=@OIB where LoyKorisnikID=" & id_vlasnika

                    command.CommandText = sqlCommand
                    command.ExecuteNonQuery()
                Else
                    ' A new owner is inserted as active with VlasnikID 0. SELECT SCOPE_IDENTITY()
                    ' FROM the table returns the new identity once per row, and the table holds at
                    ' least the new row, so ExecuteScalar reads that identity from the first row.
                    sqlCommand = "INSERT INTO LoyalityCardOwner " & _
                    "(NazivLoyKorisnik,ptt,grad,Adresakorisnika,EmailKorisnika,OIBKorisnika,Aktivan,RazlogNeaktivnosti,Napomena,VlasnikID)  " & _
                    "VALUES " & _
                    "(@Korisnik," & Me.nudPTT.Value & ",@Grad,@Adresa,@Email,@OIB,1,@Razlog,@Napomena,0 ); SELECT SCOPE_IDENTITY() FROM LoyalityCardOwner "

                    command.CommandText = sqlCommand
                    ' ExecuteScalar returns an Object holding the decimal identity, which is
                    ' converted implicitly to Integer.
                    id_vlasnika = command.ExecuteScalar
                End If
            End If


            Dim sList As String = ""
            ' Collects the ID of every ticked row in the payment grid into a comma-separated list,
            ' stored as the card's allowed payments.
            For i = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Cells("Odabir").Value = True Then
                    sList = sList & "," & dgv.Rows(i).Cells("ID").Value
                End If
            Next
            ' Drops the leading comma. For example, IDs 2 and 5 ticked give ",2,5", which becomes
            ' "2,5". With nothing ticked the list is stored as "0".
            sList = Mid(sList, 2)
            If sList = "" Then sList = "0"

            If dt_cardCount.Rows.Count = 0 Then

                ' Inserts the new card. Dates are formatted as yyyy-MM-dd literals and check
                ' states become 1 or 0. Decimal values have commas replaced by dots so that, for
                ' example, 12,5 becomes the SQL number 12.5. BrojCjenika and LimitTip are the
                ' combo index plus one. In group mode KorisnikID and GrupaID are 0 and IsGrupa is
                ' 1; in card mode IsGrupa is 0 and GrupaID comes from the group combo.
                sqlCommand = "Insert into LoyalityCard(Kartica,NazivKorisnika,PTT,Grad,AdresaKorisnika, EmailKorisnika, OIBKorisnika, " _
                             & "KorisnikOD, VrijediDo, Aktivan, RazlogNeaktivnosti, Napomena, UserOrg, DatumOrg, DopustenaPlacanja, Popust, IznosPopusta, Cjenik, BrojCjenika, SviArtikli, SkupljaBodove," _
                             & "RucniOdabir, UnosBrojKartice,UnosIme,UnosOsobniBroj,UnosDrzava,DodatniPopustDana,KorisnikID,IsGrupa,LimitIznos,LimitIznosM,LimitTip,GrupaID) " _
                             & "VALUES(" _
                             & "@Kartica,@Korisnik," & Me.nudPTT.Value & ",@Grad,@Adresa,@Email,@OIB,'" & Format(Me.dtpKorisnikOd.Value, "yyyy-MM-dd") & "','" & Format(Me.dtpVrijediDo.Value, "yyyy-MM-dd") & "'," & IIf(rbAktivanDA.Checked = True, 1, 0) & _
                             ",@Razlog,@Napomena,@User,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & sList & "'," & IIf(rbPopust.Checked = True, 1, 0) & "," & IIf(rbPopust.Checked = True, Replace(Me.nudPopust.Value, ",", "."), 0) & "," & IIf(Me.rbCijena.Checked = True, 1, 0) & "," & IIf(Me.rbCijena.Checked = True, Me.cboCijena.SelectedIndex + 1, 0) & "," & IIf(Me.chkSviArtikli.Checked = True, 1, 0) & "," & IIf(Me.chkSkupljaBodove.Checked = True, 1, 0) & "," & IIf(Me.chkRucniOdabir.Checked = True, 1, 0) & "," & IIf(Me.chkUnosBrojKartice.Checked = True, 1, 0) & "," & IIf(Me.chkUnosIme.Checked = True, 1, 0) & "," & IIf(Me.chkUnosOsobniBroj.Checked = True, 1, 0) & "," & IIf(Me.chkUnosDrzave.Checked = True, 1, 0) & "," & Me.nudPopustDani.Value & "," & If(rbLoyalityCard.Checked, id_vlasnika, 0) & "," & If(rbLoyalityCard.Checked, 0, 1) & "," & Replace(Me.nudLimitD.Value, ",", ".") & "," & Replace(Me.nudLimitM.Value, ",", ".") & "," & Me.cboTipLimita.SelectedIndex + 1 & "," & If(rbLoyalityCard.Checked, Me.cboLoyGrupa.SelectedValue, 0) & ")"
            Else
                'Postavljene promjene loy grupe
                If dt_cardCount.Rows(0).Item("GrupaID") <> Me.cboLoyGrupa.SelectedValue And Me.cboLoyGrupa.SelectedValue <> 0 Then
                    ' Reached when the stored GrupaID differs from a non-zero selected group. Yes
                    ' copies that group's conditions onto the card; No keeps the form values. In
                    ' both cases a history snapshot is written.
                    bPromjenaGrupa = True
                    If XtraMessageBox.Show(MLString.ml_string(4493, "Promijenili ste grupu uvjeta odabrane kartice ! ") & vbNewLine & MLString.ml_string(4494, "Želite li da kartica preuzme uvjete sa odabrene grupe ??? "), "LOYALITY CARD", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        bIsUpdateongGrupe = True
                    Else
                        bIsUpdateongGrupe = False
                    End If
                ElseIf dt_cardCount.Rows(0).Item("GrupaID") <> Me.cboLoyGrupa.SelectedValue And Me.cboLoyGrupa.SelectedValue = 0 Then 'Prelazak iz grupa opcija na inicijalne opcije
                    ' Reached when the selected group is 0 but the card had a different group. Yes
                    ' restores the card's own conditions from its latest active history row.
                    bPromjenaGrupa = True
                    If XtraMessageBox.Show(MLString.ml_string(4493, "Promijenili ste grupu uvjeta odabrane kartice ! ") & vbNewLine & MLString.ml_string(4495, "Želite li da kartica preuzme svoje inicijalne uvjete ??? "), "LOYALITY CARD", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        blIsOldGrupa_and_NewGrupaIsZero = True
                    Else
                        blIsOldGrupa_and_NewGrupaIsZero = False
                    End If

                End If

                ' Copies the current card row into history, stamped with GETDATE and the user,
                ' before any update overwrites it. The copy is written with Aktivan 0, so the
                ' restore query below cannot pick up this fresh snapshot.
                If bPromjenaGrupa Then
                    sqlCommand = "INSERT INTO dbo.LoyalityCardHistory " & _
                                 "( Kartica ,NazivKorisnika ,PTT ,Grad ,AdresaKorisnika ,EmailKorisnika ," & _
                                 "OIBKorisnika ,KorisnikOd ,VrijediDo , " & _
                                 "Aktivan, " & _
                                 "RazlogNeaktivnosti, Napomena, DopustenaPlacanja, " & _
                                 "Cjenik, Popust, BrojCjenika, IznosPopusta, SviArtikli, SkupljaBodove, " & _
                                 "RucniOdabir, UnosBrojKartice, UnosIme, UnosOsobniBroj, UnosDrzava, DodatniPopustDana, LimitIznos,LimitIznosM,LimitTip,KorisnikID,GrupaID,DatumHistory,UserHistory) " & _
                                 "SELECT " & _
                                 "Kartica ,NazivKorisnika ,PTT ,Grad ,AdresaKorisnika ,EmailKorisnika ," & _
                                 "OIBKorisnika ,KorisnikOd ,VrijediDo , " & _
                                 "0 ," & _
                                 "RazlogNeaktivnosti ,Napomena, " & _
                                 "DopustenaPlacanja ,Cjenik ,Popust ,BrojCjenika ,IznosPopusta ," & _
                                 " SviArtikli ,SkupljaBodove ,RucniOdabir," & _
                                 "UnosBrojKartice ,UnosIme ,UnosOsobniBroj ,UnosDrzava ,DodatniPopustDana, LimitIznos,LimitIznosM,LimitTip,KorisnikID,GrupaID,GETDATE(),@User " & _
                                 "FROM dbo.LoyalityCard " & _
                                 "WHERE Kartica=@Kartica "
                    ' Runs the history insert before the card update, because the update
                    ' overwrites the values being preserved.
                    command.CommandText = sqlCommand
                    command.ExecuteNonQuery()
                End If

                'promjene grupe je kliknuti da i kartica preuzme uvjete sa grupe
                If Not bIsUpdateongGrupe Then
                    If Not blIsOldGrupa_and_NewGrupaIsZero Then 'Provjera da nije kliknuto da se kartici pripišu vlastiti uvjeti iz prethodnog stanja
                        ' Writes every form value onto the existing card. GrupaID falls back to 0
                        ' when the combo has no value. KorisnikID takes id_vlasnika, so a save in
                        ' group mode or without an owner name writes 0.
                        sqlCommand = "Update LoyalityCard set NazivKorisnika=@Korisnik, " _
                                    & "PTT=" & Me.nudPTT.Value & ", " _
                                    & "Grad=@Grad, " _
                                    & "AdresaKorisnika=@Adresa, " _
                                    & "EmailKorisnika=@Email, " _
                                    & "OIBKorisnika=@OIB, " _
                                    & "KorisnikOd='" & Format(Me.dtpKorisnikOd.Value, "yyyy-MM-dd") & "', " _
                                    & "VrijediDo='" & Format(Me.dtpVrijediDo.Value, "yyyy-MM-dd") & "', " _
                                    & "Aktivan=" & IIf(Me.rbAktivanDA.Checked = True, 1, 0) & ", " _
                                    & "RazlogNeaktivnosti=@Razlog, " _
                                    & "Napomena=@Napomena, " _
                                    & "UserLast=@User, " _
                                    & "DatumLast='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', " _
                                    & "DopustenaPlacanja='" & sList & "', " _
                                    & "Popust=" & IIf(rbPopust.Checked = True, 1, 0) & ", " _
                                    & "IznosPopusta=" & IIf(rbPopust.Checked = True, Replace(Me.nudPopust.Value, ",", "."), 0) & ", " _
                                    & "Cjenik=" & IIf(Me.rbCijena.Checked = True, 1, 0) & ", " _
                                    & "BrojCjenika=" & IIf(Me.rbCijena.Checked = True, Me.cboCijena.SelectedIndex + 1, 0) & ", " _
                                    & "SviArtikli=" & IIf(Me.chkSviArtikli.Checked = True, 1, 0) & ", " _
                                    & "SkupljaBodove=" & IIf(Me.chkSkupljaBodove.Checked = True, 1, 0) & ", " _
                                    & "RucniOdabir=" & IIf(Me.chkRucniOdabir.Checked = True, 1, 0) & ", " _
                                    & "UnosBrojKartice=" & IIf(Me.chkUnosBrojKartice.Checked = True, 1, 0) & "," _
                                    & "UnosIme=" & IIf(Me.chkUnosIme.Checked = True, 1, 0) & "," _
                                    & "UnosOsobniBroj=" & IIf(Me.chkUnosOsobniBroj.Checked = True, 1, 0) & "," _
                                    & "UnosDrzava=" & IIf(Me.chkUnosDrzave.Checked = True, 1, 0) & "," _
                                    & "DodatniPopustDana=" & Me.nudPopustDani.Value & "," _
                                    & "LimitIznos=" & Replace(Me.nudLimitD.Value, ",", ".") & "," _
                                    & "limitIznosM=" & Replace(Me.nudLimitM.Value, ",", ".") & "," _
                                    & "LimitTip=" & Me.cboTipLimita.SelectedIndex + 1 & "," _
                                    & "KorisnikID=" & id_vlasnika & "," _
                                    & "GrupaID=" & If(Me.cboLoyGrupa.SelectedValue Is Nothing, 0, Me.cboLoyGrupa.SelectedValue) & " Where Kartica=@Kartica "

                        'kliknjeno da da hocemo cart da preuzme naram samo njene vrijednosti sa skalitore (histori)
                    Else
                        ' Restores the condition columns from the newest history row with Aktivan
                        ' 1, which is the previous snapshot and not the one just inserted. If the
                        ' card has no active history row, the derived table is empty and the
                        ' UPDATE ... FROM changes no rows. Personal fields are left as they are.
                        sqlCommand = "UPDATE dbo.LoyalityCard SET " & _
                                    "	DopustenaPlacanja=loyGrupa.DopustenaPlacanja, " & _
                                    "	cjenik=loyGrupa.Cjenik, " & _
                                    "	Popust=loyGrupa.Popust, " & _
                                    "	BrojCjenika=loyGrupa.BrojCjenika, " & _
                                    "	IznosPopusta=loyGrupa.IznosPopusta, " & _
                                    "	SviArtikli=loyGrupa.SviArtikli, " & _
                                    "	SkupljaBodove=loyGrupa.SkupljaBodove, " & _
                                    "	RucniOdabir=loyGrupa.RucniOdabir, " & _
                                    "	UnosBrojKartice=loyGrupa.UnosBrojKartice, " & _
                                    "	UnosIme=loyGrupa.UnosIme, " & _
                                    "	UnosOsobniBroj=loyGrupa.UnosOsobniBroj, " & _
                                    "	UnosDrzava=loyGrupa.UnosDrzava, " & _
                                    "	DodatniPopustDana=loyGrupa.DodatniPopustDana, " & _
                                    "	LimitIznos=loyGrupa.LimitIznos, " & _
                                    "	LimitIznosM=loyGrupa.LimitIznosM,   " & _
                                    " LimitTip = loyGrupa.LimitTip,   " & _
                                    " KorisnikID=" & id_vlasnika & "," & _
                                    "   GrupaID = " & If(Me.cboLoyGrupa.SelectedValue Is Nothing, 0, Me.cboLoyGrupa.SelectedValue) & "" & _
                                    "FROM (SELECT top 1 * FROM dbo.LoyalityCardHistory WHERE Kartica=@Kartica and Aktivan=1 order by DatumHistory DESC ) loyGrupa " & _
                                    "WHERE dbo.LoyalityCard.Kartica=@Kartica "

                    End If
                Else
                    ' Copies the condition columns from the group row whose LoycardID equals the
                    ' selected group, since groups are themselves rows of LoyalityCard. The owner
                    ' link and GrupaID are also set; name, address and dates are not touched.
                    sqlCommand = "UPDATE dbo.LoyalityCard SET " & _
                                 "	DopustenaPlacanja=loyGrupa.DopustenaPlacanja, " & _
                                 "	cjenik=loyGrupa.Cjenik, " & _
                                 "	Popust=loyGrupa.Popust, " & _
                                 "	BrojCjenika=loyGrupa.BrojCjenika, " & _
                                 "	IznosPopusta=loyGrupa.IznosPopusta, " & _
                                 "	SviArtikli=loyGrupa.SviArtikli, " & _
                                 "	SkupljaBodove=loyGrupa.SkupljaBodove, " & _
                                 "	RucniOdabir=loyGrupa.RucniOdabir, " & _
                                 "	UnosBrojKartice=loyGrupa.UnosBrojKartice, " & _
                                 "	UnosIme=loyGrupa.UnosIme, " & _
                                 "	UnosOsobniBroj=loyGrupa.UnosOsobniBroj, " & _
                                 "	UnosDrzava=loyGrupa.UnosDrzava, " & _
                                 "	DodatniPopustDana=loyGrupa.DodatniPopustDana, " & _
                                 "	LimitIznos=loyGrupa.LimitIznos, " & _
                                 "	LimitIznosM=loyGrupa.LimitIznosM,   " & _
                                 " LimitTip = loyGrupa.LimitTip,   " & _
                    " KorisnikID=" & id_vlasnika & "," & _
                                 "   GrupaID=" & If(Me.cboLoyGrupa.SelectedValue Is Nothing, 0, Me.cboLoyGrupa.SelectedValue) & "" & _
                                 "FROM (SELECT * FROM dbo.LoyalityCard WHERE LoycardID=" & Me.cboLoyGrupa.SelectedValue & " ) loyGrupa " & _
                                 "WHERE dbo.LoyalityCard.Kartica=@Kartica "
                End If

            End If
            ' Executes whichever statement was built last: the insert for a new card, or one of
            ' the three update forms.
            command.CommandText = sqlCommand
            command.ExecuteNonQuery()

            'Dodavanje nove loy grupe, kao inicijalne grupe

            If bPromjenaGrupa Then
                ' Marks every history row of this card as active, including the snapshot just
                ' taken, so the next restore to the card's own conditions finds it as the newest.
                sqlCommand = " UPDATE LoyalityCardHistory set Aktivan=1 where Kartica=@Kartica "
                command.CommandText = sqlCommand
                command.ExecuteNonQuery()
            End If

            ' The card is pushed to the remote service only when the module flag mSmartLoySRV is
            ' on and a card, not a group, is being edited.
            If mSmartLoySRV And Not Me.rbLoyalityGrupe.Checked Then
                Dim klijent As New SmartSRVConector.Clients("https://loyalty.example/Service.svc", "https://data.example/Service.svc", "<LOYALTY_SERVICE_USER>", "<LOYALTY_SERVICE_PASSWORD>", "<DATA_SERVICE_USER>", "<DATA_SERVICE_PASSWORD>")
                Dim loySrvResponse As New SmartSRVConector.SmartSRVResp
                Dim pars As System.Data.SqlClient.SqlParameter() = Nothing
                Dim dt1 As DataTable = Nothing
                Dim povratna As String = ""

                ' ReDim with upper bound 1 gives the two parameters the stored procedure needs.
                ReDim pars(1)
                pars(0) = New SqlClient.SqlParameter("@LoyKartica", SqlDbType.NVarChar, 100)
                pars(0).Value = Me.txtKartica.Text
                ' Size -1 declares an nvarchar(max) output that receives the card data as XML.
                pars(1) = New SqlClient.SqlParameter("@LoyCardXML", SqlDbType.NVarChar, -1)
                pars(1).Direction = ParameterDirection.Output

                Try
                    ' The stored procedure fills the output parameter, whose value is read right
                    ' after the call and sent to the service.
                    dt1 = SelectFromSP("SmartSRV_LoyCard", pars, Nothing)
                    povratna = pars(1).Value
                    loySrvResponse = klijent.PosaljiLoyCardPodatke(povratna)


                    MsgBox(MLString.ml_string(4496, "Podatci uspješno poslani na SmartLoySRV : ") & loySrvResponse.status & " " & loySrvResponse.Opis)
                Catch ex As Exception
                    ' A service failure is only reported. The database changes above are already
                    ' executed, and the handler goes on to refresh the form.
                    MsgBox(String.Format(MLString.ml_string(4497, "Greška kod upisa podataka na SmartLoySRV : {0}"), ex.Message))
                End Try
            End If


            ' The card number is kept in a label because txtKartica is cleared at the end. When
            ' editing, it comes from the selected grid row; for a new entry, from the text box.
            If Not mNoviUnos Then
                Me.lblmyKartica.Text = Me.dgLoyalityCard.SelectedRows(0).Cells.Item("Kartica").Value
            Else
                Me.lblmyKarticaNoviUnos.Text = Me.txtKartica.Text
            End If


            ' The grid is reloaded before the loop below searches it for the saved card.
            Call Grid("")


            Try
                ' Selects the saved card and scrolls so it sits up to three rows below the top.
                ' For example, i = 10 shows row 7 first, and i = 2 shows row 0. Errors here are
                ' swallowed, so the save is still reported as successful.
                If Me.dgLoyalityCard.RowCount > 0 Then
                    For i = 0 To Me.dgLoyalityCard.RowCount - 1
                        If Not mNoviUnos Then
                            If Me.dgLoyalityCard.Rows(i).Cells("Kartica").Value = lblmyKartica.Text Then

                                Me.dgLoyalityCard.ClearSelection()
                                Me.dgLoyalityCard.Rows(i).Selected = True

                                If i >= 3 Then
                                    Me.dgLoyalityCard.FirstDisplayedScrollingRowIndex = i - 3
                                Else
                                    Me.dgLoyalityCard.FirstDisplayedScrollingRowIndex = 0
                                End If
                                Exit For
                            End If
                        Else
                            If Me.dgLoyalityCard.Rows(i).Cells("Kartica").Value = lblmyKarticaNoviUnos.Text Then


                                Me.dgLoyalityCard.ClearSelection()
                                Me.dgLoyalityCard.Rows(i).Selected = True

                                If i >= 3 Then
                                    Me.dgLoyalityCard.FirstDisplayedScrollingRowIndex = i - 3
                                Else
                                    Me.dgLoyalityCard.FirstDisplayedScrollingRowIndex = 0
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try


            ' Leaves new-entry mode and clears the form. Save stays disabled until the next entry,
            ' and focus moves to the New button.
            mNoviUnos = False
            Me.txtKartica.Text = ""
            Call Brisi()
            Me.btnSpremi.Enabled = False
            Me.btnNoviUnos.Enabled = True
            Me.btnNoviUnos.Focus()
            Poruka(MLString.ml_string(4498, "PODACI USPJEŠNO SPREMLJENI !"))
            Application.DoEvents()






        Catch ex As Exception
            ' Any exception from the lookups or SQL statements ends up here. Statements that ran
            ' before the failure stay applied, as no transaction wraps them, and the form is not
            ' reset.
            Call XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !"), "LOYALITY CARD", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

End Class
