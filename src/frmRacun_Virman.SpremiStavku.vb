' Saves one line item of a document on this form, inserting it when the line number is new and
' updating it when a row with that key already exists. The method reads the article's kind from
' Artikli and checks that a partner is chosen and that the price and quantity can be used. Three
' form controls then decide which tables receive the line: the delivery-note checkbox, the
' invoice-from-delivery-note label and the foreign-currency settings. Every write runs in one
' SqlClient transaction on the shared modSmartOffice.myConnection, so the line and all rows stored
' beside it are committed or rolled back together. For articles of kind 0 the ingredient rows
' returned by modSmartOffice.NCPLU_Sas are also written next to the line, and on update they are
' deleted and written again.
Imports ADODB
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes one item identified by id_dok and rb_stavke, which are used together as ID and
    ''' BrStavke in every statement. The money parameters are in the currency the caller priced them
    ''' in. tecaj only takes effect on the foreign-currency path, where converted amounts go to
    ''' VPRStavke and OtpremnicaS and unconverted ones to VPRStavkeValuta. mpc may be replaced
    ''' before saving. naziv_artikla is cut to 50 characters. Errors raised after the Try starts are
    ''' shown to the user rather than thrown, so a caller sees normal completion whether or not the
    ''' line was stored.
    ''' </summary>
    Private Sub spremi_stavku(ByVal id_dok As Long, ByVal id_artikla As Long, ByVal rb_stavke As Integer, ByVal mpc As Decimal, ByVal vpc As Decimal, ByVal kolicina As Decimal, ByVal nc As Decimal, ByVal tecaj As Decimal, ByVal fakturna As Decimal, ByVal rabat_posto As Decimal, ByVal rabat_iznos As Decimal, ByVal marza_p As Decimal, ByVal marza_kn As Decimal, ByVal pdv_id As Decimal, ByVal pdv_stopa As Decimal, ByVal ambalaza As Decimal, ByVal ean As String, ByVal naziv_artikla As String, ByVal opis_artikla As String, ByVal jmj As String, ByVal pp_id As Integer, ByVal pp_stopa As Decimal, ByVal pp_iznos As Decimal)
        Dim i As Integer
        Dim sSQL As String
        ' Loop index over the ingredient rows of dt_Sastojci; the same variable is reused by every
        ' ingredient loop in the method.
        Dim i_Rows As Integer
        ' Article kind read from Artikli.Vrsta. The method only tests it against 0, 9 and 96: 0
        ' turns on ingredient handling, and 9 or 96 make a zero MPC an error instead of a value to
        ' fill in.
        Dim KMJ As Integer
        ' One command object carries every statement. Its CommandText is overwritten before each
        ' ExecuteNonQuery, and it is bound to the transaction once that has started, so no
        ' statement here runs outside the transaction.
        Dim cmdTmp As New SqlClient.SqlCommand("", modSmartOffice.myConnection)
        ' Result of the existence query. Whether it has rows is the single switch between the
        ' insert branch and the update branch for all tables written.
        Dim dtExist As DataTable
        ' Left as Nothing until BeginTransaction succeeds, which lets the Catch block tell whether
        ' there is anything to roll back.
        Dim sqlTran As SqlClient.SqlTransaction
        ' results holds the Vrsta lookup, and dt_Sastojci holds the ingredient list for kind-0
        ' articles or stays Nothing.
        Dim results, dt_Sastojci, dt_Sastojci_Racun As DataTable
        'Kategorija -> 0-obicni racun , 9-nabava , 11-knjizno odobrenje , 16-sirovine , 96-virmanski racun, 99-prodajno mjesta  , 77-Napojnice , 25-kartica otvorene stavke(neplacnje racuna) , 30-kartica dogovora => slijep unos SASTOJCI 

        KMJ = 0

        'Provjera postojanja artikla
        results = modSmartOffice.SelectResult("Select Vrsta from Artikli where ID=" & id_artikla, Nothing, True)
        ' An article ID with no matching Artikli row stops the save here, before any table is
        ' touched.
        If results.Rows.Count > 0 Then
            ' Vrsta is converted implicitly to Integer. Because this runs before the Try block, a
            ' conversion error (for example on a NULL kind) propagates to the caller instead of
            ' reaching the message box in the Catch.
            KMJ = results.Rows(0).Item("Vrsta")
        Else
            ' Warns that the article does not exist and leaves without opening a transaction, so
            ' nothing is written for this line.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5524, "ARTIKL NE POSTOJI!"), "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End If

        'Provjera da li je odabran partner
        If Me.nudIDPartner.Value = 0 Then
            ' A partner ID of zero counts as no partner, and the line is refused with the text
            ' from ml_string(3341, ...).
            Poruka(ml_string(3341, "ODABERITE PARTNERA"))
            ' Lets pending window messages be processed before focus moves back to the partner
            ' field.
            System.Windows.Forms.Application.DoEvents()
            ' Puts the cursor on the partner field so the user can choose one and save again.
            Me.nudIDPartner.Focus()
            ' Returns before the price and quantity checks, so the partner is always checked
            ' first.
            Exit Sub
        End If

        ' Kinds other than 9 and 96 accept a missing retail price and derive it from the wholesale
        ' price plus the form's VAT amount. For example, vpc 80 with nudIznosPDV at 20 stores mpc
        ' 100. The VAT amount comes from the form, not from this line's own pdv_stopa. For kinds 9
        ' and 96 a zero MPC is rejected instead.
        If KMJ <> 9 And KMJ <> 96 Then
            'Kolicinska kalkulacija
            If mpc = 0 Then mpc = vpc + Me.nudIznosPDV.Value
        Else
            ' For kinds 9 and 96 the retail price must be supplied by the caller; zero is never
            ' replaced here.
            If mpc = 0 Then
                'Provjera da li je MPC =0
                Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
                ' Sends the user back to the EAN field to enter the line again with a price.
                Me.txtEAN.Focus()
                Exit Sub
            End If
        End If

        ' A zero quantity is refused for every kind. Negative quantities pass this check and are
        ' saved as given.
        If kolicina = 0 Then
            'Provjera da li je kolicina =0
            Poruka(ml_string(4546, "KOLIČINA NE MOŽE BITI NULA"))
            ' Returns focus to EAN, as the MPC check does, so the user re-enters the line.
            Me.txtEAN.Focus()
            Exit Sub
        End If

        ' Everything from here on, including the existence query and the ingredient lookup, is
        ' covered by the Catch. A failure shows a message and rolls back whatever statements
        ' already ran in the transaction.
        Try
            ' Three modes decide the target tables. In delivery-note mode (checkbox on) only
            ' OtpremnicaS and OtpremnicaN are written. Otherwise a label text of "0" means a
            ' normal invoice that also mirrors into the delivery note, and any other label text
            ' means an invoice built from a delivery note, which writes only the invoice tables.
            If Me.chkOtpremnica.Checked = False Then
                ' The label is compared as text, so only the exact string "0" selects the
                ' mirroring path.
                If Me.lblFakturaIzOtpremnice.Text = "0" Then
                    'Provjera postojanja stavke
                    sSQL = "Select * from VPRStavke where ID=" & id_dok & " and BrStavke=" & rb_stavke
                    ' The insert-or-update choice for this mode rests on VPRStavke alone.
                    ' OtpremnicaS and VPRStavkeValuta are written or updated alongside without
                    ' their own existence check.
                    dtExist = modSmartOffice.SelectResult(sSQL, Nothing, True)

                    sSQL = "Select * from OtpremnicaS where ID=" & Me.nudIDOtpremnice.Value & " and BrStavke=" & rb_stavke
                    dt_Sastojci_Racun = modSmartOffice.SelectResult(sSQL, Nothing, True)
                Else
                    'Provjera postojanja stavke
                    sSQL = "Select * from VPRStavke where ID=" & id_dok & " and BrStavke=" & rb_stavke
                    ' In invoice-from-delivery-note mode only VPRStavke is checked and later
                    ' written, so existing delivery-note rows are left as they are.
                    dtExist = modSmartOffice.SelectResult(sSQL, Nothing, True)
                End If
            Else
                'Provjera postojanja stavke
                sSQL = "Select * from OtpremnicaS where ID=" & id_dok & " and BrStavke=" & rb_stavke
                ' In delivery-note mode id_dok is used directly as the OtpremnicaS ID, and that
                ' table's rows decide insert or update.
                dtExist = modSmartOffice.SelectResult(sSQL, Nothing, True)
            End If

            ' Reset to Nothing so that, for any kind other than 0, every IsNothing check below
            ' skips the ingredient loops.
            dt_Sastojci = Nothing
            ' Only kind-0 articles have ingredients looked up. The lookup uses the selected
            ' location from cboMT and the document date, so the same article can produce different
            ' rows on different dates or locations.
            If KMJ = 0 Then
                'traze se sastojci
                dt_Sastojci = modSmartOffice.NCPLU_Sas(Me.cboMT.SelectedValue, Me.dtpDatum.Value, id_artikla)

            End If

            ' The transaction begins after all reads, so the existence and ingredient queries run
            ' outside it. Every write that follows shares it and is committed together at the end.
            sqlTran = modSmartOffice.myConnection.BeginTransaction
            ' Binds the reused command to the transaction before its first write. Without this,
            ' SqlClient refuses to run commands on a connection with an open transaction.
            cmdTmp.Transaction = sqlTran

            'ubaci u VPRStavke
            If dtExist.Rows.Count = 0 Then

                ' The insert branch repeats the three modes chosen during the existence check, so
                ' the table written always matches the table that was checked.
                If Me.chkOtpremnica.Checked = False Then
                    ' Normal invoice: the line goes to VPRStavke and is mirrored into OtpremnicaS
                    ' under the delivery-note ID shown in nudIDOtpremnice.
                    If Me.lblFakturaIzOtpremnice.Text = "0" Then
                        'ubaci u VPSRStavke
                        If Me.chkDevizni.Checked = True And Me.cboValuta.SelectedIndex <> 0 And mDevizniRac_Devize = True Then
                            'ubaci u devizni
                            sSQL = "Insert into VPRStavke(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                                  & id_dok & "," _
                                  & rb_stavke & "," _
                                  & id_artikla & "," _
                                  & Replace(kolicina, ",", ".") & "," _
                                  & Replace(nc * tecaj, ",", ".") & "," _
                                  & Replace(fakturna * tecaj, ",", ".") & "," _
                                  & Replace(rabat_posto, ",", ".") & "," _
                                  & Replace(rabat_iznos * tecaj, ",", ".") & "," _
                                  & Replace(marza_p, ",", ".") & "," _
                                  & Replace(marza_kn * tecaj, ",", ".") & "," _
                                  & pdv_id & "," _
                                  & Replace(pdv_stopa, ",", ".") & "," _
                                  & Replace(((vpc - rabat_iznos) * pdv_stopa / 100) * tecaj, ",", ".") & "," _
                                  & Replace(ambalaza * tecaj, ",", ".") & "," _
                                  & Replace(mpc * tecaj, ",", ".") & "," _
                                  & Replace(vpc * tecaj, ",", ".") & ",'" _
                                  & Replace(ean, "'", "''") & "','" _
                                  & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                                  & Replace(opis_artikla, "'", "''") & "','" _
                                  & Replace(jmj, "'", "''") & "'," _
                                  & pp_id & "," _
                                  & Replace(pp_stopa, ",", ".") & "," _
                                  & Replace(pp_iznos, ",", ".") & ")"
                            ' Foreign-currency invoice row. Every money amount is multiplied by
                            ' tecaj, while quantity, discount and margin percentages, VAT rate and
                            ' IDs are stored unchanged. PDVIznos is computed as (vpc -
                            ' rabat_iznos) * pdv_stopa / 100 and then converted. For example, vpc
                            ' 100, rabat_iznos 10, pdv_stopa 25 and tecaj 7.5 give 22.5 and then
                            ' 168.75. Each Decimal becomes text in the current culture, and
                            ' Replace turns a decimal comma into the point SQL needs. Single
                            ' quotes in text fields are doubled so they stay inside the SQL string
                            ' literals.
                            cmdTmp.CommandText = sSQL
                            ' Inserts the converted invoice row. A key clash or type error here
                            ' jumps to the Catch and undoes the transaction.
                            cmdTmp.ExecuteNonQuery()
                            'ubaci u VPRValuta
                            sSQL = "Insert into VPRStavkeValuta(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                                  & id_dok & "," _
                                  & rb_stavke & "," _
                                  & id_artikla & "," _
                                  & Replace(kolicina, ",", ".") & "," _
                                  & Replace(nc, ",", ".") & "," _
                                  & Replace(fakturna, ",", ".") & "," _
                                  & Replace(rabat_posto, ",", ".") & "," _
                                  & Replace(rabat_iznos, ",", ".") & "," _
                                  & Replace(marza_p, ",", ".") & "," _
                                  & Replace(marza_kn, ",", ".") & "," _
                                  & pdv_id & "," _
                                  & Replace(pdv_stopa, ",", ".") & "," _
                                  & Replace(((vpc - rabat_iznos) * pdv_stopa / 100), ",", ".") & "," _
                                  & Replace(ambalaza, ",", ".") & "," _
                                  & Replace(mpc, ",", ".") & "," _
                                  & Replace(vpc, ",", ".") & ",'" _
                                  & Replace(ean, "'", "''") & "','" _
                                  & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                                  & Replace(opis_artikla, "'", "''") & "','" _
                                  & Replace(jmj, "'", "''") & "'," _
                                  & pp_id & "," _
                                  & Replace(pp_stopa, ",", ".") & "," _
                                  & Replace(pp_iznos, ",", ".") & ")"
                            ' Stores the same line under the same ID and BrStavke with the
                            ' original, unconverted amounts. The invoice table keeps converted
                            ' values and this table keeps the values as the caller supplied them.
                            ' The VAT amount uses the same formula without tecaj, so the earlier
                            ' example gives 22.5 here.
                            cmdTmp.CommandText = sSQL
                            ' Runs inside the same transaction, so the converted row and the
                            ' unconverted row are stored together or not at all.
                            cmdTmp.ExecuteNonQuery()
                            'ubaci u OtpremnicaS
                            sSQL = "Insert into OtpremnicaS(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                                  & Me.nudIDOtpremnice.Value & "," _
                                  & rb_stavke & "," _
                                  & id_artikla & "," _
                                  & Replace(kolicina, ",", ".") & "," _
                                  & Replace(nc * tecaj, ",", ".") & "," _
                                  & Replace(fakturna * tecaj, ",", ".") & "," _
                                  & Replace(rabat_posto, ",", ".") & "," _
                                  & Replace(rabat_iznos * tecaj, ",", ".") & "," _
                                  & Replace(marza_p, ",", ".") & "," _
                                  & Replace(marza_kn * tecaj, ",", ".") & "," _
                                  & pdv_id & "," _
                                  & Replace(pdv_stopa, ",", ".") & "," _
                                  & Replace(((vpc - rabat_iznos) * pdv_stopa / 100) * tecaj, ",", ".") & "," _
                                  & Replace(ambalaza * tecaj, ",", ".") & "," _
                                  & Replace(mpc * tecaj, ",", ".") & "," _
                                  & Replace(vpc * tecaj, ",", ".") & ",'" _
                                  & Replace(ean, "'", "''") & "','" _
                                  & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                                  & Replace(opis_artikla, "'", "''") & "','" _
                                  & Replace(jmj, "'", "''") & "'," _
                                  & pp_id & "," _
                                  & Replace(pp_stopa, ",", ".") & "," _
                                  & Replace(pp_iznos, ",", ".") & ")"
                            ' Mirrors the converted line into the delivery note whose ID is in
                            ' nudIDOtpremnice, using the same line number as the invoice. The
                            ' invoice item and the delivery-note item therefore share a BrStavke
                            ' value.
                            cmdTmp.CommandText = sSQL
                            ' Inserts the mirrored delivery-note row with the same tecaj-converted
                            ' amounts as VPRStavke.
                            cmdTmp.ExecuteNonQuery()
                            'ubaci u VPRNorm
                            If KMJ = 0 Then
                                'MT 
                                If Not IsNothing(dt_Sastojci) Then
                                    ' Writes each ingredient once to the invoice norm table and
                                    ' once to the delivery-note norm table. An empty ingredient
                                    ' list writes nothing, and a Nothing list skips the loop
                                    ' entirely.
                                    For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                        ' Each ingredient row records the line quantity, the
                                        ' article, the ingredient ID, its net and gross norms, its
                                        ' cost price and its name. The norms and cost price come
                                        ' straight from NCPLU_Sas and are neither scaled by the
                                        ' quantity nor converted by tecaj.
                                        sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & id_dok & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the VPRNorm insert for the current ingredient
                                        ' within the line's transaction.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                        'ubaci u OtpremnicaN
                                        sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & Me.nudIDOtpremnice.Value & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the OtpremnicaN insert. It is keyed by the
                                        ' delivery-note ID from nudIDOtpremnice and the same line
                                        ' number, so it matches the OtpremnicaS row written above.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                    Next i_Rows
                                End If
                            End If
                        Else
                            'ubaci u VPSRStavke
                            'ubaci u VPRStavke
                            sSQL = "Insert into VPRStavke(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                                  & id_dok & "," _
                                  & rb_stavke & "," _
                                  & id_artikla & "," _
                                  & Replace(kolicina, ",", ".") & "," _
                                  & Replace(nc, ",", ".") & "," _
                                  & Replace(fakturna, ",", ".") & "," _
                                  & Replace(rabat_posto, ",", ".") & "," _
                                  & Replace(rabat_iznos, ",", ".") & "," _
                                  & Replace(marza_p, ",", ".") & "," _
                                  & Replace(marza_kn, ",", ".") & "," _
                                  & pdv_id & "," _
                                  & Replace(pdv_stopa, ",", ".") & "," _
                                  & Replace(((vpc - rabat_iznos) * pdv_stopa / 100), ",", ".") & "," _
                                  & Replace(ambalaza, ",", ".") & "," _
                                  & Replace(mpc, ",", ".") & "," _
                                  & Replace(vpc, ",", ".") & ",'" _
                                  & Replace(ean, "'", "''") & "','" _
                                  & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                                  & Replace(opis_artikla, "'", "''") & "','" _
                                  & Replace(jmj, "'", "''") & "'," _
                                  & pp_id & "," _
                                  & Replace(pp_stopa, ",", ".") & "," _
                                  & Replace(pp_iznos, ",", ".") & ")"
                            ' Domestic invoice row: the same columns as the foreign-currency case
                            ' but with every amount as given. PDVIznos is still (vpc -
                            ' rabat_iznos) * pdv_stopa / 100, so vpc 50, rabat_iznos 0 and
                            ' pdv_stopa 13 store 6.5.
                            cmdTmp.CommandText = sSQL
                            ' Inserts the invoice row; any database error from here on rolls back
                            ' the whole line.
                            cmdTmp.ExecuteNonQuery()
                            'ubaci u OtpremnicaS
                            sSQL = "Insert into OtpremnicaS(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                                  & Me.nudIDOtpremnice.Value & "," _
                                  & rb_stavke & "," _
                                  & id_artikla & "," _
                                  & Replace(kolicina, ",", ".") & "," _
                                  & Replace(nc, ",", ".") & "," _
                                  & Replace(fakturna, ",", ".") & "," _
                                  & Replace(rabat_posto, ",", ".") & "," _
                                  & Replace(rabat_iznos, ",", ".") & "," _
                                  & Replace(marza_p, ",", ".") & "," _
                                  & Replace(marza_kn, ",", ".") & "," _
                                  & pdv_id & "," _
                                  & Replace(pdv_stopa, ",", ".") & "," _
                                  & Replace(((vpc - rabat_iznos) * pdv_stopa / 100), ",", ".") & "," _
                                  & Replace(ambalaza, ",", ".") & "," _
                                  & Replace(mpc, ",", ".") & "," _
                                  & Replace(vpc, ",", ".") & ",'" _
                                  & Replace(ean, "'", "''") & "','" _
                                  & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                                  & Replace(opis_artikla, "'", "''") & "','" _
                                  & Replace(jmj, "'", "''") & "'," _
                                  & pp_id & "," _
                                  & Replace(pp_stopa, ",", ".") & "," _
                                  & Replace(pp_iznos, ",", ".") & ")"
                            ' Mirrors the unconverted line into the delivery note shown in
                            ' nudIDOtpremnice under the same line number.
                            cmdTmp.CommandText = sSQL
                            ' Inserts the delivery-note copy of the line with the same unconverted
                            ' amounts as VPRStavke.
                            cmdTmp.ExecuteNonQuery()

                            ' Ingredient rows are written only for kind-0 articles, the only kind
                            ' for which dt_Sastojci was loaded.
                            If KMJ = 0 Then
                                'MT 
                                If Not IsNothing(dt_Sastojci) Then
                                    ' One VPRNorm row and one OtpremnicaN row per ingredient, in
                                    ' the order NCPLU_Sas returned them.
                                    For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                        'ubaci u VPRNorm
                                        sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & id_dok & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the invoice-side ingredient insert for the
                                        ' current row.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                        'ubaci u OtpremnicaN
                                        sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & Me.nudIDOtpremnice.Value & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the delivery-note-side ingredient insert, keyed
                                        ' to the delivery note in nudIDOtpremnice.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                    Next i_Rows
                                End If
                            End If
                        End If
                    Else

                        'ubaci u VPRStavke
                        sSQL = "Insert into VPRStavke(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                              & id_dok & "," _
                              & rb_stavke & "," _
                              & id_artikla & "," _
                              & Replace(kolicina, ",", ".") & "," _
                              & Replace(nc, ",", ".") & "," _
                              & Replace(fakturna, ",", ".") & "," _
                              & Replace(rabat_posto, ",", ".") & "," _
                              & Replace(rabat_iznos, ",", ".") & "," _
                              & Replace(marza_p, ",", ".") & "," _
                              & Replace(marza_kn, ",", ".") & "," _
                              & pdv_id & "," _
                              & Replace(pdv_stopa, ",", ".") & "," _
                              & Replace(((vpc - rabat_iznos) * pdv_stopa / 100), ",", ".") & "," _
                              & Replace(ambalaza, ",", ".") & "," _
                              & Replace(mpc, ",", ".") & "," _
                              & Replace(vpc, ",", ".") & ",'" _
                              & Replace(ean, "'", "''") & "','" _
                              & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                              & Replace(opis_artikla, "'", "''") & "','" _
                              & Replace(jmj, "'", "''") & "'," _
                              & pp_id & "," _
                              & Replace(pp_stopa, ",", ".") & "," _
                              & Replace(pp_iznos, ",", ".") & ")"
                        ' Invoice built from a delivery note: the line goes into VPRStavke only,
                        ' and the delivery-note tables are not touched. The foreign-currency
                        ' setting is not consulted on this path, so amounts are stored as given.
                        cmdTmp.CommandText = sSQL
                        ' Inserts the single invoice row for this mode.
                        cmdTmp.ExecuteNonQuery()

                        ' Kind-0 articles still get their ingredients recorded on the invoice
                        ' side.
                        If KMJ = 0 Then
                            'MT 
                            If Not IsNothing(dt_Sastojci) Then
                                ' Only VPRNorm is written here, matching the fact that no
                                ' OtpremnicaS row was written for this mode.
                                For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                    'ubaci u VPRNorm
                                    sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                           & id_dok & "," _
                                           & rb_stavke & "," _
                                           & Replace(kolicina, ",", ".") & "," _
                                           & id_artikla & "," _
                                           & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                    cmdTmp.CommandText = sSQL
                                    cmdTmp.ExecuteNonQuery()
                                Next i_Rows
                            End If

                        End If

                    End If

                Else
                    'ubaci u OtpremnicaS

                    sSQL = "Insert into OtpremnicaS(ID,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ,PPID,PPStopa,PPIznos) VALUES (" _
                           & id_dok & "," _
                           & rb_stavke & "," _
                           & id_artikla & "," _
                           & Replace(kolicina, ",", ".") & "," _
                           & Replace(nc, ",", ".") & "," _
                           & Replace(fakturna, ",", ".") & "," _
                           & Replace(rabat_posto, ",", ".") & "," _
                           & Replace(rabat_iznos, ",", ".") & "," _
                           & Replace(marza_p, ",", ".") & "," _
                           & Replace(marza_kn, ",", ".") & "," _
                           & pdv_id & "," _
                           & Replace(pdv_stopa, ",", ".") & "," _
                           & Replace(((vpc - rabat_iznos) * pdv_stopa / 100), ",", ".") & "," _
                           & Replace(ambalaza, ",", ".") & "," _
                           & Replace(mpc, ",", ".") & "," _
                           & Replace(vpc, ",", ".") & ",'" _
                           & Replace(ean, "'", "''") & "','" _
                           & Replace(Mid(naziv_artikla, 1, 50), "'", "''") & "','" _
                           & Replace(opis_artikla, "'", "''") & "','" _
                           & Replace(jmj, "'", "''") & "'," _
                           & pp_id & "," _
                           & Replace(pp_stopa, ",", ".") & "," _
                           & Replace(pp_iznos, ",", ".") & ")"
                    ' Delivery-note mode: id_dok is the delivery-note ID, and the line is stored
                    ' only in OtpremnicaS with unconverted amounts.
                    cmdTmp.CommandText = sSQL
                    ' Inserts the delivery-note line; no invoice table is written in this mode.
                    cmdTmp.ExecuteNonQuery()

                    ' Kind-0 ingredients are recorded against the delivery note only.
                    If KMJ = 0 Then
                        'MT 
                        If Not IsNothing(dt_Sastojci) Then
                            ' One OtpremnicaN row per ingredient, keyed by id_dok and the line
                            ' number to match the OtpremnicaS row just inserted.
                            For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                'ubaci u OtpremnicaN
                                sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                           & id_dok & "," _
                           & rb_stavke & "," _
                           & Replace(kolicina, ",", ".") & "," _
                           & id_artikla & "," _
                           & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                ' Executes the ingredient insert for the current row inside the
                                ' transaction.
                                cmdTmp.CommandText = sSQL
                                cmdTmp.ExecuteNonQuery()
                            Next i_Rows
                        End If

                    End If

                End If

            Else
                'Update

                'update VPRStavke
                If Me.chkOtpremnica.Checked = False Then
                    ' The update branch follows the same mode split as the insert branch, so each
                    ' table is updated in the same situations in which it would have been
                    ' inserted.
                    If Me.lblFakturaIzOtpremnice.Text = "0" Then
                        ' Foreign-currency update: the same conditions as the insert, so all three
                        ' values must still hold for converted amounts to be written again.
                        If Me.chkDevizni.Checked = True And Me.cboValuta.SelectedIndex <> 0 And mDevizniRac_Devize = True Then
                            'u devizni
                            sSQL = "Update VPRStavke SET  IDArtikla=" & id_artikla _
                                          & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                          & ",NC=" & Replace(nc * tecaj, ",", ".") _
                                          & ",FakturnaCijena=" & Replace(fakturna * tecaj, ",", ".") _
                                          & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                          & ",RabatIznos=" & Replace(rabat_iznos * tecaj, ",", ".") _
                                          & ",Marza=" & Replace(marza_p, ",", ".") _
                                          & ",MarzaIznos=" & Replace(marza_kn * tecaj, ",", ".") _
                                          & ",PDVID=" & pdv_id _
                                          & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                          & ",PDVIznos=" & Replace(((vpc - rabat_iznos) * pdv_stopa / 100) * tecaj, ",", ".") _
                                          & ",MPC=" & Replace(mpc * tecaj, ",", ".") _
                                          & ",Ambalaza=" & Replace(ambalaza * tecaj, ",", ".") _
                                          & ",VPC=" & Replace(vpc * tecaj, ",", ".") _
                                          & ",EAN='" & Replace(ean, "'", "''") _
                                          & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                          & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                          & "', JMJ='" & Replace(jmj, "'", "''") _
                                          & "', PPID=" & pp_id _
                                          & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                          & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                          & " WHERE ID=" & id_dok & " AND BrStavke=" & rb_stavke
                            ' Overwrites every stored column of the existing invoice line,
                            ' including the article ID, with values converted by tecaj. The key
                            ' (ID and BrStavke) stays fixed. ExecuteNonQuery's row count is not
                            ' checked, so an update that matches nothing goes unnoticed.
                            cmdTmp.CommandText = sSQL
                            ' Runs the converted invoice update inside the transaction.
                            cmdTmp.ExecuteNonQuery()
                            'update u VPRValuta

                            sSQL = "Update VPRStavkeValuta SET  IDArtikla=" & id_artikla _
                                         & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                         & ",NC=" & Replace(nc, ",", ".") _
                                         & ",FakturnaCijena=" & Replace(fakturna, ",", ".") _
                                         & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                         & ",RabatIznos=" & Replace(rabat_iznos, ",", ".") _
                                         & ",Marza=" & Replace(marza_p, ",", ".") _
                                         & ",MarzaIznos=" & Replace(marza_kn, ",", ".") _
                                         & ",PDVID=" & pdv_id _
                                         & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                         & ",PDVIznos=" & Replace((vpc - rabat_iznos) * pdv_stopa / 100, ",", ".") _
                                         & ",MPC=" & Replace(mpc, ",", ".") _
                                         & ",Ambalaza=" & Replace(ambalaza, ",", ".") _
                                         & ",VPC=" & Replace(vpc, ",", ".") _
                                         & ",EAN='" & Replace(ean, "'", "''") _
                                         & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                         & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                         & "', JMJ='" & Replace(jmj, "'", "''") _
                                         & "', PPID=" & pp_id _
                                         & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                         & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                         & " WHERE ID=" & id_dok & " AND BrStavke=" & rb_stavke
                            ' Refreshes the unconverted copy of the line. If no VPRStavkeValuta
                            ' row exists for this key, the statement updates zero rows without
                            ' raising an error.
                            cmdTmp.CommandText = sSQL
                            ' Runs the unconverted-amounts update under the same transaction as
                            ' the invoice update.
                            cmdTmp.ExecuteNonQuery()
                            'update u OtpremnicaS
                            sSQL = "Update OtpremnicaS SET  IDArtikla=" & id_artikla _
                                        & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                        & ",NC=" & Replace(nc * tecaj, ",", ".") _
                                        & ",FakturnaCijena=" & Replace(fakturna * tecaj, ",", ".") _
                                        & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                        & ",RabatIznos=" & Replace(rabat_iznos * tecaj, ",", ".") _
                                        & ",Marza=" & Replace(marza_p, ",", ".") _
                                        & ",MarzaIznos=" & Replace(marza_kn * tecaj, ",", ".") _
                                        & ",PDVID=" & pdv_id _
                                        & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                        & ",PDVIznos=" & Replace(((vpc - rabat_iznos) * pdv_stopa / 100) * tecaj, ",", ".") _
                                        & ",MPC=" & Replace(mpc * tecaj, ",", ".") _
                                        & ",Ambalaza=" & Replace(ambalaza * tecaj, ",", ".") _
                                        & ",VPC=" & Replace(vpc * tecaj, ",", ".") _
                                        & ",EAN='" & Replace(ean, "'", "''") _
                                        & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                        & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                        & "', JMJ='" & Replace(jmj, "'", "''") _
                                        & "', PPID=" & pp_id _
                                        & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                        & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                        & " WHERE ID=" & Me.nudIDOtpremnice.Value & " AND BrStavke=" & rb_stavke
                            ' Updates the mirrored delivery-note line under the ID in
                            ' nudIDOtpremnice with the same converted amounts as the invoice.
                            cmdTmp.CommandText = sSQL
                            cmdTmp.ExecuteNonQuery()

                            ' Ingredient rows are replaced rather than edited: existing rows are
                            ' deleted and the current ingredient list is inserted again, which
                            ' also picks up norm changes for the date and location.
                            If KMJ = 0 Then
                                ' Two DELETE statements are sent as one batch, separated by a
                                ' semicolon. Each removes the ingredient rows for this document,
                                ' line number and article, one on the invoice side and one on the
                                ' delivery-note side.
                                sSQL = "DELETE FROM VPRNorm where ID=" & id_dok & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla & "; DELETE FROM OtpremnicaN where ID=" & Me.nudIDOtpremnice.Value & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla
                                cmdTmp.CommandText = sSQL
                                ' Runs both deletes in one call. They take part in the
                                ' transaction, so a later failure restores the deleted rows.
                                cmdTmp.ExecuteNonQuery()
                                ' When the lookup returned Nothing nothing is reinserted. The
                                ' deletes above still ran, so the line is left with no ingredient
                                ' rows.
                                If Not IsNothing(dt_Sastojci) Then
                                    ' Reinserts each current ingredient into both norm tables, so
                                    ' the stored rows match the list from NCPLU_Sas.
                                    For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                        sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & id_dok & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the VPRNorm reinsert for the current
                                        ' ingredient.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                        'ubaci u OtpremnicaN
                                        sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                               & Me.nudIDOtpremnice.Value & "," _
                               & rb_stavke & "," _
                               & Replace(kolicina, ",", ".") & "," _
                               & id_artikla & "," _
                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the OtpremnicaN reinsert under the
                                        ' delivery-note ID in nudIDOtpremnice.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                    Next i_Rows
                                End If
                            End If

                        Else
                            'u bazi

                            sSQL = "Update VPRStavke SET  IDArtikla=" & id_artikla _
                                         & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                         & ",NC=" & Replace(nc, ",", ".") _
                                         & ",FakturnaCijena=" & Replace(fakturna, ",", ".") _
                                         & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                         & ",RabatIznos=" & Replace(rabat_iznos, ",", ".") _
                                         & ",Marza=" & Replace(marza_p, ",", ".") _
                                         & ",MarzaIznos=" & Replace(marza_kn, ",", ".") _
                                         & ",PDVID=" & pdv_id _
                                         & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                         & ",PDVIznos=" & Replace((vpc - rabat_iznos) * pdv_stopa / 100, ",", ".") _
                                         & ",MPC=" & Replace(mpc, ",", ".") _
                                         & ",Ambalaza=" & Replace(ambalaza, ",", ".") _
                                         & ",VPC=" & Replace(vpc, ",", ".") _
                                         & ",EAN='" & Replace(ean, "'", "''") _
                                         & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                         & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                         & "', JMJ='" & Replace(jmj, "'", "''") _
                                         & "', PPID=" & pp_id _
                                         & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                         & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                         & " WHERE ID=" & id_dok & " AND BrStavke=" & rb_stavke
                            ' Domestic update of the invoice line: all columns overwritten with
                            ' unconverted values. PDVIznos is recomputed from the new vpc,
                            ' discount and rate rather than kept from the stored row.
                            cmdTmp.CommandText = sSQL
                            ' Runs the invoice update inside the transaction.
                            cmdTmp.ExecuteNonQuery()
                            'update u OtpremnicaS
                            sSQL = "Update OtpremnicaS SET  IDArtikla=" & id_artikla _
                                                           & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                                           & ",NC=" & Replace(nc, ",", ".") _
                                                           & ",FakturnaCijena=" & Replace(fakturna, ",", ".") _
                                                           & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                                           & ",RabatIznos=" & Replace(rabat_iznos, ",", ".") _
                                                           & ",Marza=" & Replace(marza_p, ",", ".") _
                                                           & ",MarzaIznos=" & Replace(marza_kn, ",", ".") _
                                                           & ",PDVID=" & pdv_id _
                                                           & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                                           & ",PDVIznos=" & Replace((vpc - rabat_iznos) * pdv_stopa / 100, ",", ".") _
                                                           & ",MPC=" & Replace(mpc, ",", ".") _
                                                           & ",Ambalaza=" & Replace(ambalaza, ",", ".") _
                                                           & ",VPC=" & Replace(vpc, ",", ".") _
                                                           & ",EAN='" & Replace(ean, "'", "''") _
                                                           & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                                           & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                                           & "', JMJ='" & Replace(jmj, "'", "''") _
                                                           & "', PPID=" & pp_id _
                                                           & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                                           & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                                           & " WHERE ID=" & Me.nudIDOtpremnice.Value & " AND BrStavke=" & rb_stavke
                            ' Updates the delivery-note copy of the line so it keeps matching the
                            ' invoice after the edit.
                            cmdTmp.CommandText = sSQL
                            ' Runs the delivery-note update inside the transaction.
                            cmdTmp.ExecuteNonQuery()

                            ' Kind-0 articles have their ingredient rows rebuilt on both the
                            ' invoice and the delivery-note side.
                            If KMJ = 0 Then
                                ' Clears the existing ingredient rows for this line in both norm
                                ' tables before the fresh list is written, so rows are not
                                ' duplicated.
                                sSQL = "DELETE FROM VPRNorm where ID=" & id_dok & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla & "; DELETE FROM OtpremnicaN where ID=" & Me.nudIDOtpremnice.Value & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla
                                cmdTmp.CommandText = sSQL
                                ' Executes the batched deletes within the transaction.
                                cmdTmp.ExecuteNonQuery()
                                ' When no list was loaded, the line keeps no ingredient rows after
                                ' the deletes.
                                If Not IsNothing(dt_Sastojci) Then
                                    ' Writes each ingredient again to both tables.
                                    For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                        sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & id_dok & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the VPRNorm reinsert for the current
                                        ' ingredient.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                        'ubaci u OtpremnicaN
                                        sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                               & Me.nudIDOtpremnice.Value & "," _
                                               & rb_stavke & "," _
                                               & Replace(kolicina, ",", ".") & "," _
                                               & id_artikla & "," _
                                               & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                               & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                        ' Executes the OtpremnicaN reinsert for the current
                                        ' ingredient.
                                        cmdTmp.CommandText = sSQL
                                        cmdTmp.ExecuteNonQuery()
                                    Next i_Rows
                                End If
                            End If
                        End If
                    Else
                        'u bazi


                        sSQL = "Update VPRStavke SET  IDArtikla=" & id_artikla _
                                     & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                     & ",NC=" & Replace(nc, ",", ".") _
                                     & ",FakturnaCijena=" & Replace(fakturna, ",", ".") _
                                     & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                     & ",RabatIznos=" & Replace(rabat_iznos, ",", ".") _
                                     & ",Marza=" & Replace(marza_p, ",", ".") _
                                     & ",MarzaIznos=" & Replace(marza_kn, ",", ".") _
                                     & ",PDVID=" & pdv_id _
                                     & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                     & ",PDVIznos=" & Replace((vpc - rabat_iznos) * pdv_stopa / 100, ",", ".") _
                                     & ",MPC=" & Replace(mpc, ",", ".") _
                                     & ",Ambalaza=" & Replace(ambalaza, ",", ".") _
                                     & ",VPC=" & Replace(vpc, ",", ".") _
                                     & ",EAN='" & Replace(ean, "'", "''") _
                                     & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                     & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                     & "', JMJ='" & Replace(jmj, "'", "''") _
                                     & "', PPID=" & pp_id _
                                     & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                     & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                     & " WHERE ID=" & id_dok & " AND BrStavke=" & rb_stavke
                        ' Invoice-from-delivery-note update: only VPRStavke changes. The
                        ' delivery-note rows are left as they were, matching the insert path for
                        ' this mode.
                        cmdTmp.CommandText = sSQL
                        cmdTmp.ExecuteNonQuery()

                        ' Ingredients are rebuilt on the invoice side only.
                        If KMJ = 0 Then
                            ' Deletes this line's invoice-side ingredient rows for the current
                            ' article before reinsertion.
                            sSQL = "DELETE FROM VPRNorm where ID=" & id_dok & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla
                            cmdTmp.CommandText = sSQL
                            ' Runs the delete inside the transaction so a failed reinsertion can
                            ' restore the old rows.
                            cmdTmp.ExecuteNonQuery()
                            ' With no list loaded, the line ends up with no VPRNorm rows.
                            If Not IsNothing(dt_Sastojci) Then
                                ' Reinserts each current ingredient into VPRNorm.
                                For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                    sSQL = " INSERT INTO VPRNorm (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                                           & id_dok & "," _
                                           & rb_stavke & "," _
                                           & Replace(kolicina, ",", ".") & "," _
                                           & id_artikla & "," _
                                           & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                                           & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                    ' Executes the VPRNorm insert for the current ingredient.
                                    cmdTmp.CommandText = sSQL
                                    cmdTmp.ExecuteNonQuery()
                                Next i_Rows
                            End If
                        End If
                    End If
                Else
                    'u otpremnicu
                    sSQL = "Update OtpremnicaS SET  IDArtikla=" & id_artikla _
                                                       & ",Kolicina=" & Replace(kolicina, ",", ".") _
                                                       & ",NC=" & Replace(nc, ",", ".") _
                                                       & ",FakturnaCijena=" & Replace(fakturna, ",", ".") _
                                                       & ",Rabat=" & Replace(rabat_posto, ",", ".") _
                                                       & ",RabatIznos=" & Replace(rabat_iznos, ",", ".") _
                                                       & ",Marza=" & Replace(marza_p, ",", ".") _
                                                       & ",MarzaIznos=" & Replace(marza_kn, ",", ".") _
                                                       & ",PDVID=" & pdv_id _
                                                       & ",PDVStopa=" & Replace(pdv_stopa, ",", ".") _
                                                       & ",PDVIznos=" & Replace((vpc - rabat_iznos) * pdv_stopa / 100, ",", ".") _
                                                       & ",MPC=" & Replace(mpc, ",", ".") _
                                                       & ",Ambalaza=" & Replace(ambalaza, ",", ".") _
                                                       & ",VPC=" & Replace(vpc, ",", ".") _
                                                       & ",EAN='" & Replace(ean, "'", "''") _
                                                       & "',NazivArtikla='" & Replace(Mid(naziv_artikla, 1, 50), "'", "''") _
                                                       & "',Napomena='" & Replace(opis_artikla, "'", "''") _
                                                       & "', JMJ='" & Replace(jmj, "'", "''") _
                                                       & "', PPID=" & pp_id _
                                                       & ",PPStopa=" & Replace(pp_stopa, ",", ".") _
                                                       & ",PPIznos=" & Replace(pp_iznos, ",", ".") _
                                                       & " WHERE ID=" & id_dok & " AND BrStavke=" & rb_stavke
                    ' Delivery-note update: overwrites the OtpremnicaS line keyed by id_dok and
                    ' the line number with unconverted values.
                    cmdTmp.CommandText = sSQL
                    ' Runs the delivery-note line update inside the transaction.
                    cmdTmp.ExecuteNonQuery()
                    ' For kind-0 articles the delivery-note ingredient rows are replaced with the
                    ' current list.
                    If KMJ = 0 Then
                        ' Deletes the existing OtpremnicaN rows for this line and article before
                        ' the list is written again.
                        sSQL = "DELETE FROM OtpremnicaN where ID=" & Me.nudIDOtpremnice.Value & " and BrStavke=" & rb_stavke & " and IDArtikla=" & id_artikla
                        cmdTmp.CommandText = sSQL
                        ' Executes the delete inside the transaction.
                        cmdTmp.ExecuteNonQuery()
                        'ubaci u OtpremnicaN

                        If Not IsNothing(dt_Sastojci) Then
                            ' Inserts one OtpremnicaN row per current ingredient.
                            For i_Rows = 0 To dt_Sastojci.Rows.Count - 1
                                'ubaci u OtpremnicaN
                                sSQL = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka) Values (" _
                           & Me.nudIDOtpremnice.Value & "," _
                           & rb_stavke & "," _
                           & Replace(kolicina, ",", ".") & "," _
                           & id_artikla & "," _
                           & dt_Sastojci.Rows(i_Rows).Item("idsastojka") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ"), ",", ".") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("normativ_bto"), ",", ".") & "," _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("nc_sastojka"), ",", ".") & ",'" _
                           & Replace(dt_Sastojci.Rows(i_Rows).Item("NazivSas"), "'", "''") & "')"
                                ' Executes the ingredient insert for the current row.
                                cmdTmp.CommandText = sSQL
                                cmdTmp.ExecuteNonQuery()
                            Next i_Rows
                        End If
                    End If
                End If
            End If

            ' Reached only when every statement for the line succeeded. It commits the line, its
            ' mirrored copies and its ingredient rows as one unit.
            sqlTran.Commit()
        Catch ex As Exception

            ' Rolls back only when the transaction was opened. A failure in the existence or
            ' ingredient query happens before BeginTransaction, while sqlTran is still Nothing, so
            ' there is nothing to undo.
            If sqlTran IsNot Nothing Then sqlTran.Rollback()
            ' Shows the failure with the exception text and then returns normally, so the caller
            ' gets no exception and no result showing that the save failed.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5527, "Greška kod snimanja stavke dokumenta !") & vbCrLf & vbCrLf & ex.Message, ml_string(5528, "Unos stavke"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


End Class
