' Saves the line item being edited on the offer form, and creates the offer's header first when
' the document is still new. Checks run first, and each one stops the save before any database
' write. A zero nudID means no header yet: the handler assigns a document number, builds a numeric
' ID from it and inserts a PonudaG row in its own transaction. It then writes nudID back, so this
' and later saves take the existing-document path. The item is then inserted or updated in PonudaS
' in a second transaction, and mirrored into PonudaValuta when a foreign currency is chosen. The
' handler reuses the form's shared myConnection, myTrans and nudSpremanje, and after a successful
' commit calls PostaviRacun, PrikaziStavke and NovaStavka in that order.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports Microsoft.Win32

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The checks run in a fixed order: database, article, permission, then fiscal day. Any failure
    ''' shows a message and returns before a transaction is opened, so a rejected click leaves no
    ''' partial rows.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' SmijeDOK_NaBazi is asked whether the "IZLAZ" document kind may be saved for the chosen
        ' cboMT value; DoEvents lets pending window messages be handled before the handler
        ' returns.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' A zero article ID means no article has been picked, so focus goes back to the EAN box
        ' for a new lookup.
        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            Me.txtEAN.Focus()
            Exit Sub
        End If


        ' A different permission number is checked for creating a document (no header yet) than
        ' for adding to an existing one.
        If nudID.Value = 0 Then
            If Not DozvolaOK(260, gUserID, True) Then Exit Sub
        Else
            If Not DozvolaOK(261, gUserID, True) Then Exit Sub
        End If


        ' The value ZBO_Z returns is also written into the header's Z column below, so an empty
        ' result must stop the save here.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' One command object serves both the header and the item transactions; the header's
        ' parameters stay on it until the Clear call before the item statements.
        Dim command As New SqlClient.SqlCommand("", myConnection)

        Dim NextID As Long = 0
        ' BrojFakture is never assigned here, so the header row is inserted with its default value
        ' 0.
        Dim BrojFakture As Long

        ' IzracunajStavku runs before any numeric control is read, so every amount written below
        ' is the value the controls hold after it returns.
        IzracunajStavku()

        If nudID.Value = 0 Then
            Try
                ' nudSpremanje is raised only while PrikaziBrojDokRacun assigns the number; the
                ' Catch block also lowers it, so a failure there cannot leave it set.
                nudSpremanje = True
                PrikaziBrojDokRacun()
                nudSpremanje = False

                ' The ID is the digits of MT (5, zero-padded), the year's last two digits, RJ and
                ' the number (10, zero-padded). Example: cboMT 12, a year ending in 24 and nudBroj
                ' 37 give "00012" & "24" & "1" & "0000000037", which is 18 digits and fits in a
                ' Long as 12241000000037.
                Dim RJ As Integer = 1
                Dim MT As String = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                Dim Godina As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim Broj As String = RJ
                Dim BrojDOK As String = nudBroj.Value.ToString.PadLeft(10, "0")
                NextID = CLng(MT & Godina & Broj & BrojDOK)

                ' The header gets its own transaction, committed before the item is touched.
                myTrans = myConnection.BeginTransaction
                Command.Transaction = myTrans
                Dim sql As String

                sql = ""

                ' IDENTITY_INSERT is switched on so the composed NextID can go into the identity
                ' column, and switched off at the end of the same batch. The fixed values are
                ' storage kind 'T' and 0 for both Zakljuceno and Storno. DatumOrg is the current
                ' local time, and DatumFakture repeats the document date.
                sql &= "SET IDENTITY_INSERT PonudaG ON; " _
                    & "INSERT INTO PonudaG (" _
                    & "ID, " _
                    & "Godina," _
                    & "MT," _
                    & "Z," _
                    & "Broj," _
                    & "Datum," _
                    & "VrijediDo," _
                    & "PartnerID," _
                    & "VrstaSkladista," _
                    & "Zakljuceno," _
                    & "Storno," _
                    & "UserOrg," _
                    & "DatumOrg," _
                    & "Napomena," _
                    & "BrojFakture," _
                    & "DatumFakture," _
                    & "GodinaFakture," _
                    & "UserFakture," _
                    & "Valuta," _
                    & "Tecaj," _
                    & "Napomena2" _
                    & ") VALUES (" _
                    & NextID & "," _
                    & nudGodina.Value & "," _
                    & cboMT.SelectedValue & "," _
                    & ZBO_Z(cboMT.SelectedValue) & "," _
                    & nudBroj.Value & "," _
                    & "'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'" & "," _
                    & "'" & Format(dtpVrijediDo.Value, "yyyy-MM-dd") & "'" & "," _
                    & "@PartnerID" & "," _
                    & "'T'" & "," _
                    & "0" & "," _
                    & "0" & "," _
                    & "@User" & "," _
                    & "'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'" & "," _
                    & "@Napomena" & "," _
                    & BrojFakture & "," _
                    & "'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "',"

                ' GodinaFakture takes the year from dtpDatum, and UserFakture reuses @User. Valuta
                ' stores the combo's selected index. A comma in the formatted rate becomes a
                ' point, so a rate shown as 7,5 is sent as 7.5.
                Dim DatumW As Date = dtpDatum.Value
                sql &= DatumW.Year & ",@User," _
                    & cboValuta.SelectedIndex & "," _
                    & Replace(nudTecaj.Value, ",", ".") & ",@Napomena2" _
                    & "); SET IDENTITY_INSERT PonudaG OFF"

                Command.Parameters.AddWithValue("@PartnerID", txtPartnerID.Text)
                ' Appending an empty string turns a Nothing user name into "", so the parameter
                ' always has a string value.
                Command.Parameters.AddWithValue("@User", gUserName & "")
                Command.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                Command.Parameters.AddWithValue("@Napomena2", txtNapomena2.Text)

                With Command
                    .CommandText = sql
                    .ExecuteNonQuery()
                End With

                ' Writing NextID into nudID makes the item query below and every later click use
                ' the existing header.
                nudID.Value = NextID

                Command.Transaction.Commit()
            Catch ex As Exception
                nudSpremanje = False
                ' The rollback runs only while the transaction still has a connection, which is no
                ' longer the case once it has been committed or rolled back.
                If Command.Transaction IsNot Nothing AndAlso Command.Transaction.Connection IsNot Nothing Then Command.Transaction.Rollback()
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4836, "GREŠKA KOD SNIMANJA GLAVE DOKUMENTA !"), ml_string(4837, "UNOS GLAVE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Returning here means no item is written without its header.
                Exit Sub
            End Try
        End If

        Try
            Dim sql As String
            ' An item is keyed by the header ID plus nudRB as BrStavke; a matching row selects the
            ' UPDATE branch, none selects the INSERT branch.
            sql = "Select * from PonudaS where ID=" & nudID.Value & " and BrStavke=" & nudRB.Value

            ' This lookup runs before the item transaction is opened.
            Dim dt As DataTable = SelectResult(sql, Nothing, True)

            myTrans = myConnection.BeginTransaction
            Command.Transaction = myTrans

            ' Clearing drops the header parameters, so @Napomena can be added again, now carrying
            ' the item text from txtOpis.
            Command.Parameters.Clear()
            Command.Parameters.AddWithValue("@EAN", txtEAN.Text)
            Command.Parameters.AddWithValue("@NazivArtikla", txtNazivArtikla.Text)
            Command.Parameters.AddWithValue("@Napomena", txtOpis.Text)
            Command.Parameters.AddWithValue("@JMJ", txtJMJ.Text)

            If dt.Rows.Count = 0 Then
                ' The currency path needs both the checkbox ticked and a currency index other than
                ' 0; otherwise amounts are saved as entered.
                If chkDevizni.Checked And cboValuta.SelectedIndex <> 0 Then
                    ' PonudaS holds the amounts converted by nudTecaj, while the percentages
                    ' Rabat, Marza and PDVStopa stay unconverted. Example: Fakturna 10, Stopa 25,
                    ' Tecaj 7.5 stores FakturnaCijena 75 and PDVIznos 10 × 25 / 100 × 7.5 = 18.75.
                    sql = "Insert into PonudaS(" _
                        & "ID," _
                        & "BrStavke," _
                        & "IDArtikla," _
                        & "Kolicina," _
                        & "NC," _
                        & "FakturnaCijena," _
                        & "Rabat," _
                        & "RabatIznos," _
                        & "Marza," _
                        & "MarzaIznos," _
                        & "PDVID," _
                        & "PDVStopa," _
                        & "PDVIznos," _
                        & "Ambalaza," _
                        & "MPC," _
                        & "VPC," _
                        & "EAN," _
                        & "NazivArtikla," _
                        & "Napomena," _
                        & "JMJ" _
                        & ") VALUES (" _
                        & nudID.Value & "," _
                        & nudRB.Value & "," _
                        & nudIDArtikla.Value & "," _
                        & Replace(nudKolicina.Value, ",", ".") & "," _
                        & Replace(nudNC.Value * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudFakturna.Value * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudRabatPosto.Value, ",", ".") & "," _
                        & Replace(nudRabatIznos.Value * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudMarzaP.Value, ",", ".") & "," _
                        & Replace(nudMarzaKn.Value * nudTecaj.Value, ",", ".") & "," _
                        & nudPDVID.Value & "," _
                        & Replace(nudStopa.Value, ",", ".") & "," _
                        & Replace(nudFakturna.Value * nudStopa.Value / 100 * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudAmbalaza.Value * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudMPC.Value * nudTecaj.Value, ",", ".") & "," _
                        & Replace(nudVPC.Value * nudTecaj.Value, ",", ".") & "," _
                        & "@EAN," _
                        & "@NazivArtikla," _
                        & "@Napomena," _
                        & "@JMJ)"

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                    End With


                    ' PonudaValuta gets the same item under the same ID and BrStavke, with amounts
                    ' as entered in the currency, so the example above stores FakturnaCijena 10
                    ' and PDVIznos 2.5.
                    sql = "Insert into PonudaValuta(" _
                        & "ID," _
                        & "BrStavke," _
                        & "IDArtikla," _
                        & "Kolicina," _
                        & "NC," _
                        & "FakturnaCijena," _
                        & "Rabat," _
                        & "RabatIznos," _
                        & "Marza," _
                        & "MarzaIznos," _
                        & "PDVID," _
                        & "PDVStopa," _
                        & "PDVIznos," _
                        & "Ambalaza," _
                        & "MPC," _
                        & "VPC," _
                        & "EAN," _
                        & "NazivArtikla," _
                        & "Napomena," _
                        & "JMJ" _
                        & ") VALUES (" _
                        & nudID.Value & "," _
                        & nudRB.Value & "," _
                        & nudIDArtikla.Value & "," _
                        & Replace(nudKolicina.Value, ",", ".") & "," _
                        & Replace(nudNC.Value, ",", ".") & "," _
                        & Replace(nudFakturna.Value, ",", ".") & "," _
                        & Replace(nudRabatPosto.Value, ",", ".") & "," _
                        & Replace(nudRabatIznos.Value, ",", ".") & "," _
                        & Replace(nudMarzaP.Value, ",", ".") & "," _
                        & Replace(nudMarzaKn.Value, ",", ".") & "," _
                        & nudPDVID.Value & "," _
                        & Replace(nudStopa.Value, ",", ".") & "," _
                        & Replace(nudFakturna.Value * nudStopa.Value / 100, ",", ".") & "," _
                        & Replace(nudAmbalaza.Value, ",", ".") & "," _
                        & Replace(nudMPC.Value, ",", ".") & "," _
                        & Replace(nudVPC.Value, ",", ".") & "," _
                        & "@EAN," _
                        & "@NazivArtikla," _
                        & "@Napomena," _
                        & "@JMJ)"

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                    End With
                Else
                    ' Domestic items are written only to PonudaS, with amounts unconverted and VAT
                    ' as Fakturna × Stopa / 100.
                    sql = "Insert into PonudaS(" _
                     & "ID," _
                     & "BrStavke," _
                     & "IDArtikla," _
                     & "Kolicina," _
                     & "NC," _
                     & "FakturnaCijena," _
                     & "Rabat," _
                     & "RabatIznos," _
                     & "Marza," _
                     & "MarzaIznos," _
                     & "PDVID," _
                     & "PDVStopa," _
                     & "PDVIznos," _
                     & "Ambalaza," _
                     & "MPC," _
                     & "VPC," _
                     & "EAN," _
                     & "NazivArtikla," _
                     & "Napomena," _
                     & "JMJ" _
                     & ") VALUES (" _
                     & nudID.Value & "," _
                     & nudRB.Value & "," _
                     & nudIDArtikla.Value & "," _
                     & Replace(nudKolicina.Value, ",", ".") & "," _
                     & Replace(nudNC.Value, ",", ".") & "," _
                     & Replace(nudFakturna.Value, ",", ".") & "," _
                     & Replace(nudRabatPosto.Value, ",", ".") & "," _
                     & Replace(nudRabatIznos.Value, ",", ".") & "," _
                     & Replace(nudMarzaP.Value, ",", ".") & "," _
                     & Replace(nudMarzaKn.Value, ",", ".") & "," _
                     & nudPDVID.Value & "," _
                     & Replace(nudStopa.Value, ",", ".") & "," _
                     & Replace(nudFakturna.Value * nudStopa.Value / 100, ",", ".") & "," _
                     & Replace(nudAmbalaza.Value, ",", ".") & "," _
                     & Replace(nudMPC.Value, ",", ".") & "," _
                     & Replace(nudVPC.Value, ",", ".") & "," _
                     & "@EAN," _
                     & "@NazivArtikla," _
                     & "@Napomena," _
                     & "@JMJ)"

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                    End With
                End If

            Else

                ' An item first saved without foreign currency has no PonudaValuta row, so one is
                ' added with its keys and the second UPDATE fills it. An item switched back to
                ' domestic has its PonudaValuta row removed.
                Command.Parameters.AddWithValue("@ID", CLng(nudID.Value))
                ' @ID and @BrStavke are used only by the PonudaValuta statements; the PonudaS
                ' updates put the same key values straight into their text.
                Command.Parameters.AddWithValue("@BrStavke", CInt(nudRB.Value))
                If chkDevizni.Checked And cboValuta.SelectedIndex <> 0 Then
                    ' This applies the same Tecaj conversion as the currency INSERT, so an edited
                    ' item stays stored the same way as a newly added one.
                    sql = "Update PonudaS SET " _
                    & " IDArtikla=" & nudIDArtikla.Value & "," _
                    & "Kolicina=" & Replace(nudKolicina.Value, ",", ".") & "," _
                    & "NC=" & Replace(nudNC.Value * nudTecaj.Value, ",", ".") & "," _
                    & "FakturnaCijena=" & Replace(nudFakturna.Value * nudTecaj.Value, ",", ".") & "," _
                    & "Rabat=" & Replace(nudRabatPosto.Value, ",", ".") & "," _
                    & "RabatIznos=" & Replace(nudRabatIznos.Value * nudTecaj.Value, ",", ".") & "," _
                    & "Marza=" & Replace(nudMarzaP.Value, ",", ".") & "," _
                    & "MarzaIznos=" & Replace(nudMarzaKn.Value * nudTecaj.Value, ",", ".") & "," _
                    & "PDVID=" & nudPDVID.Value & "," _
                    & "PDVStopa=" & Replace(nudStopa.Value, ",", ".") & "," _
                    & "PDVIznos=" & Replace(nudFakturna.Value * nudStopa.Value / 100 * nudTecaj.Value, ",", ".") & "," _
                    & "MPC=" & Replace(nudMPC.Value * nudTecaj.Value, ",", ".") & "," _
                    & "Ambalaza=" & Replace(nudAmbalaza.Value * nudTecaj.Value, ",", ".") & "," _
                    & "VPC=" & Replace(nudVPC.Value * nudTecaj.Value, ",", ".") & "," _
                    & "EAN=@EAN," _
                    & "NazivArtikla=@NazivArtikla," _
                    & "Napomena=@Napomena, " _
                    & "JMJ=@JMJ " _
                    & "WHERE ID=" & nudID.Value & " AND BrStavke=" & nudRB.Value

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                    End With

                    With Command
                        .CommandText = "IF NOT EXISTS (Select * from PonudaValuta WHERE ID=@ID AND BrStavke=@BrStavke) Insert into PonudaValuta (ID,BrStavke) VALUES (@ID,@BrStavke)"
                        .ExecuteNonQuery()
                    End With

                    ' The guaranteed PonudaValuta row now receives the unconverted amounts,
                    ' matching the currency INSERT path.
                    sql = "Update PonudaValuta SET " _
                    & " IDArtikla=" & nudIDArtikla.Value & "," _
                    & "Kolicina=" & Replace(nudKolicina.Value, ",", ".") & "," _
                    & "NC=" & Replace(nudNC.Value, ",", ".") & "," _
                    & "FakturnaCijena=" & Replace(nudFakturna.Value, ",", ".") & "," _
                    & "Rabat=" & Replace(nudRabatPosto.Value, ",", ".") & "," _
                    & "RabatIznos=" & Replace(nudRabatIznos.Value, ",", ".") & "," _
                    & "Marza=" & Replace(nudMarzaP.Value, ",", ".") & "," _
                    & "MarzaIznos=" & Replace(nudMarzaKn.Value, ",", ".") & "," _
                    & "PDVID=" & nudPDVID.Value & "," _
                    & "PDVStopa=" & Replace(nudStopa.Value, ",", ".") & "," _
                    & "PDVIznos=" & Replace(nudFakturna.Value * nudStopa.Value / 100, ",", ".") & "," _
                    & "MPC=" & Replace(nudMPC.Value, ",", ".") & "," _
                    & "Ambalaza=" & Replace(nudAmbalaza.Value, ",", ".") & "," _
                    & "VPC=" & Replace(nudVPC.Value, ",", ".") & "," _
                    & "EAN=@EAN," _
                    & "NazivArtikla=@NazivArtikla," _
                    & "Napomena=@Napomena, " _
                    & "JMJ=@JMJ " _
                    & "WHERE ID=" & nudID.Value & " AND BrStavke=" & nudRB.Value

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                    End With
                Else
                    ' Domestic update, with amounts written as entered.
                    sql = "Update PonudaS SET " _
                    & " IDArtikla=" & nudIDArtikla.Value & "," _
                    & "Kolicina=" & Replace(nudKolicina.Value, ",", ".") & "," _
                    & "NC=" & Replace(nudNC.Value, ",", ".") & "," _
                    & "FakturnaCijena=" & Replace(nudFakturna.Value, ",", ".") & "," _
                    & "Rabat=" & Replace(nudRabatPosto.Value, ",", ".") & "," _
                    & "RabatIznos=" & Replace(nudRabatIznos.Value, ",", ".") & "," _
                    & "Marza=" & Replace(nudMarzaP.Value, ",", ".") & "," _
                    & "MarzaIznos=" & Replace(nudMarzaKn.Value, ",", ".") & "," _
                    & "PDVID=" & nudPDVID.Value & "," _
                    & "PDVStopa=" & Replace(nudStopa.Value, ",", ".") & "," _
                    & "PDVIznos=" & Replace(nudFakturna.Value * nudStopa.Value / 100, ",", ".") & "," _
                    & "MPC=" & Replace(nudMPC.Value, ",", ".") & "," _
                    & "Ambalaza=" & Replace(nudAmbalaza.Value, ",", ".") & "," _
                    & "VPC=" & Replace(nudVPC.Value, ",", ".") & "," _
                    & "EAN=@EAN," _
                    & "NazivArtikla=@NazivArtikla," _
                    & "Napomena=@Napomena, " _
                    & "JMJ=@JMJ " _
                    & "WHERE ID=" & nudID.Value & " AND BrStavke=" & nudRB.Value

                    With Command
                        .CommandText = sql
                        .ExecuteNonQuery()
                        ' The delete also runs when no currency row exists; affecting zero rows is
                        ' not an error.
                        .CommandText = "Delete from PonudaValuta WHERE ID=@ID AND BrStavke=@BrStavke"
                        .ExecuteNonQuery()
                    End With
                End If

            End If

            ' PonudaS and its PonudaValuta mirror are committed together, so neither is kept
            ' without the other.
            Command.Transaction.Commit()


            ' These calls run only after a successful commit, so what they show already includes
            ' the saved item.
            PostaviRacun()

            PrikaziStavke()

            NovaStavka()

            ' Focus returns to the EAN box, ready for the next item's article.
            Me.txtEAN.Select()

        Catch ex As Exception
            ' Only the item transaction is rolled back here. A header committed earlier in this
            ' click stays, and nudID keeps its ID, so saving again writes the item under that
            ' header.
            If Command.Transaction IsNot Nothing AndAlso Command.Transaction.Connection IsNot Nothing Then Command.Transaction.Rollback()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4838, "GREŠKA KOD SNIMANJA STAVKE DOKUMENTA !"), ml_string(4839, "UNOS STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try


    End Sub

End Class
