' Saves the article being edited on the form, after checking that the database is the main one and
' that the user has permission. It validates the inputs, then either inserts a new Artikli row or
' updates the existing one inside a SqlTransaction on myConnection, together with its EAN,
' Sortiranje and Artikli_Dodatno rows. nudIDArtikla.Value is the state all steps share: zero means
' a new article, and after the insert it holds the new ID, which every later statement uses. After
' the commit the method rewrites the EAN grid, Orderman flag and Kalo_Artikli rows, reloads the
' article grid and reselects the saved row. An exception before the commit rolls the transaction
' back.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.DataTableExtensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Office.Interop
Imports DevExpress.XtraEditors.Controls.RadioGroupItem


Partial Public Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every exit before the transaction opens leaves the database untouched. The order of the
    ''' checks decides which message the user sees first when several conditions fail.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Master data may only be changed on the main database, so this check runs before any
        ' permission or field check.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' Options must be filled from the first slot onward. For example, Opcija1 = 0 with Opcija3
        ' = 5 is rejected, while Opcija1 = 5 with the others at 0 passes.
        If nudOpcija1.Value = 0 And (nudOpcija2.Value <> 0 Or nudOpcija3.Value <> 0 Or nudOpcija4.Value <> 0 Or nudOpcija5.Value <> 0) Then
            Poruka(ml_string(3473, "OPCIJA 1 NIJE ODABRANA A POSTOJE ODABRANE OSTALE OPCIJE !!"))
            Exit Sub
        End If
        ' Articles of the hotel service type are not saved from this form, so the method stops
        ' here before any permission check.
        If rbUslugaHotel.Checked = True Then
            XtraMessageBox.Show(ml_string(3474, "PROMJENA PODATAKA ZA HOTELSKE USLUGE JE MOGUĆA KROZ SmartHotel !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A zero ID means a new article, which needs permission 23. Any other ID is an edit and
        ' needs permission 24.
        If nudIDArtikla.Value = 0 Then
            'unos artikla
            If Not DozvolaOK(23, gUserID, True) Then Exit Sub
        Else
            'promjena artikla
            If Not DozvolaOK(24, gUserID, True) Then Exit Sub
        End If


        ' This runs only when the Drzava setting is "1" and mOIBKorisnika is not the value tested
        ' here. An existing article is then locked while SmijemMjenjatiArtikl returns False, and
        ' new articles are not checked.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" And mOIBKorisnika <> "4254000460547" Then
            If nudIDArtikla.Value <> 0 Then
                If Not SmijemMjenjatiArtikl(nudIDArtikla.Value) Then
                    XtraMessageBox.Show(ml_string(3422, "ARTIKL JE U PRODAJI, TRENUTNO GA NE MOŽETE MIJENJATI !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        '******************************************************************************
        If cboPorez.SelectedValue IsNot Nothing AndAlso Not IsDBNull(cboPorez.SelectedValue) Then
            ' Reads the Aktivno flag of the selected VAT rate. If no row comes back the save
            ' continues, and only an explicit False stops it.
            Dim dtX As DataTable = SelectResult("select Aktivno from PoreziPDV where id=" & cboPorez.SelectedValue, Nothing, True)
            If dtX IsNot Nothing AndAlso dtX.Rows.Count > 0 AndAlso dtX.Rows(0).Item("Aktivno") = False Then
                XtraMessageBox.Show("STOPA POREZA NIJE AKTIVNA !!!", ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If


        '******************************************************************************
        'Deklaracija varijabli
        Dim query As String = ""
        ' myTrans stays Nothing until every check has passed. The catch block relies on this to
        ' decide whether there is anything to roll back.
        Dim myTrans As SqlTransaction = Nothing
        Dim dt2 As DataTable = Nothing
        ' One command object serves every statement below. Only its CommandText changes, so once
        ' its Transaction is set, each later statement runs on the same transaction.
        Dim cmdLocal As SqlCommand = New SqlCommand(query, myConnection)
        Dim dtLocal As DataTable = Nothing
        ' This is captured before the insert, because the insert overwrites nudIDArtikla with the
        ' new ID. The catch block needs to know it was a new article so it can reset the ID to
        ' zero.
        Dim bNoviArtikl As Boolean = (nudIDArtikla.Value = 0)
        ' Every exit after this call first calls poruka_radim with True, which pairs with this
        ' False call.
        poruka_radim(False, "", "")

        ' Besides the codes listed in the comment, the code below also uses 4, 5, 11 and 22, each
        ' tied to one radio button.
        Dim lVrsta As Integer   'vrsta artikla: 0-prodajni artikl / 1-usluga / 2-sastojak / 3-proizvedeni artikl
        Dim lAktivan As Integer 'aktivan je 1 / neaktivan je 0
        Dim lOdjel As Integer 'ID Odjela
        Dim lOrderman As Integer 'Artikl ima orderman 1-DA , 0-NE
        Dim lPP As Integer ' preporuka proizvoda, ID proizv
        Dim lPPDa As Integer ' Preporuka proizvoda 1-Da,0-Ne

        Dim lKuharica As Integer ' artikl je HRANA oznacava se da je Menu
        Dim lSlike As Integer    ' Slike se prikazuju dole desno 1-Da, 0-Ne
        Dim lPorez As Integer

        ' Only the first empty or invalid field in this chain is reported. For the combo boxes,
        ' the first item is preselected so that the next click can pass.
        If txtNazivArtikla.Text = "" Then
            'ako nisi upisao naziv artikla
            poruka_radim(True, "", "")
            Poruka(ml_string(3423, "UPIŠITE NAZIV ARTIKLA !"))
            txtNazivArtikla.Select()
            Exit Sub
        ElseIf cboJMJ.Text = "" Then
            'ako nisi odabrao jedinicnu mjeru
            poruka_radim(True, "", "")
            Poruka(ml_string(3424, "ODABERITE JEDINIČNU MJERU !"))
            ' The Items.Count guard avoids an out-of-range SelectedIndex when the list is empty.
            If cboJMJ.Items.Count > 0 Then
                cboJMJ.SelectedIndex = 0
            End If
            Exit Sub
        ElseIf cboJMJDodatno.Text = "" Then
            'ako nisi odabrao dodatnu jedinicnu mjeru
            poruka_radim(True, "", "")
            Poruka(ml_string(3475, "ODABERITE DODATNU JEDINIČNU MJERU !"))
            If cboJMJDodatno.Items.Count > 0 Then
                cboJMJDodatno.SelectedIndex = 0
            End If
            Exit Sub
        ElseIf cboOdjel.Text = "" Then
            'ako nisi odabrao odjel
            poruka_radim(True, "", "")
            Poruka(ml_string(3425, "ODABERITE ODJEL !"))
            If cboOdjel.Items.Count > 0 Then
                cboOdjel.SelectedIndex = 0
            End If
            Exit Sub
        ElseIf cboPorez.Text = "" Then
            'ako nisi odabrao porez
            poruka_radim(True, "", "")
            Poruka(ml_string(3426, "ODABERITE POREZ !"))
            If cboPorez.Items.Count > 0 Then
                cboPorez.SelectedIndex = 0
            End If
            Exit Sub

            'naziv brivovik
        ElseIf txtNazivKasa.Text.Length > 30 Then
            poruka_radim(True, "", "")
            Poruka(ml_string(3476, "NAZIV ZA KASU JE PREDUGAČAK ( max. znakova je 30 ) !"))
            txtNazivKasa.SelectAll()
            txtNazivKasa.Focus()
            Exit Sub

        Else
            '********************************************************************************************************************************************************
            '******** PRETHODNE PROVJERE OK, ONDA IMAMO UPISIVANJE U BAZU PODATAKA


            Try
                '********************************************************************************************************************************************************
                'vrsta artikla 
                If rbProdajni.Checked = True Then
                    ' If no type radio button is checked, none of these branches runs and lVrsta
                    ' keeps its Integer default of 0.
                    lVrsta = 0
                ElseIf rbUsluga.Checked = True Then
                    lVrsta = 1
                ElseIf rbSastojak.Checked = True Then
                    lVrsta = 2
                ElseIf rbProizSastojak.Checked = True Then
                    lVrsta = 3
                ElseIf rbMenuArtikl.Checked = True Then
                    lVrsta = 4
                ElseIf rbTrosak.Checked = True Then
                    lVrsta = 5
                ElseIf rbUslugaHotel.Checked Then
                    lVrsta = 11
                ElseIf rbProdajniBIH.Checked Then
                    lVrsta = 22
                End If

                ' For this one mOIBKorisnika value, an empty external department ID gets a default
                ' from the article type: 121 for a sales article and 120 for an ingredient. Other
                ' types stay at 0.
                If mOIBKorisnika = "77607495225" Then
                    If nudIDOdjelaVanjski.Value = 0 Then
                        If rbProdajni.Checked Then
                            nudIDOdjelaVanjski.Value = 121
                        End If
                        If rbSastojak.Checked Then
                            nudIDOdjelaVanjski.Value = 120
                        End If
                    End If
                End If

                ' The voucher and return flags are only valid for type 1, a service. For any other
                ' type the flag is cleared and a message is shown, but the save still continues
                ' with the flag off.
                If chkBon.Checked Then
                    If lVrsta <> 1 Then
                        chkBon.Checked = False
                        XtraMessageBox.Show(ml_string(3427, "UKOLIKO ARTIKL IMA UKLJUČENU OPCIJU ARTIKL SE KORISTI KAO BON , VRSTA ARTIKLA MORA BITI USLUGA."), ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                ' Turning on the return flag always clears the voucher flag, so the two can never
                ' be saved together and the return flag wins.
                If chkPovrat.Checked Then
                    chkBon.Checked = False
                    If lVrsta <> 1 Then
                        chkPovrat.Checked = False
                        XtraMessageBox.Show(ml_string(3429, "UKOLIKO ARTIKL IMA UKLJUČENU OPCIJU ARTIKL SE KORISTI KAO POVRAT , VRSTA ARTIKLA MORA BITI USLUGA."), ml_string(3428, "VAŽNO!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
                'promjena vrste artikla
                If nudIDArtikla.Value <> 0 AndAlso myVrstaArtikla <> lVrsta AndAlso MozePromjenitiVrstuArtikla(Convert.ToInt64(nudIDArtikla.Value)) = False Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(3379, "ARTIKL IMA PROMET") & vbCrLf & vbCrLf & ml_string(3380, "NISTE U MOGUĆNOSTI MIJENJATI VRSTU ARTIKLA."), ml_string(3381, "PROVJERA UGO ARTIKLI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    'ponovno vrati
                    If myVrstaArtikla = 0 Then
                        rbProdajni.Checked = True
                    ElseIf myVrstaArtikla = 1 Then
                        rbUsluga.Checked = True
                    ElseIf myVrstaArtikla = 2 Then
                        rbSastojak.Checked = True
                    ElseIf myVrstaArtikla = 3 Then
                        rbProizSastojak.Checked = True
                    ElseIf myVrstaArtikla = 4 Then
                        rbMenuArtikl.Checked = True
                    ElseIf myVrstaArtikla = 5 Then
                        rbTrosak.Checked = True
                    ElseIf myVrstaArtikla = 11 Then
                        rbUslugaHotel.Checked = True
                    ElseIf myVrstaArtikla = 22 Then
                        rbProdajniBIH.Checked = True
                    End If
                    Exit Sub
                End If


                'Aktivan 1/0
                If rbAktivanDA.Checked = True Then
                    lAktivan = 1
                Else
                    lAktivan = 0
                End If

                'Orderman artikl 1/0
                If rbOmanDa.Checked = True Then
                    lOrderman = 1
                Else
                    lOrderman = 0
                End If

                'Menu artikl 1/0 - hrana
                If rbHrana.Checked = True Then
                    lKuharica = 1
                Else
                    lKuharica = 0
                End If

                If chkSlike.Checked = True Then
                    lSlike = 1
                Else
                    lSlike = 0
                End If

                ' SelectedValue is converted implicitly to Integer. The earlier check only ensures
                ' that the combo text is not empty.
                lOdjel = cboOdjel.SelectedValue
                lPorez = cboPorez.SelectedValue

                ' The product recommendation is used only when the Drzava setting is "0". Under
                ' any other setting both values are stored as 0, whatever the form shows.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                    If rbPPDa.Checked = True Then
                        lPPDa = 1
                    Else
                        lPPDa = 0
                    End If

                    ' The recommended product ID is read from cboPP only when the recommendation
                    ' is on. Otherwise 0 is written.
                    If lPPDa = 1 Then
                        lPP = cboPP.SelectedValue
                    Else
                        lPP = 0
                    End If
                Else
                    lPPDa = 0
                    lPP = 0
                End If

                ' The requirements depend on the user. For this mOIBKorisnika value the external
                ' article ID is not asked for, because it is derived after the insert. A Radar
                ' PCode is required instead, and the department rule still applies.
                If mOIBKorisnika <> "77607495225" Then
                    If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                        If nudIDArtiklaVanjski.Value = 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show(ml_string(3431, "UPIŠITE IDArtikla vanjski"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If

                    If GetSetting("Bratenex", "OM", "ObavezanIDodjelaVanjski", "0") = "1" Then
                        If nudIDOdjelaVanjski.Value = 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show(ml_string(3433, "UPIŠITE IDOdjela vanjski"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                Else
                    If GetSetting("Bratenex", "OM", "ObavezanIDodjelaVanjski", "0") = "1" Then
                        If nudIDOdjelaVanjski.Value = 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show(ml_string(3433, "UPIŠITE IDOdjela vanjski"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If

                    If Len(txtRadarPCode.Text) = 0 Then
                        poruka_radim(True, "", "")
                        XtraMessageBox.Show(ml_string(3432, "UPIŠITE RADAR PCODE"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                End If


                ' Both branches run their lookups before BeginTransaction. They use cmdLocal or
                ' SelectResult while no transaction is pending, so a rejection leaves nothing to
                ' roll back.
                If nudIDArtikla.Value = 0 Then
                    '********************************************************************************************************************************************************
                    'Ubacivanje novog artikla

                    If mOIBKorisnika <> "77607495225" Then
                        If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                            ' Checks for a duplicate external ID on insert only when that ID is
                            ' mandatory. There is no ID filter here because the new article has no
                            ' row yet.
                            dtLocal = SelectResult("Select * from artikli where IDArtiklaVanjski = " & nudIDArtiklaVanjski.Value, Nothing, True)
                            If dtLocal.Rows.Count > 0 Then
                                poruka_radim(True, "", "")
                                XtraMessageBox.Show(ml_string(3434, "IDArtikla vanjski već postoji u bazi podataka na artiklu ") & dtLocal.Rows(0).Item("Naziv"), ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If
                    End If

                    Dim ART As DataTable = New DataTable
                    ' Barcode uniqueness is checked against the whole EAN table. An empty barcode
                    ' skips the check.
                    If Len(txtSifraBarcode.Text) > 0 Then
                        query = "select * from EAN where EAN = '" & Replace(txtSifraBarcode.Text, "'", "''") & "'"
                        cmdLocal.CommandText = query
                        ART.Load(cmdLocal.ExecuteReader)
                        If ART.Rows.Count > 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbCrLf & ml_string(3384, "Šifra već postoji u bazi !!!") & vbCrLf & ml_string(3439, "(ID artikla: ") & ART.Rows(0).Item("IDArtikla") & ")")
                            ART = Nothing
                            query = ""
                            txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
                            txtSifraBarcode.Focus()
                            Exit Sub
                        End If
                        ART = Nothing
                        query = ""
                    End If

                    'otvaramo transakciju
                    myTrans = myConnection.BeginTransaction
                    ' SqlClient rejects commands on a connection with a pending local transaction
                    ' unless the command's Transaction is set, so this must follow
                    ' BeginTransaction.
                    cmdLocal.Transaction = myTrans


                    ' Decimal values have their comma replaced by a dot so SQL parses them, for
                    ' example a Kalo of 2,5 becomes 2.5. Ident combos with no selection are
                    ' written as 0. Text values double their apostrophes. The trailing SELECT
                    ' returns the new ID in the same batch.
                    query = "INSERT INTO Artikli (Naziv, NazivKasa, Odjel, Porez, PPDa, PP, Vrsta, " &
                            "Promjena, Opis, Printer, Opcija1, Opcija2, Opcija3, Opcija4, Opcija5, Aktivan, " &
                            "Iden1, Iden2, Iden3, Iden4, Iden5, Orderman, Oman_ID, Kalo, Hrana, StraniNaziv, OpisJela, " &
                            "UserOrg, DatumOrg, Slika, Uskladjenje, RokUpotrebe, JMJ, IDArtiklaVanjski,IDOdjelVanjski, Skladistenje, ObvezneOpcije, JMJDodatno, KoefJMJDodatno, PredefPoruka, Porez2,PCode,ObavezanKupac,VanjskiID,MiniBar,MalaPorcija,MalaPorcija_MPC_Udio,Prepaid,ArtikliBON,ArtikliPOVRAT,IspisBonova,TekstIspisBonova) VALUES ('" &
                            Replace(txtNazivArtikla.Text, "'", "''") & "','" &
                            Replace(txtNazivKasa.Text, "'", "''") & "'," &
                            lOdjel & "," & lPorez & "," & lPPDa & "," & lPP & "," & lVrsta & ",1,''," &
                            nudPrinter.Value & "," & nudOpcija1.Value & "," & nudOpcija2.Value & "," & nudOpcija3.Value & "," & nudOpcija4.Value & "," & nudOpcija5.Value & "," & lAktivan & "," &
                            IIf(cboIdent1.SelectedValue = Nothing, 0, cboIdent1.SelectedValue) & "," &
                            IIf(cboIdent2.SelectedValue = Nothing, 0, cboIdent2.SelectedValue) & "," &
                            IIf(cboIdent3.SelectedValue = Nothing, 0, cboIdent3.SelectedValue) & "," &
                            IIf(cboIdent4.SelectedValue = Nothing, 0, cboIdent4.SelectedValue) & "," &
                            IIf(cboIdent5.SelectedValue = Nothing, 0, cboIdent5.SelectedValue) & "," & lOrderman & ",0," & Replace(nudKalo.Value, ",", ".") & "," & lKuharica & ",'" &
                            Replace(txtStraniNaziv.Text, "'", "''") & "','" &
                            Replace(txtOpisJela.Text, "'", "''") & "','" &
                            Replace(My.User.Name, "'", "''") & "','" &
                            Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & lSlike & "," & IIf(chkUskladjenje.Checked = True, 1, 0) & "," & nudRokUpotrebe.Value & "," & cboJMJ.SelectedValue & "," & nudIDArtiklaVanjski.Value & "," & nudIDOdjelaVanjski.Value & "," & cboSkladistenje.SelectedIndex & "," & IIf(chkObvezneOpcije.Checked = True, 1, 0) & "," & cboJMJDodatno.SelectedValue & "," & Replace(nudKoefJMJDodatno.Value, ",", ".") & "," & IIf(chkArtiklKaoPoruka.Checked = True, 1, 0) & "," & cboPorez2.SelectedValue & ",'" &
                            Replace(txtRadarPCode.Text, "'", "''") & "'," & IIf(chkObavezanKupac.Checked = True, 1, 0) & ",'" & Replace(txtVanjskiID.Text, "'", "''") & "'," & IIf(chkMiniBar.Checked = True, 1, 0) & "," & IIf(chkMalaPorcija.Checked = True, 1, 0) & "," & Replace(nudMalaPorcijaMPCUdio.Value, ",", ".") & "," & IIf(chkPrepaid.Checked = True, 1, 0) & "," & IIf(chkBon.Checked = True, 1, 0) & "," & IIf(chkPovrat.Checked, 1, 0) & "," & IIf(chkIspisBonova.Checked = True, 1, 0) & ",'" & Replace(txtIspisBonova.Text, "'", "''") & "');  " & "SELECT ID FROM Artikli WHERE (ID = SCOPE_IDENTITY())"
                    cmdLocal.CommandText = query

                    ' ExecuteScalar returns the ID from the trailing SCOPE_IDENTITY query. From
                    ' here on, that ID in nudIDArtikla keys every EAN, Sortiranje, Artikli_Dodatno
                    ' and Kalo row.
                    nudIDArtikla.Value = cmdLocal.ExecuteScalar

                    If mOIBKorisnika = "77607495225" Then
                        ' For this mOIBKorisnika value the external article ID is derived from the
                        ' new ID plus 100000, for example ID 57 gets 100057.
                        query = "UPDATE Artikli SET IDArtiklaVanjski=" & nudIDArtikla.Value + 100000L & " where ID=" & nudIDArtikla.Value
                        cmdLocal.CommandText = query
                        cmdLocal.ExecuteNonQuery()
                    End If

                    'ean
                    query = "Insert into EAN (IDArtikla, EAN, GlavniEAN) Values (" & nudIDArtikla.Value & ",'" & Replace(txtSifraBarcode.Text, "'", "''") & "',1)"
                    ' The EAN row is written with GlavniEAN = 1. When the barcode is not empty,
                    ' the shared block after the update deletes and reinserts this same row, so
                    ' one row remains.
                    cmdLocal.CommandText = query
                    cmdLocal.ExecuteNonQuery()

                    'VAZNO ZA IZBACIVANJE SORTIRANJA. SORTIRANJE IDE PO MT,BRKASE,PODBRKASE I VRSTA
                    'sortiranje ubacivanje

                    dt2 = SelectResultThread("Select mt,BrBrivovik,PodBrBrivovik from Sortiranje where Vrsta=1 and IDOdjela=" & cboOdjel.SelectedValue & " group by mt,BrBrivovik,PodBrBrivovik ")

                    ' Sorting rows are grouped by MT, BrBrivovik and PodBrBrivovik. The new article gets
                    ' one row for each combination its department already uses, with RB 99999 so
                    ' it sorts after the existing articles. When the department has no sorting
                    ' rows, any type-1 sorting rows for this ID are removed instead.
                    If dt2.Rows.Count > 0 Then
                        For i = 0 To dt2.Rows.Count - 1
                            cmdLocal.CommandText = "INSERT INTO SORTIRANJE (MT,BrBrivovik,PodBrBrivovik,Vrsta,IDOdjela,IDArtikla,RB) VALUES (" & dt2.Rows(i)("MT") & "," & dt2.Rows(i)("BrBrivovik") & "," & dt2.Rows(i)("PodBrBrivovik") & ",1," & cboOdjel.SelectedValue & "," & nudIDArtikla.Value & ",99999)"
                            cmdLocal.ExecuteNonQuery()
                        Next
                    Else
                        cmdLocal.CommandText = "DELETE FROM SORTIRANJE where Vrsta=1 And IDArtikla = " & nudIDArtikla.Value
                        cmdLocal.ExecuteNonQuery()
                    End If

                    '*************************************************************************

                Else
                    '********************************************************************************************************************************************************
                    'Promjena artikla

                    Dim ART As DataTable = New DataTable
                    If Len(txtSifraBarcode.Text) > 0 Then
                        ' For an edit, the article's own EAN rows are excluded, so re-saving an
                        ' unchanged barcode passes.
                        query = "select * from EAN where EAN = '" & Replace(txtSifraBarcode.Text, "'", "''") & "' and IDArtikla<>" & nudIDArtikla.Value
                        cmdLocal.CommandText = query
                        ART.Load(cmdLocal.ExecuteReader)
                        If ART.Rows.Count > 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show(ml_string(3435, "Greška !!!") & vbCrLf & ml_string(3384, "Šifra već postoji u bazi !!!") & vbCrLf & ml_string(3439, "(ID artikla: ") & ART.Rows(0).Item("IDArtikla") & ")")
                            ART = Nothing
                            query = ""
                            txtSifraBarcode.Select(0, Len(txtSifraBarcode.Text))
                            txtSifraBarcode.Focus()
                            Exit Sub
                        End If
                        ART = Nothing
                        query = ""
                    End If


                    If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
                        ' The same duplicate check as on insert, but excluding the article itself.
                        ' Unlike the insert path, it applies for every mOIBKorisnika value.
                        dtLocal = SelectResult("Select * from artikli where IDArtiklaVanjski = " & nudIDArtiklaVanjski.Value & " and ID <> " & nudIDArtikla.Value, Nothing, True)
                        If dtLocal.Rows.Count > 0 Then
                            poruka_radim(True, "", "")
                            XtraMessageBox.Show("IDArtikla vanjski već postoji u bazi podataka na artiklu " & dtLocal.Rows(0).Item("Naziv"), "Trgovački artikli", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If

                    'otvaramo transakciju
                    myTrans = myConnection.BeginTransaction
                    cmdLocal.Transaction = myTrans


                    ' This statement writes the same fields as the insert, with the same
                    ' comma-to-dot and apostrophe handling. It sets UserLast and DatumLast instead
                    ' of the creation fields, and leaves the creation fields untouched.
                    query = "UPDATE Artikli SET Naziv = '" & Replace(txtNazivArtikla.Text, "'", "''") & "', NazivKasa = '" & Replace(txtNazivKasa.Text, "'", "''") & "', Odjel = " & lOdjel & ", Porez = " & lPorez & ", PPDa = " & lPPDa & ", PP = " & lPP & ", Vrsta = " & lVrsta & ", Promjena = 1, Opis = '', Printer = " & nudPrinter.Value & ", Opcija1 = " & nudOpcija1.Value & ", Opcija2 = " & nudOpcija2.Value & ", Opcija3 = " & nudOpcija3.Value & ", Opcija4 = " & nudOpcija4.Value & ", Opcija5 = " & nudOpcija5.Value & ", Aktivan = " & lAktivan & ", Iden1 = " & IIf(cboIdent1.SelectedValue = Nothing, 0, cboIdent1.SelectedValue) & ", Iden2 = " & IIf(cboIdent2.SelectedValue = Nothing, 0, cboIdent2.SelectedValue) & ", Iden3 = " & IIf(cboIdent3.SelectedValue = Nothing, 0, cboIdent3.SelectedValue) & ", Iden4 = " & IIf(cboIdent4.SelectedValue = Nothing, 0, cboIdent4.SelectedValue) & ", Iden5 = " & IIf(cboIdent5.SelectedValue = Nothing, 0, cboIdent5.SelectedValue) & ", Orderman = " & lOrderman & ", Oman_ID = 0, Kalo = " & Replace(nudKalo.Value, ",", ".") & ", Hrana = " & lKuharica & ", StraniNaziv = '" & Replace(txtStraniNaziv.Text, "'", "''") & "', OpisJela = '" & Replace(txtOpisJela.Text, "'", "''") & "', UserLast = '" & Replace(My.User.Name, "'", "''") & "', DatumLast = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', Slika = " & lSlike & ", Uskladjenje = " & IIf(chkUskladjenje.Checked = True, 1, 0) & ", RokUpotrebe = " & nudRokUpotrebe.Value & ", JMJ = " & cboJMJ.SelectedValue & ", IDArtiklaVanjski = " & nudIDArtiklaVanjski.Value & ", IDOdjelVanjski = " & nudIDOdjelaVanjski.Value & ", Skladistenje = " & cboSkladistenje.SelectedIndex & ", ObvezneOpcije= " & IIf(chkObvezneOpcije.Checked = True, 1, 0) & ", JMJDodatno=" & cboJMJDodatno.SelectedValue & ", KoefJMJDodatno=" & Replace(nudKoefJMJDodatno.Value, ",", ".") & ", PredefPoruka=" & IIf(chkArtiklKaoPoruka.Checked = True, 1, 0) & ", " &
                            " Porez2 = " & cboPorez2.SelectedValue & "," &
                            " PCode ='" & Replace(txtRadarPCode.Text, "'", "''") & "', " &
                            " ObavezanKupac=" & IIf(chkObavezanKupac.Checked = True, 1, 0) & "," &
                            " VanjskiID='" & Replace(txtVanjskiID.Text, "'", "''") & "'," &
                            " MiniBar=" & IIf(chkMiniBar.Checked = True, 1, 0) & "," &
                            " MalaPorcija=" & IIf(chkMalaPorcija.Checked = True, 1, 0) & "," &
                            " MalaPorcija_MPC_Udio=" & Replace(nudMalaPorcijaMPCUdio.Value, ",", ".") & "," &
                            " Prepaid=" & IIf(chkPrepaid.Checked = True, 1, 0) & "," &
                            " ArtikliBON=" & IIf(chkBon.Checked = True, 1, 0) & "," &
                            " ArtikliPOVRAT=" & IIf(chkPovrat.Checked, 1, 0) & "," &
                             " IspisBonova=" & IIf(chkIspisBonova.Checked = True, 1, 0) & "," &
                             " TekstIspisBonova='" & Replace(txtIspisBonova.Text, "'", "''") & "'" &
                            " WHERE ID = " & nudIDArtikla.Value

                    cmdLocal.CommandText = query
                    cmdLocal.ExecuteNonQuery()

                    ' Reads the article's type-1 sorting rows. The department is compared using
                    ' the first row only.
                    dt2 = SelectResultThread("Select mt,BrBrivovik,PodBrBrivovik,IDOdjela from Sortiranje where Vrsta=1 and IDArtikla=" & nudIDArtikla.Value)

                    If dt2.Rows.Count > 0 Then
                        ' When the department changed, all of the article's type-1 sorting rows
                        ' move to the new department with RB 99999, so the article sorts last
                        ' there. Their MT and BrBrivovik values are kept, and when there are no
                        ' rows nothing happens.
                        If dt2.Rows(0).Item("IDOdjela") <> cboOdjel.SelectedValue Then

                            cmdLocal.CommandText = "Update Sortiranje Set IDOdjela=" & cboOdjel.SelectedValue & ", " & "RB=99999 where Vrsta=1 and IDArtikla=" & nudIDArtikla.Value
                            cmdLocal.ExecuteNonQuery()

                        End If
                    End If

                End If

                ' The half-and-half option is kept only for types 0, 4 and 9. Clearing the
                ' checkbox here, before Artikli_Dodatno is written, makes the stored value follow.
                If lVrsta <> 0 And lVrsta <> 4 And lVrsta <> 9 Then
                    chkPolaPola.Checked = False
                End If

                'Za sve vrste artikala upisujem sljedeće:
                query = "DELETE FROM Artikli_Dodatno where IDArtikla=" & nudIDArtikla.Value
                ' Artikli_Dodatno is rewritten by a delete and then an insert. After a save the
                ' article has exactly the one row inserted below, whether a row existed before or
                ' not.
                cmdLocal.CommandText = query
                cmdLocal.ExecuteNonQuery()

                ' The Keub group and subgroup are stored as SelectedIndex + 1 and as 0 when Keub
                ' is off, so the second item becomes 2. thorfin_grupa is -1 while its group box is
                ' hidden, and the gantner quantities are converted with Convert.ToInt32.
                query = "INSERT INTO ARTIKLI_DODATNO(IDArtikla, Hotel, " &
                        "UnosMase, DnevnaPonuda, Keub, GrupaKeub, " &
                        "PodgrupaKeub,DozvoljenPopustHAK, DozvoljenPopust, PolaPola, " &
                        "ProizvodjacID, ZemljaPodrijetlaID, UvoznikID,OtvoreniOpis,IDArtiklaZaliha,id_fintrosak,multiplikator_kolicine, " &
                         "obavezna_registracija_medija,gantner_id, gantner_id_prekoracenja,gantner_postpaid, " &
                         "gantner_min_kol,gantner_max_kol, thorfin_grupa,dozvoljena_pansionska_prehrana) VALUES(" & nudIDArtikla.Value & "," &
                        IIf(chkHotel.Checked = True, 1, 0) & "," &
                        IIf(chkDozvoljenUnosMase.Checked = True, 1, 0) & "," &
                        IIf(chkDnevnaPonuda.Checked = True, 1, 0) & "," &
                        IIf(chkKeub.Checked = True, 1, 0) & "," &
                        IIf(chkKeub.Checked = True, cboGrupaKeub.SelectedIndex + 1, 0) & "," &
                        IIf(chkKeub.Checked = True, cboPodgrupaKeub.SelectedIndex + 1, 0) & "," &
                        IIf(chkDozvoljenHAKPopust.Checked = True, 1, 0) & "," &
                        IIf(chkDozvoljenPopust.Checked = True, 1, 0) & "," &
                        IIf(chkPolaPola.Checked = True, 1, 0) & "," &
                        cboProizvodjac.SelectedValue & "," &
                        cboZemljaPodrijetla.SelectedValue & "," &
                        cboUvoznik.SelectedValue & "," &
                        IIf(chkOtvoreniOpis.Checked = True, 1, 0) & "," &
                        nudIDArtiklaZaZalihu.Value & "," &
                        If(cboFinTroskovi.SelectedValue Is Nothing, 0, cboFinTroskovi.SelectedValue) & "," &
                        Replace(nudMultiplikatorKolicine.Value, ",", ".") & "," &
                        IIf(chk_obavezna_registracija_medija.Checked, 1, 0) & "," &
                        nud_gantner_id.Value & ",'" &
                        nud_gantner_id_artikla_prekoracenja.Value & "'," &
                        IIf(chk_gantner_postpaid.Checked, 1, 0) & "," &
                        Convert.ToInt32(gantner_min_kol.Value) & "," &
                        Convert.ToInt32(gantner_max_kol.Value) & "," &
                        IIf(gb_grupa_konta.Visible, cbo_grupa_prihoda.SelectedValue, -1) & "," &
                        IIf(chk_dozvoljena_pansionska_prehrana.Checked, 1, 0) & ")"
                cmdLocal.CommandText = query
                cmdLocal.ExecuteNonQuery()

                ' Deleting this exact barcode first keeps a second identical row from being added.
                ' The article's other EAN rows are left untouched.
                If Len(txtSifraBarcode.Text) > 0 Then
                    'ean
                    query = "DELETE FROM EAN where IDArtikla=" & nudIDArtikla.Value & " and EAN='" & Replace(txtSifraBarcode.Text, "'", "''") & "'"
                    cmdLocal.CommandText = query
                    cmdLocal.ExecuteNonQuery()
                    query = "Insert into EAN (IDArtikla, EAN, GlavniEAN) Values (" & nudIDArtikla.Value & ",'" & Replace(txtSifraBarcode.Text, "'", "''") & "',1)"
                    cmdLocal.CommandText = query
                    cmdLocal.ExecuteNonQuery()
                End If


                ' Everything after the commit runs outside the transaction. A failure from here on
                ' is not undone by the catch block.
                myTrans.Commit()

                Dim dtEan As DataTable = New DataTable
                ' The EAN grid's data source is replaced only when rows come back.
                dtEan = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If dtEan.Rows.Count > 0 Then
                    dgEAN.DataSource = dtEan
                End If

                ' When the Orderman setting is on, every Orderman row is flagged with PotrebanInit
                ' = 1, not only rows linked to this article.
                If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                    query = "UPDATE Orderman SET PotrebanInit=1"
                    cmdLocal.CommandText = query
                    cmdLocal.ExecuteNonQuery()
                End If

                ' snimamo kalo
                For i = 0 To dgvKalo.RowCount - 1
                    'prvo brišem
                    cmdLocal.Parameters.Clear()
                    ' Each grid row is deleted and inserted again with parameters. Kalo rows that
                    ' are not in the grid stay in the table. Parameters are cleared before each
                    ' statement because AddWithValue appends to the existing collection.
                    cmdLocal.CommandText = "Delete from Kalo_Artikli where IDArtikla=@IDArtikla and IDKala = @IDKala"
                    cmdLocal.Parameters.AddWithValue("@IDArtikla", nudIDArtikla.Value)
                    cmdLocal.Parameters.AddWithValue("@IDKala", dgvKalo.Rows(i).Cells("IDKala").Value)
                    cmdLocal.ExecuteNonQuery()

                    'pa pišem
                    cmdLocal.Parameters.Clear()
                    cmdLocal.CommandText = "Insert into Kalo_Artikli (IDArtikla, IDKAla, Postotak) VALUES (@IDArtikla, @IDKala, @Postotak)"
                    cmdLocal.Parameters.AddWithValue("@IDArtikla", nudIDArtikla.Value)
                    cmdLocal.Parameters.AddWithValue("@IDKala", dgvKalo.Rows(i).Cells("IDKala").Value)
                    cmdLocal.Parameters.AddWithValue("@Postotak", dgvKalo.Rows(i).Cells("Postotak").Value)
                    cmdLocal.ExecuteNonQuery()
                    cmdLocal.Parameters.Clear()

                Next

                ' The reselect loop below matches grid rows against this label.
                lblIDArtikla.Text = nudIDArtikla.Value

                ' A failed reload exits with a message, but the article data is already committed
                ' by this point.
                Try
                    'UČITAVANJE PODATAKA U GRID
                    NapuniGrid(cboSortVrstaArtikla.SelectedIndex - 1, txtInput.Text, cboSortOdjeli.SelectedValue)
                Catch ex As Exception
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(3478, "Greška kod učitavanja artikala iz baze.") & vbNewLine & ex.Message, ml_string(544, "Artikli"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                Try
                    ' Selects the saved row and scrolls so that it appears three rows below the
                    ' top, for example row 10 shows from row 7 and row 2 shows from row 0. Any
                    ' exception is ignored, so a failed reselect never hides a successful save.
                    If dgvArtikliUgo.RowCount > 0 And IsNumeric(lblIDArtikla.Text) = True Then
                        For j = 0 To dgvArtikliUgo.RowCount - 1
                            If dgvArtikliUgo.Rows(j).Cells("ID").Value = lblIDArtikla.Text Then
                                dgvArtikliUgo.ClearSelection()
                                dgvArtikliUgo.Rows(j).Selected = True
                                If j >= 3 Then
                                    dgvArtikliUgo.FirstDisplayedScrollingRowIndex = j - 3
                                Else
                                    dgvArtikliUgo.FirstDisplayedScrollingRowIndex = 0
                                End If
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception
                End Try

                ' Delete and save are disabled until the user starts a new entry. Focus moves to
                ' the new-entry button.
                btnBrisi.Enabled = False
                btnSpremi.Enabled = False
                poruka_radim(True, "", "")
                Poruka(ml_string(3296, "PODACI SPREMLJENI"))
                btnNoviUnos.Enabled = True
                btnNoviUnos.Focus()

            Catch ex As Exception
                ' After a commit the transaction's Connection is Nothing, so only failures before
                ' the commit roll back. For a new article the ID goes back to 0, so the next save
                ' inserts again instead of updating a row that was never kept.
                If myTrans IsNot Nothing AndAlso myTrans.Connection IsNot Nothing Then
                    myTrans.Rollback()
                    If bNoviArtikl Then nudIDArtikla.Value = 0
                End If
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(3300, "GREŠKA - PROVJERITE PODATKE !!!") & vbNewLine & ex.Message, ml_string(3440, "Spremanje artikla"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

    End Sub


End Class
