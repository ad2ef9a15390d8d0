' Saves one line of a goods receipt together with its pricing calculation, and creates the
' document headers first when the form holds no saved document yet. The click handler checks that
' the database accepts the document, that the user has the right, and that ZBO_Z returns a value.
' It then runs every write on one shared SqlCommand inside a single SqlTransaction on
' myConnection. A new document gets a composite ID built from form values, written into both
' KalkulacijeG and PrimkeG, followed by matching line rows in PrimkeS and KalkulacijeS. An
' existing document either inserts or updates the line identified by nudRB, and optional
' per-country retail prices go to KalkulacijeS_Drzave. On success the line view is reloaded; on
' failure every write is rolled back and the document ID is put back.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient


Partial Public Class frmPrimkaKalkulacijaDev
    Inherits XtraForm

    Private Sub btnSpremi_Click(sender As Object, e As EventArgs) Handles btnSpremi.Click
        ' Refuses to save when the selected MT may not produce KALK_TRG documents on this
        ' database; DoEvents lets the message render before the handler leaves.
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A zero ID marks a document that has not been saved yet, and that single value picks both
        ' the right that is checked (59 to create, 60 to change) and the save path further down.
        If nudIDKalk.Value = 0 Then
            If DozvolaOK(59, gUserID, True) = False Then Exit Sub
        Else
            If DozvolaOK(60, gUserID, True) = False Then Exit Sub

        End If

        ' The same ZBO_Z value is written later into PrimkeG.Z, so a document cannot be created
        ' while it returns Nothing.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim strSQL As String = ""

        ' One command object carries every statement in this save. The four text values are added
        ' as parameters once and stay attached while CommandText is swapped, and each statement
        ' uses only the ones it names.
        Dim myCommand As New System.Data.SqlClient.SqlCommand(strSQL, myConnection)
        myCommand.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
        myCommand.Parameters.AddWithValue("@EAN", txtEAN.Text)
        myCommand.Parameters.AddWithValue("@Valuta", txtValuta.Text)
        myCommand.Parameters.AddWithValue("@UserName", My.User.Name)

        Dim dt, dtKalk, dtDrzavaTecaj As New DataTable

        ' This is loaded before the transaction starts and is keyed by the current ID. For a new
        ' document the ID is still 0 at this point, so rows stored under ID 0 drive the
        ' per-country prices.
        dtDrzavaTecaj = SelectResult("SELECT IDDRZAVE ,tecaj FROM dbo.KalkulacijeG_Tecaj WHERE id=" & nudIDKalk.Value)

        Dim myTrans As SqlTransaction
        ' Every statement below runs on myConnection with this transaction set, so header and line
        ' rows commit or roll back together.
        myTrans = myConnection.BeginTransaction()
        myCommand.Transaction = myTrans
        ' The catch block uses this to put the ID back, because the new-document path overwrites
        ' nudIDKalk before the later inserts run.
        Dim decIDKalkPrije As Decimal = nudIDKalk.Value

        Try

            If nudIDKalk.Value = 0 Then
                ' nudSpremanje is True only while PrikaziBrojDok runs; nudBroj is read right after
                ' that call to form the document key.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False

                Dim Mjesto As Integer
                Mjesto = 1 'PGR

                Dim strIDKALK As Long

                ' The key is the MT padded to 5 digits, two year digits, the Mjesto digit and Broj
                ' padded to 10 digits: 18 characters converted to Long. Example: MT 12, a year
                ' ending in 24 and Broj 57 give "000122410000000057", stored as 122410000000057.
                ' An MT longer than 5 digits or a Broj longer than 10 lengthens the string.
                strIDKALK = cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & Mjesto & nudBroj.Value.ToString.PadLeft(10, "0")

                ' IDENTITY_INSERT is switched on so the composite key replaces a generated
                ' identity. VrijediDo takes the VrijediOd date, DeviznaKalk is 1, and the closing
                ' and storno user and date fields are written as empty strings. Replace turns a
                ' comma decimal separator from the current culture into the period SQL expects, so
                ' 7,5345 becomes 7.5345.
                strSQL = "SET IDENTITY_INSERT KalkulacijeG ON ; " &
                    "INSERT INTO KalkulacijeG " &
                    "(ID,MT,Godina,Broj,Datum,Dobavljac,VrijediOd,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg,UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno,Aktivna,UserAktiviranja,DatumAktiviranja," &
                    "Valuta,Tecaj,IznosRn,VrijediDo,DeviznaKalk) " &
                    "VALUES (" & strIDKALK & "," &
                            cboMT.SelectedValue & "," &
                            nudGodina.Value & "," &
                            nudBroj.Value & ",'" &
                            Format(dtpDatum.Value, "yyyy-MM-dd") & "'," &
                            cboDobavljac.SelectedValue & ",'" &
                            Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "',@Napomena,0,0,@UserName,'" &
                            Format(Date.Now, "yyyy-MM-dd") & "','','','','','','',0,0,1,@UserName,'" &
                            Format(Date.Now, "yyyy-MM-dd") & "',@Valuta," &
                            Replace(nudTecaj.Value, ",", ".") & "," &
                            Replace(nudIznosRacuna.Value, ",", ".") & ",'" &
                            Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "',1" &
                            "); " &
                    "SET IDENTITY_INSERT KalkulacijeG OFF"
                myCommand.CommandText = strSQL
                myCommand.ExecuteNonQuery()

                ' From here the form holds the new ID, and every following insert uses it as the
                ' key for PrimkeG, PrimkeS and KalkulacijeS.
                nudIDKalk.Value = strIDKALK

                ' The receipt header shares the calculation's ID. Napomena is reused as
                ' Otpremnica, VrstaSkladista is 'T', DatumOrg includes the time of day, and Z
                ' receives the ZBO_Z value checked at the start.
                strSQL = "SET IDENTITY_INSERT PrimkeG ON ;" &
                    "INSERT INTO PrimkeG " &
                    "(ID, MT, Godina, BrojPrimke, Datum, PartnerID, Otpremnica, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " &
                    " VALUES (" & nudIDKalk.Value & "," &
                    cboMT.SelectedValue & "," &
                    nudGodina.Value & "," &
                    nudBroj.Value & ",'" &
                    Format(dtpDatum.Value, "yyyy-MM-dd") & "'," &
                    cboDobavljac.SelectedValue & ",@Napomena,0,0,'T',@UserName,'" &
                    Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0); " &
                    "SET IDENTITY_INSERT PrimkeG OFF "
                myCommand.CommandText = strSQL
                myCommand.ExecuteNonQuery()


                ' This is the first line of the new document. EAN is the only line field passed as
                ' a parameter; the numbers are inlined after the comma-to-period swap.
                strSQL = "INSERT INTO PrimkeS " &
                    "(IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " &
                    "VALUES (" & nudIDKalk.Value & "," &
                    nudRB.Value & "," &
                    nudIDArtikla.Value & "," &
                    Replace(nudKolicina.Value, ",", ".") & "," &
                    Replace(nudNC.Value, ",", ".") & "," &
                    Replace(nudFakturna.Value, ",", ".") & "," &
                    Replace(nudRabatP.Value, ",", ".") & "," &
                    Replace(nudRbt.Value, ",", ".") & "," &
                    Replace(nudMarzaP.Value, ",", ".") & "," &
                    Replace(nudMarza.Value, ",", ".") & "," &
                    nudPDVID.Value & "," &
                    Replace(nudPDVP.Value, ",", ".") & "," &
                    Replace(nudPDV.Value, ",", ".") & "," &
                    Replace(nudAmbalaza.Value, ",", ".") & "," &
                    Replace(nudMPC.Value, ",", ".") & ",@EAN)"
                myCommand.CommandText = strSQL
                myCommand.ExecuteNonQuery()

                ' The calculation line is keyed by the same ID and RB. The base and total discount
                ' columns receive the same percent and amount, and RbtZbroj is 1. The currency,
                ' customs, excise and dependent-cost fields come from their own controls.
                strSQL = "INSERT INTO KalkulacijeS " &
                    "(ID, RB, IDArtikla,  FakturnaCijena, RbtOsnovni_P, RbtOsnovni_KN, UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, Marza_P, Marza_KN, PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC, " &
                    "FakturnaCijena_Valuta, RbtOsnovni_Valuta, Carina_P, Carina_KN, Trosarina_P, Trosarina_KN, ZavisniTrosak,NC_Valuta) " &
                    "VALUES(" & nudIDKalk.Value & "," &
                    nudRB.Value & "," &
                    nudIDArtikla.Value & "," &
                    Replace(nudFakturna.Value, ",", ".") & "," &
                    Replace(nudRabatP.Value, ",", ".") & "," &
                    Replace(nudRbt.Value, ",", ".") & "," &
                    Replace(nudRabatP.Value, ",", ".") & "," &
                    Replace(nudRbt.Value, ",", ".") & ",1," &
                    Replace(nudNC.Value, ",", ".") & "," &
                    Replace(nudMarzaP.Value, ",", ".") & "," &
                    Replace(nudMarza.Value, ",", ".") & "," &
                    nudPDVID.Value & ", " &
                    Replace(nudPDVP.Value, ",", ".") & "," &
                    Replace(nudPDV.Value, ",", ".") & "," &
                    Replace(nudAmbalaza.Value, ",", ".") & "," &
                    Replace(nudMPC.Value, ",", ".") & "," &
                    Replace(nudFakturnaValuta.Value, ",", ".") & "," &
                    Replace(nudRbtValuta.Value, ",", ".") & "," &
                    Replace(nudCarinaP.Value, ",", ".") & "," &
                    Replace(nudCarina.Value, ",", ".") & "," &
                    Replace(nudTrosarinaP.Value, ",", ".") & "," &
                    Replace(nudTrosarina.Value, ",", ".") & "," &
                    Replace(nudTrosak.Value, ",", ".") & "," &
                    Replace(nudNCValuta.Value, ",", ".") & ")"
                myCommand.CommandText = strSQL
                myCommand.ExecuteNonQuery()

                ' Runs only when mAzurirajMaticneDrugeDrzave is set and rate rows exist. Each
                ' country's MPC is the local MPC divided by that row's tecaj, so MPC 15 with tecaj
                ' 7,5 stores 2. The comma swap is applied to the quotient as well.
                If mAzurirajMaticneDrugeDrzave = True And dtDrzavaTecaj.Rows.Count > 0 Then
                    For i = 0 To dtDrzavaTecaj.Rows.Count - 1

                        strSQL = "INSERT into KalkulacijeS_Drzave (ID,RB,IDARTIKLA,IDDRZAVE,MPC) " &
                                       "values (" & nudIDKalk.Value & "," &
                                       nudRB.Value & "," &
                                       nudIDArtikla.Value & "," &
                                       dtDrzavaTecaj.Rows(i).Item("IDDrzave") & "," &
                                       Replace(nudMPC.Value / dtDrzavaTecaj.Rows(i).Item("tecaj"), ",", ".") & ")"


                        myCommand.CommandText = strSQL
                        myCommand.ExecuteNonQuery()


                    Next
                End If

            Else
                ' For a saved document, whether the line already exists is judged from PrimkeS
                ' alone, by IDGlave and BrStavke. KalkulacijeS is then inserted or updated
                ' according to what PrimkeS shows.
                dt = SelectResultThread("Select * from PrimkeS where IDGlave=" & nudIDKalk.Value & " and BrStavke=" & nudRB.Value)

                If dt.Rows.Count = 0 Then
                    ' There is no row for this RB yet, so both line tables get a new row,
                    ' KalkulacijeS first and then PrimkeS, with the same values as on a new
                    ' document.
                    strSQL = "INSERT INTO KalkulacijeS " &
                        "(ID, RB, IDArtikla,  FakturnaCijena, RbtOsnovni_P, RbtOsnovni_KN,UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, Marza_P, Marza_KN, PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC, " &
                        "FakturnaCijena_Valuta, RbtOsnovni_Valuta, Carina_P, Carina_KN, Trosarina_P, Trosarina_KN, ZavisniTrosak,NC_Valuta) " &
                        "VALUES(" & nudIDKalk.Value & "," &
                        nudRB.Value & "," &
                        nudIDArtikla.Value & "," &
                        Replace(nudFakturna.Value, ",", ".") & "," &
                        Replace(nudRabatP.Value, ",", ".") & "," &
                        Replace(nudRbt.Value, ",", ".") & "," &
                        Replace(nudRabatP.Value, ",", ".") & "," &
                        Replace(nudRbt.Value, ",", ".") & ",1," &
                        Replace(nudNC.Value, ",", ".") & "," &
                        Replace(nudMarzaP.Value, ",", ".") & "," &
                        Replace(nudMarza.Value, ",", ".") & "," &
                        nudPDVID.Value & ", " &
                        Replace(nudPDVP.Value, ",", ".") & "," &
                        Replace(nudPDV.Value, ",", ".") & "," &
                        Replace(nudAmbalaza.Value, ",", ".") & "," &
                        Replace(nudMPC.Value, ",", ".") & "," &
                        Replace(nudFakturnaValuta.Value, ",", ".") & "," &
                        Replace(nudRbtValuta.Value, ",", ".") & "," &
                        Replace(nudCarinaP.Value, ",", ".") & "," &
                        Replace(nudCarina.Value, ",", ".") & "," &
                        Replace(nudTrosarinaP.Value, ",", ".") & "," &
                        Replace(nudTrosarina.Value, ",", ".") & "," &
                        Replace(nudTrosak.Value, ",", ".") & "," &
                        Replace(nudNCValuta.Value, ",", ".") & ")"
                    myCommand.CommandText = strSQL
                    myCommand.ExecuteNonQuery()

                    strSQL = "INSERT INTO PrimkeS " &
                        "(IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, Marza, MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN) " &
                        "VALUES (" & nudIDKalk.Value & "," &
                        nudRB.Value & "," &
                        nudIDArtikla.Value & "," &
                        Replace(nudKolicina.Value, ",", ".") & "," &
                        Replace(nudNC.Value, ",", ".") & "," &
                        Replace(nudFakturna.Value, ",", ".") & "," &
                        Replace(nudRabatP.Value, ",", ".") & "," &
                        Replace(nudRbt.Value, ",", ".") & "," &
                        Replace(nudMarzaP.Value, ",", ".") & "," &
                        Replace(nudMarza.Value, ",", ".") & "," &
                        nudPDVID.Value & "," &
                        Replace(nudPDVP.Value, ",", ".") & "," &
                        Replace(nudPDV.Value, ",", ".") & "," &
                        Replace(nudAmbalaza.Value, ",", ".") & "," &
                        Replace(nudMPC.Value, ",", ".") & ",@EAN)"
                    myCommand.CommandText = strSQL
                    myCommand.ExecuteNonQuery()

                    ' Same per-country insert as for a new document; nothing is deleted first in
                    ' this branch.
                    If mAzurirajMaticneDrugeDrzave = True And dtDrzavaTecaj.Rows.Count > 0 Then
                        For i = 0 To dtDrzavaTecaj.Rows.Count - 1

                            strSQL = "INSERT into KalkulacijeS_Drzave (ID,RB,IDARTIKLA,IDDRZAVE,MPC) " &
                                           "values (" & nudIDKalk.Value & "," &
                                           nudRB.Value & "," &
                                           nudIDArtikla.Value & "," &
                                           dtDrzavaTecaj.Rows(i).Item("IDDrzave") & "," &
                                           Replace(nudMPC.Value / dtDrzavaTecaj.Rows(i).Item("tecaj"), ",", ".") & ")"


                            myCommand.CommandText = strSQL
                            myCommand.ExecuteNonQuery()

                        Next
                    End If

                Else
                    ' For an existing line, every calculation column is overwritten for this ID
                    ' and RB, including the article, so changing the article on a saved line keeps
                    ' its RB.
                    strSQL = "UPDATE KalkulacijeS " &
                          "SET IDArtikla = " & nudIDArtikla.Value & ", " &
                              "FakturnaCijena = " & Replace(nudFakturna.Value, ",", ".") & ", " &
                              "RbtOsnovni_P = " & Replace(nudRabatP.Value, ",", ".") & ", " &
                              "RbtOsnovni_KN = " & Replace(nudRbt.Value, ",", ".") & ", " &
                              "UkupniRabat_P = " & Replace(nudRabatP.Value, ",", ".") & ", " &
                              "UkupniRabat_KN = " & Replace(nudRbt.Value, ",", ".") & ", " &
                              "RbtZbroj = 1, " &
                              "NC = " & Replace(nudNC.Value, ",", ".") & ", " &
                              "NC_Valuta = " & Replace(nudNCValuta.Value, ",", ".") & ", " &
                              "Marza_P = " & Replace(nudMarzaP.Value, ",", ".") & ", " &
                              "Marza_KN = " & Replace(nudMarza.Value, ",", ".") & ", " &
                              "PDV_ID = " & nudPDVID.Value & ", " &
                              "PDV_P = " & Replace(nudPDVP.Value, ",", ".") & ", " &
                              "PDV_KN = " & Replace(nudPDV.Value, ",", ".") & ", " &
                              "Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & ", " &
                              "MPC = " & Replace(nudMPC.Value, ",", ".") & ", " &
                            "FakturnaCijena_Valuta=" & Replace(nudFakturnaValuta.Value, ",", ".") & "," &
                             "RbtOsnovni_Valuta=" & Replace(nudRbtValuta.Value, ",", ".") & "," &
                             "Carina_P=" & Replace(nudCarinaP.Value, ",", ".") & "," &
                             "Carina_Kn=" & Replace(nudCarina.Value, ",", ".") & "," &
                             "Trosarina_P=" & Replace(nudTrosarinaP.Value, ",", ".") & "," &
                             "Trosarina_Kn=" & Replace(nudTrosarina.Value, ",", ".") & "," &
                             "ZavisniTrosak=" & Replace(nudTrosak.Value, ",", ".") & " " &
                        "WHERE ID = " & nudIDKalk.Value & " AND RB = " & nudRB.Value

                    myCommand.CommandText = strSQL
                    myCommand.ExecuteNonQuery()

                    ' The receipt line columns mirror the calculation update. Kolicina is set only
                    ' in this table, and EAN again comes from the parameter.
                    strSQL = "UPDATE PrimkeS " &
                        "SET Kolicina = " & Replace(nudKolicina.Value, ",", ".") & "," &
                        "NC = " & Replace(nudNC.Value, ",", ".") & "," &
                        "FakturnaCijena = " & Replace(nudFakturna.Value, ",", ".") & "," &
                        "Rabat = " & Replace(nudRabatP.Value, ",", ".") & "," &
                        "RabatIznos = " & Replace(nudRbt.Value, ",", ".") & "," &
                        "Marza = " & Replace(nudMarzaP.Value, ",", ".") & "," &
                        "MarzaIznos = " & Replace(nudMarza.Value, ",", ".") & "," &
                        "PDVID = " & nudPDVID.Value & "," &
                        "PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & "," &
                        "PDVIznos = " & Replace(nudPDV.Value, ",", ".") & "," &
                        "Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & "," &
                        "MPC = " & Replace(nudMPC.Value, ",", ".") & "," &
                        "EAN =@EAN" &
                        " WHERE IDGlave = " & nudIDKalk.Value & " AND BrStavke = " & nudRB.Value
                    myCommand.CommandText = strSQL
                    myCommand.ExecuteNonQuery()

                    ' Country prices are replaced rather than updated. Rows for this ID and RB are
                    ' deleted, then one row per rate row is inserted, so a country no longer in
                    ' the rate table loses its price for this line.
                    If mAzurirajMaticneDrugeDrzave = True And dtDrzavaTecaj.Rows.Count > 0 Then

                        strSQL = "delete from KalkulacijeS_Drzave where id=" & nudIDKalk.Value & " and rb = " & nudRB.Value
                        myCommand.CommandText = strSQL
                        myCommand.ExecuteNonQuery()

                        For i = 0 To dtDrzavaTecaj.Rows.Count - 1

                            strSQL = "INSERT into KalkulacijeS_Drzave (ID,RB,IDARTIKLA,IDDRZAVE,MPC) " &
                                       "values (" & nudIDKalk.Value & "," &
                                       nudRB.Value & "," &
                                       nudIDArtikla.Value & "," &
                                       dtDrzavaTecaj.Rows(i).Item("IDDrzave") & "," &
                                       Replace(nudMPC.Value / dtDrzavaTecaj.Rows(i).Item("tecaj"), ",", ".") & ")"


                            myCommand.CommandText = strSQL
                            myCommand.ExecuteNonQuery()
                        Next
                    End If
                End If
            End If

            ' The commit is reached only after every statement has succeeded, and the refresh
            ' calls after it run against the saved state.
            myCommand.Transaction.Commit()

            ' Reloads the lines for the current, possibly new, ID and the per-country prices.
            ' NovaStavka then prepares the next line, and focus returns to the EAN box for the
            ' next entry.
            Call PrikaziStavke(nudIDKalk.Value)
            Call UcitajMPC_DrugeDrzave()
            Call NovaStavka()
            txtEAN.Select()

        Catch ex As Exception
            ' A failed statement undoes every write in this save, including new headers. Restoring
            ' the old ID makes the next attempt take the same path: a failed first save leaves the
            ' ID at 0, so the headers are inserted again.
            myCommand.Transaction.Rollback()
            nudIDKalk.Value = decIDKalkPrije
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(5354, "SPREMANJE PRIMKE I KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
