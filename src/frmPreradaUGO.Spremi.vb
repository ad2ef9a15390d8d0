' Saves one article line of a production document, whose lines expand into ingredient rows, from
' the form into the database. The click handler checks the database, the article, the permission
' and the open fiscal day. It then resolves the stock article and requires that the article's
' latest price document at the chosen time is a calculation ("Kalk"). It either creates the
' document header with a composed ID or adds to the open document, writing the line to
' ProizvodnjaS and one ProizvodnjaN row per ingredient row from NCPLU_Sas. A line that already
' exists only gets its quantity changed, and on failure rows written in this click are removed
' again.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Imports System.Data.SqlClient

Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region " SPREMANJE "


    ''' <summary>
    ''' Every check before the Try exits without touching the database; only after all of them pass
    ''' does the handler write, using the single command object cmd on myConnection for each
    ''' statement, so its text and parameters are replaced before each execution.
    ''' </summary>
    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click
        ' === zabrana snimanja ekskluzivnih artikala na nedozvoljenoj bazi ===
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        ' An ID of zero means no article has been picked yet, so focus returns to the EAN box
        ' where one is entered.
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If
        ' A zero production ID means the click will create a new document (permission 119);
        ' otherwise the line goes into the document already open (permission 120).
        If nudIDProizvodnje.Value = 0 Then
            If DozvolaOK(119, gUserID, True) = False Then Exit Sub
        Else
            If DozvolaOK(120, gUserID, True) = False Then Exit Sub
        End If
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        Else
            ' This value is stored in the Z column of a new header, tying the document to the
            ' current fiscal day of the selected location.
            Dim IDGZadnja As Long = ZBO_Z(cboMT.SelectedValue)
            Dim IDZaliha As Long = 0
            Dim sqlUPD As String = Nothing
            Dim cmd As New SqlClient.SqlCommand(sqlUPD, myConnection)
            Dim dtArtDod As DataTable
            ' Resolves the article whose stock is used: if Artikli_Dodatno maps article 10 to
            ' IDArtiklaZaliha 55, the line is stored with IDArtikla 55 while 10 stays in
            ' IDArtiklaUlaz and IDArtiklaStvarni; with no row or a mapped value of 0, IDZaliha is
            ' 10 itself.
            dtArtDod = SelectResult("select IDArtiklaZaliha from Artikli_Dodatno where IDArtikla=" & Me.nudIDArtikla.Value)
            If dtArtDod.Rows.Count = 0 Then
                IDZaliha = Convert.ToInt64(Me.nudIDArtikla.Value)
            Else
                If dtArtDod.Rows(0)("IDArtiklaZaliha") = 0 Then
                    IDZaliha = Convert.ToInt64(Me.nudIDArtikla.Value)
                Else
                    IDZaliha = dtArtDod.Rows(0)("IDArtiklaZaliha")
                End If
            End If
            Dim fDan As Boolean = False
            Dim d As Date = ZBO_Datum(cboMT.SelectedValue)

            ' GetSetting reads the per-user VB registry setting; when it is absent the default "1"
            ' applies, so the fiscal day's date is used.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                fDan = True
            Else
                fDan = False
            End If

            ' The moment for price lookups takes the current clock time on either the fiscal day
            ' date or the picked document date, e.g. fiscal day 2 March at 14:05:09 gives 2 March
            ' 14:05:09 when fDan is True.
            Dim datTrg As Date = IIf(fDan = True, d & " " & Format(Date.Now, "HH:mm:ss"), Format(Me.dtpDatum.Value, "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
            Dim dt_zadMpc As DataTable = Nothing
            dt_zadMpc = ZadnjaMpcTRG(Me.cboMT.SelectedValue, Format(datTrg, "yyyy-MM-dd HH:mm:ss"), nudIDArtikla.Value)
            ' Saving goes ahead only if a latest price document exists at that moment and it is a
            ' calculation; no rows, or any other document kind, shows the missing-calculation
            ' error and leaves the EAN text selected for retyping.
            If dt_zadMpc.Rows.Count > 0 Then
                If dt_zadMpc.Rows(0)("VrstaDok") = "Kalk" Then
                    dtArtDod = SelectResult("select KalkulacijeProizvG.ID,KalkulacijeProizvG.Datum,KalkulacijeProizvS.NC,KalkulacijeProizvS.MarzaP, " & _
                            " KalkulacijeProizvS.MarzaKn,KalkulacijeProizvS.VPCInterna,KalkulacijeProizvS.VPC,KalkulacijeProizvS.PDVID, " & _
                            " KalkulacijeProizvS.PDVStopa,KalkulacijeProizvS.PDVKn,KalkulacijeProizvS.Ambalaza,KalkulacijeProizvS.Trosak " & _
                            " from KalkulacijeProizvS inner join KalkulacijeProizvG on KalkulacijeProizvS.ID=KalkulacijeProizvG.ID " & _
                            " where KalkulacijeProizvG.MT =" & (cboMT.SelectedValue) & " and KalkulacijeProizvG.Broj=" & (dt_zadMpc.Rows(0)("Broj")) & _
                            " and KalkulacijeProizvG.Godina=" & (dt_zadMpc.Rows(0)("Godina")) & _
                            " And KalkulacijeProizvG.Zakljuceno = 1 " & _
                            " and KalkulacijeProizvG.Storno=0 and KalkulacijeProizvS.IDArtikla=" & nudIDArtikla.Value)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5272, "ARTIKL NEMA DEFINIRANU PROIZVODNU KALKULACIJU"), ml_string(5273, "UGOSTITELJSKA SASTAVNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If
            ' These two markers tell the Catch what this click has written so far: noviID holds a
            ' header ID created here, upisanaStavka marks a line added to an existing document
            ' whose ingredient rows are not yet all in.
            Dim noviID As Long = 0
            Dim upisanaStavka As Boolean = False
            Try

                If nudIDProizvodnje.Value = 0 Then
                    'TEST
                    nudSpremanje = True
                    ' nudSpremanje is raised only for the duration of PrikaziBrojDok, so that call
                    ' can tell it runs as part of a save; the number it leaves in nudBroj is used
                    ' for the ID below.
                    PrikaziBrojDok()
                    nudSpremanje = False
                    'TEST
                    Dim pMT As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                    ' Mid on the year's text keeps characters 3 and 4, so 2024 gives "24".
                    Dim pGod As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                    Dim pVS As String = "0"
                    Dim pBroj As Decimal = nudBroj.Value
                    ' The ID is the text concatenation of a 5-digit location, a 2-digit year, "0"
                    ' and a 10-digit number, converted to Long: location 12, year 2024, number 37
                    ' give "000122400000000037", i.e. 122400000000037.
                    Dim ID As Long = pMT & pGod & pVS & pBroj.ToString.PadLeft(10, "0")

                    '' === dohvat NC artikla po zadnjem dokumentu
                    Dim dtNC As DataTable = Nothing
                    Dim ncArtikla As Decimal = 0
                    ' NCPLU_Sas returns one row per ingredient, and the article's own cost is read
                    ' from the first row's nc_artikla; with Nothing the cost stays 0 and no
                    ' ingredient rows are written.
                    dtNC = NCPLU_Sas(Me.cboMT.SelectedValue, Format(datTrg, "yyyy-MM-dd HH:mm:ss"), nudIDArtikla.Value)
                    If Not IsNothing(dtNC) Then ncArtikla = dtNC.Rows(0).Item("nc_artikla")
                    ' IDENTITY_INSERT is switched on only around this statement so the composed ID
                    ' can be written into ProizvodnjaG's identity column; the note and user go in
                    ' as parameters, the other values as literal text.
                    sqlUPD = "SET IDENTITY_INSERT ProizvodnjaG ON; INSERT INTO ProizvodnjaG (ID, MT,Godina,BrojProizvodnje,Napomena,VrstaSkladista,UserOrg,DatumOrg,Z,Datum) VALUES (" & ID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",@Napomena,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & IDGZadnja & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd HH:mm:ss") & "'); SET IDENTITY_INSERT ProizvodnjaG OFF"
                    cmd.CommandText = sqlUPD
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Napomena", txtDokument.Text)
                    cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
                    cmd.ExecuteNonQuery()
                    ' From here a failure makes the Catch delete everything under this ID; the new
                    ' ID is also put into nudIDProizvodnje so the line and ingredient rows below,
                    ' and later saves, attach to this header.
                    noviID = ID

                    'numericUP za proizvodnju
                    nudIDProizvodnje.Value = ID
                    'sva druga polja s boocCurr
                    'dodaje se samo redak sa artiklom
                    sqlUPD = "INSERT INTO ProizvodnjaS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,Marza,MarzaIznos," & _
                    "PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN,NazivArtikla, IDArtiklaUlaz,VPCInterna,VPC, " & _
                    "Trosak,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaStvarni) " & _
                      "VALUES( " & nudIDProizvodnje.Value & "," & nudRB.Value & _
                    "," & IDZaliha & "," & Replace(nudKolicina.Value, ",", ".") & "," & IIf(Not Math.Round(Me.nudVPCInterna.Value, 2) = Math.Round(Me.nudNC.Value, 2), Replace(nudVPCInterna.Value, ",", "."), Replace(ncArtikla, ",", ".")) & "," & _
                    Replace(nudMarzaP.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & _
                    Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & "," & _
                    "@EAN,@NazivArtikla," & nudIDArtikla.Value & "," & _
                    Replace(nudVPCInterna.Value, ",", ".") & "," & Replace(nudVPC.Value, ",", ".") & "," & Replace(nudTrosak.Value, ",", ".") & "," & IIf(chkKeub.Checked = True, 1, 0) & "," & _
                    nudGrupaKeub.Value & "," & nudPodgrupaKeub.Value & "," & nudIDArtikla.Value & ")"
                    ' The line's NC is the internal wholesale price when it differs from the
                    ' form's NC at 2 decimals (5.00 against 4.50 gives 5.00), otherwise the cost
                    ' from NCPLU_Sas; Replace turns a comma decimal separator into the dot the SQL
                    ' literal needs.
                    cmd.CommandText = sqlUPD
                    ' Clearing removes the header's parameters before the line's own two are
                    ' added.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    cmd.Parameters.AddWithValue("@NazivArtikla", lblNazivArtikla.Text)
                    cmd.ExecuteNonQuery()
                    ' === unos redaka sastavnice =ok===
                    If Not IsNothing(dtNC) Then
                        For i As Integer = 0 To dtNC.Rows.Count - 1
                            ' Each ingredient row repeats the line number and line quantity and
                            ' copies the normativ into both net and brutto; margin, VAT amount and
                            ' MPC are written as 0, the VAT rate comes from PDVStopa for the row's
                            ' PDVID, and quotes in the name are doubled for the literal.
                            sqlUPD = "INSERT INTO ProizvodnjaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka," & _
                        "NormativNetto,NormativBrutto, NC,MarzaIznos,PDVID,PDVIznos,PDVStopa," & _
                        "MPC,Ambalaza,NazivSastojka,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaZaliha " & _
                        ") " & _
                        "Values (" & nudIDProizvodnje.Value & "," & nudRB.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & nudIDArtikla.Value & _
                        "," & dtNC.Rows(i)("idsastojka") & "," & _
                        Replace(dtNC.Rows(i)("normativ"), ",", ".") & "," & Replace(dtNC.Rows(i)("normativ"), ",", ".") & _
                        "," & Replace(dtNC.Rows(i)("nc_sastojka"), ",", ".") & ",0," & dtNC.Rows(i)("PDVID") & ",0," & Replace(PDVStopa(dtNC.Rows(i)("PDVID")), ",", ".") & ",0," & _
                        Replace(dtNC.Rows(i)("Ambalaza"), ",", ".") & ",'" & Replace(dtNC.Rows(i)("NazivSas"), "'", "''") & "'," & _
                        IIf(dtNC.Rows(i)("Keub"), 1, 0) & "," & dtNC.Rows(i)("GrupaKeub") & "," & dtNC.Rows(i)("PodgrupaKeub") & "," & IDZaliha & ")"
                            cmd.CommandText = sqlUPD
                            cmd.ExecuteNonQuery()
                        Next
                    End If
                    ' Resetting noviID after the last insert means a failure in the grid refresh
                    ' below no longer deletes the finished document.
                    noviID = 0
                Else
                    'AKO AZURIRAS MORA EXISTIRT
                    dtArtDod = SelectResult("Select * from ProizvodnjaS where IDGlave=" & nudIDProizvodnje.Value & " and BrStavke=" & nudRB.Value)
                    ' No row with this document and line number means the line is new and gets the
                    ' same line-plus-ingredients inserts as a new document.
                    If dtArtDod.Rows.Count = 0 Then

                        ''' === dohvat NC artikla po zadnjem dokumentu
                        Dim ncArtikla As Decimal = 0
                        Dim dtNC As DataTable = Nothing
                        dtNC = NCPLU_Sas(Me.cboMT.SelectedValue, Format(datTrg, "yyyy-MM-dd HH:mm:ss"), nudIDArtikla.Value)
                        If Not IsNothing(dtNC) Then ncArtikla = dtNC.Rows(0).Item("nc_artikla")

                        sqlUPD = "INSERT INTO ProizvodnjaS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,Marza,MarzaIznos," & _
                        "PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN,NazivArtikla, IDArtiklaUlaz,VPCInterna,VPC,Trosak,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaStvarni) " & _
                          "VALUES( " & nudIDProizvodnje.Value & "," & nudRB.Value & _
                        "," & IDZaliha & "," & Replace(nudKolicina.Value, ",", ".") & "," & _
                        IIf(Not Math.Round(Me.nudVPCInterna.Value, 2) = Math.Round(Me.nudNC.Value, 2), Replace(nudVPCInterna.Value, ",", "."), Replace(ncArtikla, ",", ".")) & "," & _
                        Replace(nudMarzaP.Value, ",", ".") & "," & Replace(nudMarza.Value, ",", ".") & "," & nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & _
                        Replace(nudPDV.Value, ",", ".") & "," & Replace(nudAmbalaza.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & "," & _
                        "@EAN,@NazivArtikla," & nudIDArtikla.Value & "," & Replace(nudVPCInterna.Value, ",", ".") & "," & Replace(nudVPC.Value, ",", ".") & _
                        "," & Replace(nudTrosak.Value, ",", ".") & "," & IIf(chkKeub.Checked = True, 1, 0) & _
                        "," & nudGrupaKeub.Value & "," & nudPodgrupaKeub.Value & "," & nudIDArtikla.Value & ")"
                        cmd.CommandText = sqlUPD
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@EAN", txtEAN.Text)
                        cmd.Parameters.AddWithValue("@NazivArtikla", lblNazivArtikla.Text)
                        cmd.ExecuteNonQuery()
                        ' Set only after the line row exists, so a failure while writing
                        ' ingredient rows makes the Catch delete this line and its ingredients,
                        ' and nothing else of the document.
                        upisanaStavka = True
                        '' === unos redaka sastavnice == OK
                        If Not IsNothing(dtNC) Then
                            For j As Integer = 0 To dtNC.Rows.Count - 1
                                sqlUPD = "INSERT INTO ProizvodnjaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka," & _
                        "NormativNetto,NormativBrutto, NC,MarzaIznos,PDVID,PDVIznos,PDVStopa," & _
                        "MPC,Ambalaza,NazivSastojka,Keub,GrupaKeub,PodgrupaKeub,IDArtiklaZaliha " & _
                        ") " & _
                        "Values (" & nudIDProizvodnje.Value & "," & nudRB.Value & "," & Replace(nudKolicina.Value, ",", ".") & "," & nudIDArtikla.Value & _
                        "," & dtNC.Rows(j)("idsastojka") & "," & _
                        Replace(dtNC.Rows(j)("normativ"), ",", ".") & "," & Replace(dtNC.Rows(j)("normativ"), ",", ".") & _
                        "," & Replace(dtNC.Rows(j)("nc_sastojka"), ",", ".") & ",0," & dtNC.Rows(j)("PDVID") & ",0," & Replace(PDVStopa(dtNC.Rows(j)("PDVID")), ",", ".") & ",0," & _
                        Replace(dtNC.Rows(j)("Ambalaza"), ",", ".") & ",'" & Replace(dtNC.Rows(j)("NazivSas"), "'", "''") & "'," & _
                        IIf(dtNC.Rows(j)("Keub"), 1, 0) & "," & dtNC.Rows(j)("GrupaKeub") & "," & dtNC.Rows(j)("PodgrupaKeub") & "," & IDZaliha & ")"
                                cmd.CommandText = sqlUPD
                                cmd.ExecuteNonQuery()
                            Next
                        End If
                        ' With all ingredient rows written, the line is complete and must survive
                        ' any later failure.
                        upisanaStavka = False
                    Else
                        ' An existing line only gets its quantity changed, on the line row and on
                        ' each of its ingredient rows; prices and ingredients stay as first saved.
                        ' Neither rollback marker is set in this branch, so the Catch removes
                        ' nothing here.
                        sqlUPD = "UPDATE ProizvodnjaS SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " WHERE IDGlave=" & nudIDProizvodnje.Value & " AND BrStavke=" & nudRB.Value
                        cmd.CommandText = sqlUPD
                        cmd.ExecuteNonQuery()
                        sqlUPD = "UPDATE ProizvodnjaN SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " WHERE ID=" & nudIDProizvodnje.Value & " AND BrStavke=" & nudRB.Value
                        cmd.CommandText = sqlUPD
                        cmd.ExecuteNonQuery()

                    End If
                End If
                ' After a successful save the grid is reloaded and the entry fields are prepared
                ' for the next line, with focus back on EAN.
                PostaviGrid()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                ' On an error the message is shown and the form keeps its values, except that a
                ' new document or a new line left incomplete is removed and the new ID cleared.
                If noviID <> 0 Then
                    Try
                        cmd.Parameters.Clear()
                        ' Ingredient rows and lines are deleted before the header so no child rows
                        ' are left pointing at a removed header; clearing the ID makes the next
                        ' save start a new document again.
                        cmd.CommandText = "DELETE FROM ProizvodnjaN WHERE ID=@ID; DELETE FROM ProizvodnjaS WHERE IDGlave=@ID; DELETE FROM ProizvodnjaG WHERE ID=@ID"
                        cmd.Parameters.AddWithValue("@ID", noviID)
                        cmd.ExecuteNonQuery()
                        nudIDProizvodnje.Value = 0
                    Catch
                    End Try
                ElseIf upisanaStavka Then
                    Try
                        cmd.Parameters.Clear()
                        ' Only rows with this document ID and line number are removed, leaving the
                        ' document's other lines as they were.
                        cmd.CommandText = "DELETE FROM ProizvodnjaN WHERE ID=@ID AND BrStavke=@RB; DELETE FROM ProizvodnjaS WHERE IDGlave=@ID AND BrStavke=@RB"
                        cmd.Parameters.AddWithValue("@ID", CLng(nudIDProizvodnje.Value))
                        cmd.Parameters.AddWithValue("@RB", CLng(nudRB.Value))
                        cmd.ExecuteNonQuery()
                    Catch
                    End Try
                End If
                ' The inner Try blocks swallow their own failures, so this message always reports
                ' the original error.
                XtraMessageBox.Show(ml_string(4098, "Greška !") & vbNewLine + ex.Message)
            End Try

        End If
    End Sub

#End Region

End Class
