' Saves the trade-article form's data to the main database. It first runs permission, lock and
' input checks. It then either inserts a new Artikli row with its main EAN or updates the existing
' row, and in both cases deletes and re-inserts the Artikli_Dodatno row, all in one SqlTransaction
' on the shared myConnection; when mAzurirajMaticneDrugeDrzave is set it also rebuilds the
' per-country Artikli_drzave rows. nudIDArtikla carries the state: zero means a new article, and
' after the insert it holds the new ID used by every later statement. After the commit the code
' refreshes the EAN and article grids, can flag Orderman for re-initialisation and copy the data
' to remote databases, while any exception rolls back and sets the ID of an unsaved new article
' back to zero.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.Runtime.InteropServices.Marshal
Imports System.ServiceModel

Imports DevExpress.XtraGrid

Imports DevExpress.Data
Imports SmartOffice.modSmartOffice

Partial Public Class frmArtikliTrg


#Region "Funkcije"
#Region "Elementi dizajna"
    ''' <summary>
    ''' Handles the Save button. Every check runs before any write, and every exit after the wait
    ''' message is shown hides that message again with poruka_radim(True) before telling the user
    ''' why the save stopped.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Master data may only be edited on the main database, so on any other database the save
        ' stops before reading or writing anything.
        If OvaBaza.IsGlavna = False Then
            Call Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If


        ' A zero ID means a new article, so creating and changing an article are checked against
        ' different permission numbers.
        If nudIDArtikla.Value = 0 Then
            If DozvolaOK(20, gUserID, True) = False Then Exit Sub
        Else
            If DozvolaOK(21, gUserID, True) = False Then Exit Sub
        End If

        ' When the Drzava setting is "1", an existing article must pass SmijemMjenjatiArtikl
        ' before it can be changed; new articles skip this check.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then

            If nudIDArtikla.Value <> 0 Then
                If SmijemMjenjatiArtikl(nudIDArtikla.Value) = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3422, "ARTIKL JE U PRODAJI, TRENUTNO GA NE MOŽETE MIJENJATI !"), ml_string(3332, "NAPOMENA"),
                                                               MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        If txtNazivArtikla.Text = "" Then
            Call Poruka(ml_string(3423, "UPIŠITE NAZIV ARTIKLA !"))
            ' Selects the current text and focuses the field so the user can type the name
            ' straight away.
            txtNazivArtikla.Select(0, Len(txtNazivArtikla.Text))
            txtNazivArtikla.Focus()
            Exit Sub
        End If

        If cboJMJ.Text = "" Then
            Call Poruka(ml_string(3424, "ODABERITE JEDINIČNU MJERU !"))
            ' Preselects the first unit so the combo has a value on retry, but the save still
            ' stops and the user must press Save again.
            If cboJMJ.Items.Count > 0 Then
                cboJMJ.SelectedIndex = 0
            End If
            Exit Sub
        End If

        If cboOdjel.Text = "" Then
            Call Poruka(ml_string(3425, "ODABERITE ODJEL !"))
            ' Same as for the unit: the first department is preselected and the save stops.
            If cboOdjel.Items.Count > 0 Then
                cboOdjel.SelectedIndex = 0
            End If
            Exit Sub
        End If

        If cboPorez.Text = "" Then
            Call Poruka(ml_string(3426, "ODABERITE POREZ !"))
            Exit Sub
        End If
        ' Reads the active flag of the chosen VAT rate, and an inactive rate blocks the save. Row
        ' 0 is read directly, so the selected tax ID is expected to match one PoreziPDV row.
        Dim tblAAA As DataTable = SelectResult("select Aktivno from PoreziPDV where id=" & cboPorez.SelectedValue)
        If tblAAA.Rows(0)("Aktivno") = False Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Porezna stopa nije aktivna !", "Porez PDV", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        ' Shows the wait message; from here on each exit path hides it with poruka_radim(True)
        ' before showing its own message.
        poruka_radim(False)

        Dim sSQL As String = ""
        Dim myTransaction As SqlTransaction = Nothing
        Dim tblRezultat As New DataTable
        ' Captured before the insert overwrites nudIDArtikla, so the error handler still knows
        ' whether this save was creating an article and must set the ID back to zero.
        Dim bNoviArtikl As Boolean = (nudIDArtikla.Value = 0)
        ' One command on the shared connection is reused for every statement below. Once its
        ' Transaction is set, each later statement runs inside that transaction.
        Dim cmdSqlCommand As New SqlCommand(sSQL, myConnection)

        Try
            Dim vrstaArtikla As Integer

            ' Radio buttons map to stored Vrsta codes: Roba 9, Usluga 1, PET 97, STAKLO 98,
            ' Konsignacija 96, ProizvodniTrg 93. When none of these is checked the code is 99,
            ' which the restore step below maps back to rbAmbALFE.
            If rbRoba.Checked = True Then
                vrstaArtikla = 9
            ElseIf rbUsluga.Checked = True Then
                vrstaArtikla = 1
            ElseIf rbAmbPET.Checked = True Then
                vrstaArtikla = 97
            ElseIf rbAmbSTAKLO.Checked = True Then
                vrstaArtikla = 98
            ElseIf rbKonsignacija.Checked = True Then
                vrstaArtikla = 96
            ElseIf rbProizvodniTrg.Checked = True Then
                vrstaArtikla = 93
            Else
                vrstaArtikla = 99
            End If

            ' **** KONTROLE UPISA PODATAKA *********************************************************************

            If chkBON.Checked = True Then
                ' A voucher article must be a service (code 1). Otherwise the flag is cleared and
                ' the user is told, but the save continues with the flag off.
                If vrstaArtikla <> 1 Then
                    chkBON.Checked = False
                    XtraMessageBox.Show(ml_string(3427, "UKOLIKO ARTIKL IMA UKLJUČENU OPCIJU ARTIKL SE KORISTI KAO BON , VRSTA ARTIKLA MORA BITI USLUGA."), ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            ' A return article is never also saved as a voucher, so BON is cleared whenever POVRAT
            ' is set. POVRAT itself is kept only for services, and the save goes on either way.
            If chkPOVRAT.Checked = True Then
                chkBON.Checked = False
                If vrstaArtikla <> 1 Then
                    chkPOVRAT.Checked = False
                    XtraMessageBox.Show(ml_string(3429, "UKOLIKO ARTIKL IMA UKLJUČENU OPCIJU ARTIKL SE KORISTI KAO POVRAT , VRSTA ARTIKLA MORA BITI USLUGA."), ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            If nudIDArtikla.Value <> 0 Then

                ' The type of an existing article may change only when MozePromjenitiVrstuArtikla
                ' allows it. On refusal the radio buttons are reset to the previous type held in
                ' myVrstaArtikla and nothing is saved.
                If vrstaArtikla <> myVrstaArtikla Then
                    If MozePromjenitiVrstuArtikla(nudIDArtikla.Value) = False Then
                        poruka_radim(True)
                        XtraMessageBox.Show(ml_string(3379, "ARTIKL IMA PROMET") & vbNewLine & vbNewLine & ml_string(3380, "NISTE U MOGUĆNOSTI MIJENJATI VRSTU ARTIKLA."), ml_string(3430, "PROVJERA TRG ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                        If myVrstaArtikla = 9 Then
                            rbRoba.Checked = True
                        ElseIf myVrstaArtikla = 1 Then
                            rbUsluga.Checked = True
                        ElseIf myVrstaArtikla = 97 Then
                            rbAmbPET.Checked = True
                        ElseIf myVrstaArtikla = 98 Then
                            rbAmbSTAKLO.Checked = True
                        ElseIf myVrstaArtikla = 99 Then
                            rbAmbALFE.Checked = True
                        ElseIf myVrstaArtikla = 96 Then
                            rbKonsignacija.Checked = True
                        ElseIf myVrstaArtikla = 93 Then
                            rbProizvodniTrg.Checked = True
                        End If

                        Exit Sub
                    End If

                End If
            End If

            ' For this one mOIBKorisnika value, the external article ID and Radar PCode are not
            ' required here, and a new article's external ID is later set to 100000 plus its own
            ' ID. The department external ID rule applies in both branches.
            If mOIBKorisnika <> "77607495225" Then

                ' With ObavezanIDartiklaVanjski set to "1", both the external article ID and the
                ' Radar PCode text must be filled in.
                If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                    If nudIDArtiklaVanjski.Value = 0 Then
                        poruka_radim(True)
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3431, "UPIŠITE IDArtikla vanjski"), ml_string(544, "Artikli"),
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    If Len(txtRadarPCode.Text) = 0 Then
                        poruka_radim(True)
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3432, "UPIŠITE RADAR PCODE"), ml_string(544, "Artikli"),
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                If GetSetting("Bratenex", "OM", "ObavezanIDodjelaVanjski", "0") = "1" Then
                    If nudIDOdjelaVanjski.Value = 0 Then
                        poruka_radim(True)
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3433, "UPIŠITE IDOdjela vanjski"), ml_string(544, "Artikli"),
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            Else
                If GetSetting("Bratenex", "OM", "ObavezanIDodjelaVanjski", "0") = "1" Then
                    If nudIDOdjelaVanjski.Value = 0 Then
                        poruka_radim(True)
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3433, "UPIŠITE IDOdjela vanjski"), ml_string(544, "Artikli"),
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
            End If

            ' New-article path: uniqueness checks for external ID, scale code, direct scale key
            ' and barcode, then the inserts.
            If nudIDArtikla.Value = 0 Then

                If mOIBKorisnika <> "77607495225" Then
                    If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                        ' The external article ID must not already belong to any article, and the
                        ' message names the first clashing article. The edit path below runs the
                        ' same check but excludes the article's own ID.
                        Dim tblProvjera As DataTable = SelectResult("Select * from artikli where IDArtiklaVanjski = " & nudIDArtiklaVanjski.Value)
                        If tblProvjera.Rows.Count > 0 Then
                            poruka_radim(True)
                            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3434, "IDArtikla vanjski već postoji u bazi podataka na artiklu ") & tblProvjera.Rows(0)("Naziv"),
                                                                       ml_string(916, "Trgovački artikli"),
                                                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If

                ' In this path the scale code is checked whenever it is non-zero, whatever
                ' rbNaVaguDA says. The direct key is only checked inside this block, so a direct
                ' key entered with a zero scale code is not compared here.
                If nudSifraNaVagi.Value <> 0 Then

                    Dim tblArtDodProvjeraSifraNaVagi As New DataTable
                    Dim sSql_AD_Provjera As String = "select * from Artikli_dodatno where SifraNaVagi = " & nudSifraNaVagi.Value

                    ' These reads run on the shared command before any transaction has begun.
                    cmdSqlCommand.CommandText = sSql_AD_Provjera

                    tblArtDodProvjeraSifraNaVagi.Load(cmdSqlCommand.ExecuteReader)

                    If tblArtDodProvjeraSifraNaVagi.Rows.Count > 0 Then
                        poruka_radim(True)
                        XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3436, "Šifra na vagi već postoji u bazi !!!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                        tblArtDodProvjeraSifraNaVagi = Nothing
                        sSql_AD_Provjera = ""

                        nudSifraNaVagi.Select(0, Len(nudSifraNaVagi.Text))
                        nudSifraNaVagi.Focus()

                        Exit Sub
                    Else
                        tblArtDodProvjeraSifraNaVagi = Nothing
                        sSql_AD_Provjera = ""
                    End If

                    ' The direct-key uniqueness check is skipped when the VagaVrsta setting is
                    ' "4".
                    If GetSetting("Bratenex", "OM", "VagaVrsta", "0") <> "4" And nudDirTipka.Value <> 0 Then

                        Dim tblArtDodProvjeraDirTipka As New DataTable
                        Dim sSql_AD_Provjera2 As String = "select * from Artikli_dodatno where DirTipkaVaga = " & nudDirTipka.Value
                        cmdSqlCommand.CommandText = sSql_AD_Provjera2

                        tblArtDodProvjeraDirTipka.Load(cmdSqlCommand.ExecuteReader)

                        If tblArtDodProvjeraDirTipka.Rows.Count > 0 Then
                            poruka_radim(True)
                            XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3437, "Direktna tipka na vagi već postoji u bazi !!!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                            tblArtDodProvjeraDirTipka = Nothing
                            sSql_AD_Provjera2 = ""

                            nudDirTipka.Select(0, Len(nudDirTipka.Text))
                            nudDirTipka.Focus()

                            Exit Sub
                        Else
                            tblArtDodProvjeraDirTipka = Nothing
                            sSql_AD_Provjera2 = ""
                        End If
                    End If

                End If

                Dim tblEANProvjera As New DataTable
                ' Single quotes are doubled so the barcode text can sit inside the SQL string
                ' literal. An exact EAN match on any article blocks the insert, and the message
                ' shows that article's ID.
                Dim sSql_EAN_Provjera As String = "select * from EAN where EAN = '" & Replace(txtSifraBarcode.Text, "'", "''") & "'"

                cmdSqlCommand.CommandText = sSql_EAN_Provjera

                tblEANProvjera.Load(cmdSqlCommand.ExecuteReader)


                If tblEANProvjera.Rows.Count > 0 Then
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3438, "Šifra / EAN već postoji u bazi !!!") & vbNewLine & ml_string(3439, "(ID artikla: ") & tblEANProvjera.Rows(0)("IDArtikla") & ")")

                    tblEANProvjera = Nothing
                    sSql_EAN_Provjera = ""

                    txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
                    txtSifraBarcode.Focus()

                    Exit Sub
                Else
                    tblEANProvjera = Nothing
                    sSql_EAN_Provjera = ""
                End If

                ' All writes from here to the Commit share this transaction, so a failure in any
                ' of them undoes the whole save.
                myTransaction = myConnection.BeginTransaction


                cmdSqlCommand.Transaction = myTransaction

                ' Inserts the article and, in the same batch, reads back its new ID through
                ' SCOPE_IDENTITY, which only returns identities created in this scope. Decimal
                ' values pass through Replace so a comma separator becomes a dot (1,5 becomes
                ' 1.5). PCode is always written as '950', and the creating user and time come from
                ' My.User.Name and the current clock.
                sSQL = "INSERT INTO Artikli (Naziv, NazivKasa, Odjel, Porez, PPDa, PP, Vrsta, Promjena, Aktivan, " & _
                       "Ambalaza, Kalo, UserOrg, DatumOrg, JMJ, IDArtiklaVanjski, IDOdjelVanjski, Uskladjenje, StraniNaziv,Printer,Sifra,Orderman,PCode,Porez2,ObavezanKupac,VanjskiID,MiniBar,Prepaid,ArtikliBON,ArtikliPOVRAT)" & _
                       "VALUES ('" & Replace(txtNazivArtikla.Text, "'", "''") & "','" & Replace(txtNazivKasa.Text, "'", "''") & "'," & cboOdjel.SelectedValue & "," & cboPorez.SelectedValue & ",0,0," & vrstaArtikla & ",1," & _
                       IIf(rbAktivanDA.Checked = True, 1, 0) & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudKalo.Value, ",", ".") & ",'" & Replace(My.User.Name, "'", "''") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & cboJMJ.SelectedValue & "," & nudIDArtiklaVanjski.Value & "," & nudIDOdjelaVanjski.Value & "," & IIf(chkUskladjenje.Checked = True, 1, 0) & ",'" & Replace(txtStraniNaziv.Text, "'", "''") & "'," & nudPrinter.Value & ",'" & Replace(txtSifra.Text, "'", "''") & "'," & IIf(rbOmanDa.Checked = True, 1, 0) & ",'950'," & cboPorez2.SelectedValue & "," & IIf(chkObavezanKupac.Checked = True, 1, 0) & ",'" & Replace(txtVanjskiID.Text, "'", "''") & "'," & _
                        IIf(chkMiniBar.Checked = True, 1, 0) & "," & _
                        IIf(chkPrepaid.Checked = True, 1, 0) & "," & _
                        IIf(chkBON.Checked = True, 1, 0) & "," & _
                        IIf(chkPOVRAT.Checked = True, 1, 0) & "); " & _
                       "SELECT ID FROM Artikli WHERE (ID = SCOPE_IDENTITY())"

                cmdSqlCommand.CommandText = sSQL

                ' From here on nudIDArtikla holds the new ID, and every following statement for
                ' this article uses it.
                nudIDArtikla.Value = CDec(cmdSqlCommand.ExecuteScalar)

                'ako imamo odabran templejt i da, artiklu sa IDem artikla postavi pdvid iz templejta
                If modSmartOffice.mAzurirajMaticneDrugeDrzave = True Then
                    ' For a new article the Artikli_Dodatno row is written only later, so SastavID
                    ' is taken from cboSastav. One row is added per country in the
                    ' name template whose Naziv equals the article name exactly. Template rows
                    ' without a country are skipped. pdvid stays NULL when the tax rate has no
                    ' mapping for that country. nazivkasa is the template name cut to 30
                    ' characters.
                    sSQL = "INSERT INTO Artikli_drzave(idartikla,iddrzave,pdvid,naziv,nazivkasa,vanjskiid,sastavid) " & _
                    "select a.id,atd.iddrzave,pdvm.pdvid,isnull(atd.naziv,''),left(isnull(atd.naziv,''),30),a.VanjskiID ," & IIf(IsNothing(cboSastav.SelectedValue) = True, 0, cboSastav.SelectedValue) & " " & _
                             "from artikli a " & _
                             "left join Artikli_Dodatno ad on a.id=ad.IDArtikla " & _
                             "left join Artikli_naziv_templ at on a.naziv=at.naziv " & _
                             "left join Artikli_naziv_templ_drzave atd on at.ID =atd.id " & _
                             "left join PoreziPDV pdv on a.Porez =pdv.ID " & _
                             "left join PoreziPDV_Mapiranje pdvm on pdv.id=pdvm.ID and atd.IDDRZAVE=pdvm.IDDRZAVE " & _
                             "where isnull(atd.iddrzave,0)<>0 and a.id = " & nudIDArtikla.Value

                    ' Because this is INSERT ... SELECT, it adds no rows when the article name
                    ' matches no template.
                    cmdSqlCommand.CommandText = sSQL
                    cmdSqlCommand.ExecuteNonQuery()
                End If

                If mOIBKorisnika = "77607495225" Then

                    ' For this mOIBKorisnika value the external article ID is replaced with 100000
                    ' plus the new ID, e.g. ID 42 gives IDArtiklaVanjski 100042, overriding the
                    ' value typed in the form.
                    sSQL = "UPDATE Artikli SET IDArtiklaVanjski=" & 100000D + nudIDArtikla.Value & " where ID=" & nudIDArtikla.Value


                    cmdSqlCommand.CommandText = sSQL

                    cmdSqlCommand.ExecuteNonQuery()
                End If

                ' The typed barcode becomes the article's main EAN (GlavniEAN 1). The edit path
                ' writes no EAN row.
                sSQL = "Insert into EAN (IDArtikla, EAN, GlavniEAN) " & _
                       "Values (" & nudIDArtikla.Value & ",'" & Replace(txtSifraBarcode.Text, "'", "''") & "',1)"

                cmdSqlCommand.CommandText = sSQL

                cmdSqlCommand.ExecuteNonQuery()

            Else 'ako je R, spremi artikl 
                ' Edit path: same external ID rule as for a new article, but the article's own row
                ' is excluded, so keeping its current value passes.
                If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                    Dim tblProvjera As DataTable = SelectResult("Select * from artikli where IDArtiklaVanjski = " & nudIDArtiklaVanjski.Value & " and " & _
                        "ID <> " & nudIDArtikla.Value)
                    If tblProvjera.Rows.Count > 0 Then
                        poruka_radim(True)
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3434, "IDArtikla vanjski već postoji u bazi podataka na artiklu ") & tblProvjera.Rows(0)("Naziv"),
                                                                   ml_string(916, "Trgovački artikli"),
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If

                ' ******************************************************************************************
                ' **** KONTROLA ŠIFRE NA VAGI AKO JE NA VAGI
                ' ******************************************************************************************
                If rbNaVaguDA.Checked Then
                    ' Unlike the new-article path, the scale checks here run only when the article
                    ' is marked as going on the scale, and each one excludes this article's own
                    ' Artikli_dodatno row.
                    If nudSifraNaVagi.Value <> 0 Then

                        Dim tblArtDodProvjeraSifraNaVagi As New DataTable
                        Dim sSql_AD_Provjera As String = "select * from Artikli_dodatno where SifraNaVagi = " & nudSifraNaVagi.Value & " and " & _
                        "IDArtikla <> " & nudIDArtikla.Value

                        cmdSqlCommand.CommandText = sSql_AD_Provjera

                        tblArtDodProvjeraSifraNaVagi.Load(cmdSqlCommand.ExecuteReader)

                        If tblArtDodProvjeraSifraNaVagi.Rows.Count > 0 Then
                            poruka_radim(True)
                            XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3436, "Šifra na vagi već postoji u bazi !!!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                            tblArtDodProvjeraSifraNaVagi = Nothing
                            sSql_AD_Provjera = ""

                            nudSifraNaVagi.Select(0, Len(nudSifraNaVagi.Text))
                            nudSifraNaVagi.Focus()

                            Exit Sub
                        Else
                            tblArtDodProvjeraSifraNaVagi = Nothing
                            sSql_AD_Provjera = ""
                        End If
                    End If


                    ' Here the direct key is checked even when the scale code is zero, unless
                    ' VagaVrsta is "4".
                    If GetSetting("Bratenex", "OM", "VagaVrsta", "0") <> "4" Then

                        If nudDirTipka.Value <> 0 Then

                            Dim tblArtDodProvjeraDirTipka As New DataTable
                            Dim sSql_AD_Provjera2 As String = "select * from Artikli_dodatno where DirTipkaVaga = " & nudDirTipka.Value & " and " & _
                            "IDArtikla <> " & nudIDArtikla.Value

                            cmdSqlCommand.CommandText = sSql_AD_Provjera2

                            tblArtDodProvjeraDirTipka.Load(cmdSqlCommand.ExecuteReader)

                            If tblArtDodProvjeraDirTipka.Rows.Count > 0 Then
                                poruka_radim(True)
                                XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbNewLine & ml_string(3437, "Direktna tipka na vagi već postoji u bazi !!!"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                                tblArtDodProvjeraDirTipka = Nothing
                                sSql_AD_Provjera2 = ""

                                nudDirTipka.Select(0, Len(nudDirTipka.Text))
                                nudDirTipka.Focus()

                                Exit Sub
                            Else
                                tblArtDodProvjeraDirTipka = Nothing
                                sSql_AD_Provjera2 = ""
                            End If
                        End If
                    End If
                End If


                ' ******************************************************************************************
                ' **** UPDATE ARTIKLA
                ' ******************************************************************************************

                myTransaction = myConnection.BeginTransaction

                ' Attaches the command to the transaction just begun; the uniqueness reads above
                ' ran outside it.
                cmdSqlCommand.Transaction = myTransaction

                ' Overwrites every editable column from the form, including tax, type and flags,
                ' and stamps UserLast and DatumLast. The creation columns UserOrg and DatumOrg are
                ' not touched.
                sSQL = " UPDATE ARTIKLI SET Naziv='" & Replace(txtNazivArtikla.Text, "'", "''") & "', " & _
                       "NazivKasa='" & Replace(txtNazivKasa.Text, "'", "''") & "', " & _
                       "Odjel=" & cboOdjel.SelectedValue & ", " & _
                       "Porez=" & cboPorez.SelectedValue & ", " & _
                       "Vrsta=" & vrstaArtikla & ", " & _
                       "Aktivan=" & IIf(rbAktivanDA.Checked = True, 1, 0) & ", " & _
                       "Ambalaza=" & Replace(nudAmbalaza.Value, ",", ".") & ", " & _
                       "Kalo=" & Replace(nudKalo.Value, ",", ".") & ", " & _
                       "JMJ=" & cboJMJ.SelectedValue & ", " & _
                       "UserLast='" & Replace(My.User.Name, "'", "''") & "', " & _
                       "DatumLast='" & Format(Convert.ToDateTime(Date.Now), "yyyy-MM-dd HH:mm:ss") & "', " & _
                       "IDArtiklaVanjski=" & nudIDArtiklaVanjski.Value & ", " & _
                       "IDOdjelVanjski=" & nudIDOdjelaVanjski.Value & ", " & _
                       "Uskladjenje=" & IIf(chkUskladjenje.Checked = True, 1, 0) & ", " & _
                       "StraniNaziv='" & Replace(txtStraniNaziv.Text, "'", "''") & "', " & _
                       "Printer = " & nudPrinter.Value & ", " & _
                       "Sifra = '" & Replace(txtSifra.Text, "'", "''") & "', " & _
                       "Orderman=" & IIf(rbOmanDa.Checked = True, 1, 0) & ", " & _
                       "PCode='950', " & _
                       "Porez2=" & cboPorez2.SelectedValue & ", " & _
                       "ObavezanKupac=" & IIf(chkObavezanKupac.Checked = True, 1, 0) & ", " & _
                       "VanjskiID='" & Replace(txtVanjskiID.Text, "'", "''") & "', " & _
                       "MiniBar=" & IIf(chkMiniBar.Checked = True, 1, 0) & ", " & _
                       "Prepaid=" & IIf(chkPrepaid.Checked = True, 1, 0) & ", " & _
                       "ArtikliBON=" & IIf(chkBON.Checked = True, 1, 0) & ", " & _
                       "ArtikliPOVRAT=" & IIf(chkPOVRAT.Checked = True, 1, 0) & " " & _
                       "WHERE ID=" & nudIDArtikla.Value


                cmdSqlCommand.CommandText = sSQL

                cmdSqlCommand.ExecuteNonQuery()

                'ako imamo odabran templejt i da, artiklu sa IDem artikla postavi pdvid iz templejta
                If modSmartOffice.mAzurirajMaticneDrugeDrzave = True Then
                    ' The country rows are rebuilt from scratch. This article's old rows are
                    ' deleted and then regenerated from the name template, so their previous
                    ' contents are replaced.
                    sSQL = "delete from Artikli_drzave where idartikla=" & nudIDArtikla.Value
                    cmdSqlCommand.CommandText = sSQL
                    cmdSqlCommand.ExecuteNonQuery()


                    ' The old Artikli_Dodatno row still exists here, because it is deleted and
                    ' rewritten only after this block, so SastavID is taken from cboSastav.
                    sSQL = "INSERT INTO Artikli_drzave(idartikla,iddrzave,pdvid,naziv,nazivkasa,vanjskiid,sastavid) " & _
                    "select a.id,atd.iddrzave,pdvm.pdvid,isnull(atd.naziv,''),left(isnull(atd.naziv,''),30),a.VanjskiID ," & IIf(IsNothing(cboSastav.SelectedValue) = True, 0, cboSastav.SelectedValue) & " " & _
                             "from artikli a " & _
                             "left join Artikli_Dodatno ad on a.id=ad.IDArtikla " & _
                             "left join Artikli_naziv_templ at on a.naziv=at.naziv " & _
                             "left join Artikli_naziv_templ_drzave atd on at.ID =atd.id " & _
                             "left join PoreziPDV pdv on a.Porez =pdv.ID " & _
                             "left join PoreziPDV_Mapiranje pdvm on pdv.id=pdvm.ID and atd.IDDRZAVE=pdvm.IDDRZAVE " & _
                             "where isnull(atd.iddrzave,0)<>0 and a.id = " & nudIDArtikla.Value

                    cmdSqlCommand.CommandText = sSQL
                    cmdSqlCommand.ExecuteNonQuery()
                End If

            End If


            ' ******************************************************************************************
            ' **** BRISANJE I INSERT ARTIKLA_DODATNO
            ' ******************************************************************************************

            sSQL = "DELETE FROM Artikli_Dodatno where IDArtikla=" & nudIDArtikla.Value

            ' Both paths end here. The extra-data row is deleted and written again so it matches
            ' the form, and for a new article the delete finds nothing.
            cmdSqlCommand.CommandText = sSQL
            cmdSqlCommand.ExecuteNonQuery()

            ' Combo boxes with no selection are stored as 0. The five gantner columns are written
            ' as 0 on every save, so earlier values in them do not survive a save from this form.
            sSQL = "INSERT INTO ARTIKLI_DODATNO(IDArtikla,IdeNaVagu,SifraNaVagi,DirTipkaVaga,Hotel, DozvoljenPopustHAK,DozvoljenUnosCijeneUsluga,NapomenaPlacanje,NapomenaPlacanje2,ProizvodjacID, ZemljaPodrijetlaID,UvoznikID,SastavID,PlaviDizel,LozUlje,OtvoreniOpis,OpasnaTvar,id_fintrosak,gantner_id, gantner_id_prekoracenja,gantner_postpaid,gantner_min_kol,gantner_max_kol, Ambalaza) " & _
                  "VALUES(" & nudIDArtikla.Value & "," & IIf(rbNaVaguDA.Checked = True, 1, 0) & "," & nudSifraNaVagi.Value & "," & nudDirTipka.Value & "," & IIf(chkHotel.Checked = True, 1, 0) & "," & IIf(chkDozvoljenHAKPopust.Checked = True, 1, 0) & "," & IIf(chkDozvoljenUnosCijeneUsluga.Checked = True, 1, 0) & _
                         ",'" & Replace(txtNapomenaPlacanje.Text, "'", "''") & "','" & Replace(txtNapomenaPlacanje2.Text, "'", "''") & "'," & _
                         IIf(IsNothing(cboProizvodjac.SelectedValue) = True, 0, cboProizvodjac.SelectedValue) & "," & IIf(IsNothing(cboZemljaPodrijetla.SelectedValue) = True, 0, cboZemljaPodrijetla.SelectedValue) & "," & IIf(IsNothing(cboUvoznik.SelectedValue) = True, 0, cboUvoznik.SelectedValue) & "," & IIf(IsNothing(cboSastav.SelectedValue) = True, 0, cboSastav.SelectedValue) & "," & _
                         IIf(chkPlaviDizel.Checked = True, 1, 0) & "," & IIf(chkLozUlje.Checked = True, 1, 0) & "," & IIf(chkOtvoreniOpis.Checked = True, 1, 0) & "," & IIf(cbOpasnaTvar.Checked = True, 1, 0) & "," & If(cboFinTroskovi.SelectedValue Is Nothing, 0, cboFinTroskovi.SelectedValue) & ",0,0,0,0,0," & _
                         IIf(chkAmbalaza.Checked = True, 1, 0) & _
                         ")"



            cmdSqlCommand.CommandText = sSQL
            cmdSqlCommand.ExecuteNonQuery()

            ' Commit makes the article, EAN, country and extra-data rows visible together.
            ' Statements after this point are not part of the transaction.
            myTransaction.Commit()

            Dim tblEAN As New DataTable
            ' Reloads the EAN grid from the database; when no rows come back, the grid keeps its
            ' earlier data source.
            tblEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value)
            If tblEAN.Rows.Count > 0 Then
                dgEAN.DataSource = tblEAN
            End If


            ' With the Orderman setting on, every Orderman row is flagged PotrebanInit=1 after
            ' each save. This update runs after the commit, outside the transaction.
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                sSQL = "UPDATE Orderman SET PotrebanInit=1"
                cmdSqlCommand.CommandText = sSQL
                cmdSqlCommand.ExecuteNonQuery()
            End If

            ' UcitajArtikle reloads the article grid, and the label holds the ID used to find the
            ' saved row again.
            lblIDArtikla.Text = nudIDArtikla.Value
            UcitajArtikle()

            Try
                ' Finds the saved article, selects it and scrolls so it sits three rows below the
                ' top, e.g. row 10 makes row 7 the first one shown, while rows 0 to 2 scroll to
                ' the top. Any error here is swallowed so it cannot turn a finished save into a
                ' failure message.
                If dgArtikli.RowCount > 0 And IsNumeric(lblIDArtikla.Text) Then
                    For row As Integer = 0 To dgArtikli.RowCount - 1
                        If dgArtikli.Rows(row).Cells("ID").Value = lblIDArtikla.Text Then
                            dgArtikli.ClearSelection()
                            dgArtikli.Rows(row).Selected = True
                            If row >= 3 Then
                                dgArtikli.FirstDisplayedScrollingRowIndex = row - 3
                            Else
                                dgArtikli.FirstDisplayedScrollingRowIndex = 0
                            End If

                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try

            ' Save and Delete are disabled after a successful save, and focus moves to New Entry.
            btnBrisi.Enabled = False
            btnSpremi.Enabled = False

            poruka_radim(True)
            Call Poruka(ml_string(3296, "PODACI SPREMLJENI"))
            btnNoviUnos.Enabled = True
            btnNoviUnos.Focus()


            tblEAN = Nothing


            ' ******************************************************************************************
            ' **** PODACI SE KOPIRAJU NA UDALJENE LOKACIJE KOJE SU U TALVENOR MRENU
            ' **** NJIHOVI, PA SE TREBAJU U NJINOV
            ' ******************************************************************************************
            If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then

                ' The wait message is replaced by a remote-copy message.
                ' KopirajMaticnePodatkeUDrugeBaze gets the saved ID, and a False result only
                ' produces an error message, because the local save is already committed.
                poruka_radim(True)

                poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"))
                If KopirajMaticnePodatkeUDrugeBaze(1, nudIDArtikla.Value) = False Then
                    Call Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
                Else
                    Call Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
                End If
                poruka_radim(True)

            End If


            ' Both branches hide the template combo and its label.
            If modSmartOffice.mAzurirajMaticneDrugeDrzave = True Then
                cboTemplate.Visible = False
                lbltemplate.Visible = False


            Else
                cboTemplate.Visible = False
                lbltemplate.Visible = False

            End If

        Catch ex As Exception

            Try
                ' Undoes the uncommitted writes. For a new article the ID is set back to zero so
                ' the next Save inserts again instead of updating an ID that was rolled back. If
                ' the failure came before a transaction began, Rollback throws and the inner
                ' handler only hides the wait message.
                myTransaction.Rollback()
                If bNoviArtikl Then nudIDArtikla.Value = 0
                poruka_radim(True)
            Catch exEx As Exception
                poruka_radim(True)
            End Try

            tblRezultat = Nothing
            cmdSqlCommand = Nothing

            poruka_radim(True)

            ' Shows the exception text to the user; the form keeps the entered values so the save
            ' can be retried.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3300, "GREŠKA - PROVJERITE PODATKE !!!") & vbNewLine & ex.Message, ml_string(3440, "Spremanje artikla"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub
#End Region
#End Region
 End Class
