' Handles the form's delete/storno button for wholesale invoices and delivery notes, selected by
' chkOtpremnica. Shared guards run first: the document must be allowed on this database, the
' fiscal day must be open, and a delivery note tied to an invoice cannot be touched on its own.
' When the caption reads "Briši", child rows and headers are deleted in one transaction. Otherwise
' a storno runs. A delivery note is handed to ZakljuciRacunOtpremnicu. An invoice gets a new
' VPRGlava header with negated copies of its lines, committed together and then closed through
' ZakljuciRacunOtpremnicu. Each success path ends with PostaviRacun, PrikaziStavke and NovaStavka.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports System.Data.Common
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports SmartOffice.Pregledi_V2.Izvjestaji
Imports SmartOffice.Pregledi_V2
Imports SmartOffice.Global_SmartOffice.Qm
Imports SmartOffice.Global_SmartOffice.Forme
Imports SmartOffice.Global_SmartOffice.Reporting


Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        ' The "IZLAZ" check runs before anything else, so neither a delete nor a storno starts for
        ' a document not allowed on this database. DoEvents gives the message a chance to paint
        ' before the handler returns.
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        ' ZBO_Z yields Nothing when no fiscal day is open. The same value is later written into
        ' the Z column of the storno header, which is why storno checks it again.
        If [ZBO_Z](cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' lblAuto "1" marks a delivery note generated together with an invoice. It is only deleted
        ' or reversed through that invoice, so both modes stop here.
        If chkOtpremnica.Checked = True And lblAuto.Text = "1" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5529, "OTPREMNICU KOJA JE GENERIRANA ZAJEDNO SA FAKTUROM NE MOŽETE STORNIRATI NITI BRISATI!") & vbCrLf & vbCrLf & ml_string(5530, "OTPREMNICA ĆE SE OBRISATI ILI STORNIRATI ZAJEDNO SA FAKTUROM."), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A nonzero VPRID means the delivery note is already invoiced. If no OtpremnicaG row
        ' matches nudID, the check passes and the handler continues.
        If chkOtpremnica.Checked = True Then
            Dim dt As DataTable = modSmartOffice.SelectResult("Select * from OtpremnicaG where ID=" & nudID.Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("VPRID") <> 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5531, "OTPREMNICA JE FAKTURIRANA !") & vbCrLf & vbCrLf & ml_string(5532, "UKOLIKO ŽELITE OBRISATI ILI STORNIRATI OTPREMNICU NAJPRIJE OBRIŠITE ILI STORNIRAJTE FAKTURU."), ml_string(5533, "OTPREMNICA-FAKTURA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
        End If

        ' The caption chooses the mode. Delete requires menu permission 261; any other caption
        ' takes the storno path, which requires permission 263. The comparison uses the localized
        ' text, so the caption must be set through the same ml_string entry.
        If btnBriši.Text = ml_string(296, "Briši") Then

            'Provjera dostupnosti menija
            If Not DozvolaOK(261, gUserID, True) Then
                Exit Sub
            End If

            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            ' One command is bound to one transaction for every delete below. A failure part way
            ' through therefore leaves no partly deleted document.
            Dim sqlCom As New SqlClient.SqlCommand

            Try
                sqlCom.Connection = myConnection
                Dim tr As SqlClient.SqlTransaction = myConnection.BeginTransaction

                sqlCom.Transaction = tr

                ' There are three cases. A plain invoice (lblFakturaIzOtpremnice "0") loses its
                ' tables and also the delivery note in nudIDOtpremnice. An invoice built from
                ' delivery notes loses only its own tables and releases those notes. In delivery
                ' note mode, nudID itself is the note's ID.
                If chkOtpremnica.Checked = False Then
                    If lblFakturaIzOtpremnice.Text = "0" Then
                        ' Child tables (VprNorm, VprStavke, VprStavkeValuta) are deleted before
                        ' the VPRGlava header.
                        sqlCom.CommandText = "Delete FROM VprNorm WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VprStavke WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VprStavkeValuta WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VPRGlava WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        ' The delivery note rows here are keyed by nudIDOtpremnice, not nudID, and
                        ' are removed together with the invoice.
                        sqlCom.CommandText = "Delete FROM OtpremnicaN WHERE ID =" & nudIDOtpremnice.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM OtpremnicaS WHERE ID =" & nudIDOtpremnice.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM OtpremnicaG WHERE ID =" & nudIDOtpremnice.Value
                        sqlCom.ExecuteNonQuery()
                    Else
                        sqlCom.CommandText = "Delete FROM VprNorm WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VprStavke WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VprStavkeValuta WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        sqlCom.CommandText = "Delete FROM VPRGlava WHERE ID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()
                        ' The linked notes are kept but VPRID and BrojFakture are reset to 0. That
                        ' clears the "already invoiced" condition checked at the top, so they can
                        ' be invoiced again.
                        sqlCom.CommandText = "Update OtpremnicaG SET VPRID=0, BrojFakture=0 WHERE VPRID =" & nudID.Value
                        sqlCom.ExecuteNonQuery()

                    End If
                Else
                    ' Items (OtpremnicaS) and the other child table go before the OtpremnicaG
                    ' header.
                    sqlCom.CommandText = "Delete FROM OtpremnicaN WHERE ID =" & nudID.Value
                    sqlCom.ExecuteNonQuery()
                    sqlCom.CommandText = "Delete FROM OtpremnicaS WHERE ID =" & nudID.Value
                    sqlCom.ExecuteNonQuery()
                    sqlCom.CommandText = "Delete FROM OtpremnicaG WHERE ID =" & nudID.Value
                    sqlCom.ExecuteNonQuery()

                End If

                ' The commit comes before the form refresh, so a failure during the refresh cannot
                ' undo the deletion.
                tr.Commit()

                PostaviRacun()
                PrikaziStavke()
                NovaStavka()
                cboMT.Select()
                If chkOtpremnica.Checked = False Then
                    Poruka(ml_string(5534, "RAČUN USPJEŠNO OBRISAN"))
                Else
                    Poruka(ml_string(5535, "OTPREMNICA USPJEŠNO OBRISANA"))
                End If

            Catch ex As Exception
                ' After Commit the transaction's Connection is Nothing. An exception raised after
                ' the commit therefore skips the rollback and only shows the message.
                If sqlCom.Transaction IsNot Nothing AndAlso sqlCom.Transaction.Connection IsNot Nothing Then sqlCom.Transaction.Rollback()
                'Greska kod brisanja
                If chkOtpremnica.Checked = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5536, "BRISANJE RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(5537, "BRISANJE OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try

        Else
            'Provjera dostupnosti menija
            If Not DozvolaOK(263, gUserID, True) Then
                Exit Sub
            End If

            ' The fiscal day check is repeated right before storno work. Its value feeds the Z
            ' column of the new header.
            If [ZBO_Z](cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            'UMINUS
            Dim sNoSA As Boolean
            ' The check reads the registry setting through GetSetting. Only the exact string "1"
            ' turns it on; a missing setting counts as "0".
            sNoSA = (GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1")
            If sNoSA Then
                Dim ArtikliUMinusu As Decimal = 0
                Dim dtz As System.Data.DataTable = Nothing
                Dim dta As New System.Data.DataTable("dt")
                Dim cEAN As New DataColumn("EAN", GetType(String))
                Dim cNaziv As New DataColumn("Naziv", GetType(String))
                Dim cZal As New DataColumn("Zaliha", GetType(Decimal))
                Dim cK As New DataColumn("UnesenaKolicina", GetType(Decimal))
                dta.Columns.Add(cEAN)
                dta.Columns.Add(cNaziv)
                dta.Columns.Add(cZal)
                dta.Columns.Add(cK)

                ' Quantities are summed per article for the document's items, read from
                ' OtpremnicaS or VPRStavke depending on the mode. The query also joins the article
                ' name and code for display.
                dtz = SelectResult(" Select S.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(S.Kolicina) as Kolicina,S.IDArtikla,Artikli.Vrsta from " & If(chkOtpremnica.Checked, "OtpremnicaS", "VPRStavke") & " S inner join Artikli on Artikli.ID = S.IDArtikla where S.ID = " & nudID.Value & " group by S.EAN,Artikli.Naziv,S.IDArtikla,Artikli.Sifra,Artikli.Vrsta order by Artikli.Naziv", Nothing, True)
                Dim zid As Integer = -1
                For z As Integer = 0 To dtz.Rows.Count - 1
                    ' ZalihaArtikla is asked for the article's stock at the current moment for the
                    ' selected MT.
                    ArtikliUMinusu = ZalihaArtikla(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd HH:mm:ss"), dtz.Rows(z)("IDArtikla"))
                    ' Adding the document quantity models the stock after reversal. For example,
                    ' stock 5 with quantity -8 gives -3 and the article is listed. Stock -4 with
                    ' quantity 3 gives -1 and is listed too. Stock 2 with quantity 10 gives 12 and
                    ' passes.
                    If ArtikliUMinusu + dtz.Rows(z)("Kolicina") < 0 Then
                        Dim dr As DataRow
                        dr = dta.NewRow()
                        dr("EAN") = dtz.Rows(z)("EAN")
                        dr("Naziv") = dtz.Rows(z)("Naziv")
                        dr("Zaliha") = ArtikliUMinusu
                        dr("UnesenaKolicina") = dtz.Rows(z)("Kolicina")
                        dta.Rows.Add(dr)
                    End If
                Next
                ' A single listed article blocks the storno. The list is shown modally in
                ' frmArtikliUMinusu, and the handler exits without changing data.
                If dta.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    frmArtikliUMinusu.lblMT.Text = cboMT.Text
                    frmArtikliUMinusu.lblDatumDok.Text = Format(Date.Now, "dd.MM.yyyy HH:mm:ss")
                    frmArtikliUMinusu.lblBrojDok.Text = nudBroj.Value
                    If chkOtpremnica.Checked = False Then
                        frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5538, "STORNO VELEPRODAJNOG RAČUNA")
                    Else
                        frmArtikliUMinusu.lblVrstaDok.Text = ml_string(5539, "STORNO OTPREMNICE")
                    End If

                    frmArtikliUMinusu.dgv.DataSource = dta
                    frmArtikliUMinusu.ShowDialog()

                    Exit Sub
                End If

            End If

            ' This expects an OtpremnicaG row for nudIDOtpremnice. A linked delivery record
            ' (IDIsporuke nonzero) allows storno only when its Status is exactly 1.
            Dim dt As DataTable = SelectResult("Select IDIsporuke from OtpremnicaG where ID=" & nudIDOtpremnice.Value, Nothing, True)
            If dt.Rows(0)("IDIsporuke") <> 0 Then
                Dim dt1 As DataTable = SelectResult("Select Status from Isporuke where ID=" & dt.Rows(0)("IDIsporuke"), Nothing, True)
                If dt1.Rows(0)("Status") <> 1 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5540, "OTPREMNICA JE VEZANA ZA DOKUMENT ISPORUKE - OTPREMNICU NE MOŽETE STORNIRATI"), ml_string(5539, "STORNO OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            ' poruka_radim is called with False before the work starts and with True on every
            ' later outcome, including the error paths.
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
            If chkOtpremnica.Checked = True Then
                ' A delivery note storno is done entirely by ZakljuciRacunOtpremnicu, with True as
                ' its third argument. The handler exits either way, so the code below only ever
                ' handles invoices.
                If ZakljuciRacunOtpremnicu(CType(nudID.Value, Int64), CType(nudIDOtpremnice.Value, Int64), True, chkOtpremnica.Checked, cboMT.SelectedValue, lblFakturaIzOtpremnice.Text, dtpDatum.Value, CType(nudBroj.Value, Int64), CType(nudBrojOtpremnice.Value, Int64), CType(nudIDPartner.Value, Int64), txtNapomena.Text, dtpDospijece.Value, chkKonsignacija.Checked, 0) Then
                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                    PostaviRacun()
                    PrikaziStavke()
                    NovaStavka()
                Else
                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                Exit Sub
            End If


            Dim RID As Int64 = 0
            Dim cmd1 As New SqlClient.SqlCommand("", myConnection)
            Dim MaxID As Int64 = 0
            Dim MaxBrojFak As Int64 = 0
            Dim MaxBroj As Int64 = 0
            Dim MaxIDLAST As Int64 = 0
            Dim LastNum As Int64 = 0
            Dim IDFakture As Int64 = 0
            Try

                Dim tr As SqlClient.SqlTransaction
                tr = myConnection.BeginTransaction
                cmd1.Transaction = tr
                Dim sSQL As String

                If chkOtpremnica.Checked = False Then
                    ' The reversal takes the next invoice number for this MT and Godina. For
                    ' example, a highest BrojFakture of 41 gives LastNum 42, and no invoices
                    ' (DBNull) gives 1. With MaxID and MaxBroj still 0, MaxIDLAST is 0 and the
                    ' MaxBrojFak branch decides.
                    sSQL = "Select max(BrojFakture) as ZadnjaFaktura from VPRGlava where MT=" & cboMT.SelectedValue & " and Godina = " & nudGodina.Value
                    cmd1.CommandText = sSQL

                    If IsDBNull(cmd1.ExecuteScalar) Then
                        MaxBrojFak = 0
                    Else
                        MaxBrojFak = cmd1.ExecuteScalar
                    End If
                    If MaxID >= MaxBroj Then
                        MaxIDLAST = MaxID
                    Else
                        If MaxBroj >= MaxID Then
                            MaxIDLAST = MaxBroj
                        End If
                    End If
                    If MaxIDLAST >= MaxBrojFak Then
                        LastNum = MaxIDLAST + 1
                    Else
                        LastNum = MaxBrojFak + 1
                    End If

                End If

                ' The ID concatenates MT padded to 5 digits, the third and fourth digits of
                ' Godina, 9 for consignment or 8 otherwise, and LastNum padded to 10. For example,
                ' MT 12, Godina ending in 07, no consignment and LastNum 42 give
                ' 000120780000000042, stored as 120780000000042.
                Dim newid As Int64 = cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & IIf(chkKonsignacija.Checked, 9, 8) & LastNum.ToString.PadLeft(10, "0")
                Dim vpcentralnomt As Int64 = 0
                Dim ptable As System.Data.DataTable
                ptable = SelectResultThread("select * from PovezanaPoduzeca where idKupac=" & nudIDPartner.Value)
                If ptable.Rows.Count > 0 Then
                    vpcentralnomt = ptable.Rows(0)("centralnomt")
                End If
                'prebacivanje otpremnice u racun
                cmd1.Parameters.Clear()
                ' Free-text fields go in as parameters. @UserOrg is used twice in the insert, for
                ' UserOrg and UserFakture, and a Nothing user name becomes an empty string.
                cmd1.Parameters.AddWithValue("@UserOrg", If(gUserName, ""))
                cmd1.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd1.Parameters.AddWithValue("@Napomena2", txtNapomena2.Text)
                If lblFakturaIzOtpremnice.Text = "0" Then
                    ' IDENTITY_INSERT lets the composed newid be written explicitly. Broj and
                    ' BrojFakture both get LastNum, Auto is 1, and IDStornoRacuna stores the
                    ' original nudID. Tecaj has commas replaced by dots so the decimal stays valid
                    ' inside the SQL text.
                    sSQL = "SET IDENTITY_INSERT VPRGlava ON; INSERT INTO VPRGlava (ID,Godina,MT,Z,Broj,Datum,Dospijece,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2,PDVOslID,IDIsporuke,Auto,IDStornoRacuna) VALUES (" & newid & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) & "," & LastNum & ",'" & Format(Date.Now, "yyyy-MM-dd") & "','" & Format(Date.Now, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'T',0,0,@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," & LastNum & ",'" & Format(Date.Now, "yyyy-MM-dd") & "'," & dtpDatum.Value.Year & ",@UserOrg," & cboValuta.SelectedIndex & "," & Replace(nudTecaj.Value, ",", ".") & ",@Napomena2," & cboOslobodjenja.SelectedValue & "," & If(cboIsporuka.SelectedValue Is Nothing, 0, cboIsporuka.SelectedValue) & ",1," & nudID.Value & "); SET IDENTITY_INSERT VPRGlava OFF"
                    cmd1.CommandText = sSQL
                    cmd1.ExecuteNonQuery()
                    ' The parameters are cleared after each statement so the next command text
                    ' does not carry leftover values.
                    cmd1.Parameters.Clear()
                    RID = newid
                    ' For a plain invoice, only VPRID is cleared on any delivery note pointing at
                    ' the original invoice.
                    sSQL = "UPDATE OtpremnicaG set VPRID=0 where VPRID=" & nudID.Value
                    cmd1.CommandText = sSQL
                    cmd1.ExecuteNonQuery()
                Else
                    sSQL = "SET IDENTITY_INSERT VPRGlava ON; INSERT INTO VPRGlava (ID,Godina,MT,Z,Broj,Datum,Dospijece,PartnerID,VrstaSkladista,Zakljuceno,Storno,UserOrg,DatumOrg,Napomena,BrojFakture,DatumFakture,GodinaFakture,UserFakture,Valuta,Tecaj,Napomena2,PDVOslID,IDIsporuke,Auto,IDStornoRacuna) VALUES (" & newid & "," & nudGodina.Value & "," & cboMT.SelectedValue & "," & ZBO_Z(cboMT.SelectedValue) & "," & LastNum & ",'" & Format(Date.Now, "yyyy-MM-dd") & "','" & Format(Date.Now, "yyyy-MM-dd") & "'," & nudIDPartner.Value & ",'T',0,0,@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Napomena," & LastNum & ",'" & Format(Date.Now, "yyyy-MM-dd") & "'," & dtpDatum.Value.Year & ",@UserOrg," & cboValuta.SelectedIndex & "," & Replace(nudTecaj.Value, ",", ".") & ",@Napomena2," & cboOslobodjenja.SelectedValue & "," & If(cboIsporuka.SelectedValue Is Nothing, 0, cboIsporuka.SelectedValue) & ",1," & nudID.Value & "); SET IDENTITY_INSERT VPRGlava OFF"
                    cmd1.CommandText = sSQL
                    cmd1.ExecuteNonQuery()
                    cmd1.Parameters.Clear()
                    RID = newid
                    ' For an invoice built from delivery notes, BrojFakture is also reset, so
                    ' those notes count as uninvoiced again.
                    sSQL = "Update OtpremnicaG SET VPRID=0, BrojFakture=0 WHERE VPRID=@VPRID"
                    cmd1.CommandText = sSQL
                    cmd1.Parameters.AddWithValue("@VPRID", CLng(nudID.Value))
                    cmd1.ExecuteNonQuery()
                    cmd1.Parameters.Clear()
                End If
                'napravi stavke nove, iste kao i stare samo negativne
                sSQL = "INSERT INTO dbo.VPRStavke( ID ,BrStavke ,IDArtikla ,UnesenaKolicina ,UnesenaCijena ,UdioJMJ ,Kolicina ,NC ,FakturnaCijena , Rabat ,RabatIznos ,Marza ,MarzaIznos ,PDVID ,PDVStopa ,PDVIznos ,Ambalaza ,MPC ,VPC ,EAN ,NazivArtikla ,Napomena ,JMJ , DodanSas ,PPID ,PPStopa ,PPIznos) SELECT " & RID & "  ,BrStavke ,IDArtikla ,-UnesenaKolicina ,UnesenaCijena ,UdioJMJ ,-Kolicina ,NC ,FakturnaCijena , Rabat ,RabatIznos ,Marza ,-MarzaIznos ,PDVID ,PDVStopa ,PDVIznos ,Ambalaza ,MPC ,VPC ,EAN ,NazivArtikla ,Napomena ,JMJ , DodanSas ,PPID ,PPStopa ,PPIznos FROM dbo.VPRStavke WHERE id=" & nudID.Value
                cmd1.CommandText = sSQL
                cmd1.ExecuteNonQuery()
                ' The header, note release and negated lines are committed together before the
                ' document is closed.
                cmd1.Transaction.Commit()

                ' From here on the form shows the reversal document, not the original, so the
                ' close call and the refresh work on RID and LastNum.
                nudID.Value = RID
                nudBroj.Value = LastNum


                'azuriranje
                If ZakljuciRacunOtpremnicu(RID, 0, False, chkOtpremnica.Checked, cboMT.SelectedValue, lblFakturaIzOtpremnice.Text, Date.Now, LastNum, 0, nudIDPartner.Value, txtNapomena.Text, Date.Now, chkKonsignacija.Checked, 0) Then


                    ' The refresh runs only when closing the reversal succeeds. On failure, the
                    ' committed reversal header and lines remain and an error is shown.
                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                    PostaviRacun()
                    PrikaziStavke()
                    NovaStavka()

                Else
                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Catch ex As Exception
                ' Rollback here applies only to failures before the commit above. After it the
                ' committed copy is not undone, only the message is shown.
                If cmd1.Transaction IsNot Nothing AndAlso cmd1.Transaction.Connection IsNot Nothing Then cmd1.Transaction.Rollback()
                ' This message and the hidden busy indicator cover failures both before and after
                ' the commit; the handler returns without the label resets below.
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4836, "GREŠKA KOD SNIMANJA GLAVE DOKUMENTA !"), ml_string(4837, "UNOS GLAVE"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                poruka_radim(True, "", "")
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End Try


            cboMT.Select()

            ' These labels are set back to "0" only after an invoice storno passes the try block.
            ' A delivery note storno has already returned above.
            lblFakturaIzOtpremnice.Text = "0"
            lblAuto.Text = "0"
            lblOtpremnice.Text = "0"
        End If


    End Sub

End Class
