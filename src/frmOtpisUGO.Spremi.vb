' Saves one item of a write-off document from this form and fills the item fields for a chosen
' article. The save handler checks the database, the article, quantity and unit share, the user's
' permission and an open fiscal day. For a new document it creates the OtpisG header and its first
' OtpisS item; otherwise it inserts or updates one OtpisS item under the existing header. Each
' branch runs in one transaction on myConnection, and after commit the views are refreshed and
' NovaStavka clears the entry fields. PostaviArtikl loads name, tax, EAN and the latest nc value
' for the article whose ID is in nudIDArtikla.
Imports System.Data.SqlClient

Partial Public Class frmOtpisUGO
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If (Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ")) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If (nudIDArtikla.Value = 0) Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If
        If (nudKolicina.Value = 0) Then
            Poruka(ml_string(4779, "UNESITE KOLIČINU"))
            nudKolicina.Focus()
            Exit Sub
        End If
        If (nudUdioJMJ.Value = 0) Then
            Poruka(ml_string(4780, "UNESITE UDIO JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        End If
        ' A zero nudIDOtp means no header is saved yet, so permission 109 is checked for a new
        ' document and 110 for adding to or changing an existing one.
        If (nudIDOtp.Value = 0) Then
            If (Not DozvolaOK(109, gUserID, True)) Then
                Exit Sub
            End If
        Else
            If (Not DozvolaOK(110, gUserID, True)) Then
                Exit Sub
            End If
        End If

        ' The same ZBO_Z result is written into the header's Z column below, so saving stops when
        ' it returns Nothing.
        If (ZBO_Z(cboMT.SelectedValue) = Nothing) Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        Dim IDGlave As Long
        Dim Potvrdjeno As Boolean = False
        Dim RedSQL As String = ""

        Dim SPK As SqlClient.SqlCommand
        Dim RSTemp As DataTable
        ' The command starts with empty text. Each branch sets its text and parameters before
        ' running it, and the transaction attached to it is the one the commit and the catch block
        ' use.
        SPK = New SqlCommand(RedSQL, myConnection)
        RSTemp = New DataTable

        Try
            If nudIDOtp.Value = 0 Then
                ' nudSpremanje is True only while PrikaziBrojDok runs. nudBroj is read right after
                ' that call, so the number it leaves there becomes part of the ID.
                nudSpremanje = True
                PrikaziBrojDok()
                nudSpremanje = False
                Dim dio1, dio2, dio3 As String
                dio1 = cboMT.SelectedValue.ToString.PadLeft(5, "0")
                dio2 = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                dio3 = "0"
                ' The ID is built as 5-digit MT, 2-digit year, a "0", then a 10-digit number. For
                ' example, MT 12, year 2024 and number 37 give "00012" & "24" & "0" &
                ' "0000000037", stored as the Long 122400000000037.
                IDGlave = (dio1 & dio2 & dio3 & nudBroj.Value.ToString.PadLeft(10, "0"))

                ' IDENTITY_INSERT is switched on only for this batch so the composed ID can go
                ' into the identity column. The document date is written as yyyy-MM-dd and
                ' donacija as 1 or 0 from the checkbox.
                RedSQL = "SET IDENTITY_INSERT OtpisG ON; " & _
                    "INSERT INTO OtpisG (ID, MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno,donacija) " & _
                    " VALUES (" & IDGlave & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "',@Napomena" & _
                    ",0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "'," & ZBO_Z(cboMT.SelectedValue) & ",0,0," & If(chkDonacija.Checked, "1", "0") & " ); SET IDENTITY_INSERT OtpisG OFF"


                Dim MyTrans As SqlTransaction
                MyTrans = myConnection.BeginTransaction
                SPK.Transaction = MyTrans

                SPK.CommandText = RedSQL
                SPK.Parameters.Clear()
                SPK.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                ' When My.User.Name is Nothing an empty string is passed, so the parameter always
                ' has a value.
                SPK.Parameters.AddWithValue("@UserOrg", If(My.User.Name, ""))
                SPK.ExecuteNonQuery()

                ' The new ID goes into nudIDOtp before the item insert, which reads it. The catch
                ' block sets it back to 0 if the save does not commit.
                nudIDOtp.Value = IDGlave

                ' Decimal values become text in the current culture, so the comma is replaced,
                ' e.g. 12,5 becomes 12.5 for SQL. Kolicina and NC take the unit-converted JMJ
                ' values, while the entered quantity and price go to UnesenaKolicina and
                ' UnesenaCijena.
                RedSQL = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN) VALUES (" & _
                nudIDOtp.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & _
                Replace(nudKolicinaJMJ.Value, ",", ".") & "," & Replace(nudCijenaJMJ.Value, ",", ".") & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & "," & _
                nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & ",@EAN)"

                SPK.CommandText = RedSQL
                SPK.Parameters.Clear()
                SPK.Parameters.AddWithValue("@EAN", txtEAN.Text)
                SPK.ExecuteNonQuery()
            Else
                ' The header ID and item number decide between insert and update. This lookup runs
                ' before any transaction is opened.
                RSTemp = SelectResult("Select * from OtpisS where IDGlave=" & nudIDOtp.Value & " and BrStavke=" & nudRB.Value, Nothing, True)
                If RSTemp.Rows.Count = 0 Then
                    'INSERT
                    RedSQL = "INSERT INTO OtpisS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN) VALUES (" & _
                    nudIDOtp.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & "," & _
                    Replace(nudKolicinaJMJ.Value, ",", ".") & "," & Replace(nudCijenaJMJ.Value, ",", ".") & "," & Replace(nudKolicina.Value, ",", ".") & "," & Replace(nudCijena.Value, ",", ".") & "," & Replace(nudUdioJMJ.Value, ",", ".") & "," & _
                    nudPDVID.Value & "," & Replace(nudPDVP.Value, ",", ".") & "," & Replace(nudPDV.Value, ",", ".") & ",@EAN)"
                    Dim MyTrans As SqlTransaction
                    MyTrans = myConnection.BeginTransaction
                    SPK.Transaction = MyTrans

                    SPK.CommandText = RedSQL
                    SPK.Parameters.Clear()
                    SPK.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    SPK.ExecuteNonQuery()
                Else
                    'UPDATE
                    Dim MyTrans As SqlTransaction
                    MyTrans = myConnection.BeginTransaction
                    SPK.Transaction = MyTrans

                    ' Every value column of the item is rewritten, but IDArtikla is not, so the
                    ' existing row keeps its article.
                    RedSQL = "UPDATE OtpisS SET " & _
                    "Kolicina = " & Replace(nudKolicinaJMJ.Value, ",", ".") & ",NC = " & Replace(nudCijenaJMJ.Value, ",", ".") & ",UnesenaKolicina = " & Replace(nudKolicina.Value, ",", ".") & ",UnesenaCijena = " & Replace(nudCijena.Value, ",", ".") & ",UDIOJMJ = " & Replace(nudUdioJMJ.Value, ",", ".") & ",PDVID = " & nudPDVID.Value & ",PDVStopa = " & Replace(nudPDVP.Value, ",", ".") & ",PDVIznos = " & Replace(nudPDV.Value, ",", ".") & ",EAN =@EAN " & _
                    "WHERE IDGlave = " & nudIDOtp.Value & " AND BrStavke = " & nudRB.Value

                    SPK.CommandText = RedSQL
                    SPK.Parameters.Clear()
                    SPK.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    SPK.ExecuteNonQuery()
                End If


            End If
            ' One commit covers whichever branch ran. For a new document, the header and its first
            ' item commit together.
            SPK.Transaction.Commit()
            ' Potvrdjeno is set before the refresh calls, so a failure in them does not reset
            ' nudIDOtp. After commit the transaction has no connection, so the catch block skips
            ' the rollback.
            Potvrdjeno = True
            PrikaziOtpis()
            PrikaziStavke()
            NovaStavka()
            txtEAN.Select()
        Catch ex As Exception
            ' SPK.Transaction is still Nothing when the failure comes before BeginTransaction. Its
            ' Connection is Nothing once it has been committed or rolled back.
            If SPK.Transaction IsNot Nothing AndAlso SPK.Transaction.Connection IsNot Nothing Then
                SPK.Transaction.Rollback()
            End If
            ' IDGlave is only set in the new-document branch, so only a failed new header resets
            ' nudIDOtp and lets the next save build a header again.
            If IDGlave <> 0 AndAlso Not Potvrdjeno Then
                nudIDOtp.Value = 0
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, ml_string(4758, "SPREMANJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the item entry fields after a successful save while keeping the document header.
    ''' </summary>
    Public Sub NovaStavka()
        txtEAN.Text = Nothing
        lblNazivArtikla.Text = Nothing

        nudIDArtikla.Value = 0
        nudKolicina.Value = 0
        nudKolicinaJMJ.Value = 0
        nudCijena.Value = 0
        nudCijenaJMJ.Value = 0
        ' UdioJMJ starts at 1 rather than 0, so the next save does not stop at the unit-share
        ' check. PDVID starts at 1.
        nudUdioJMJ.Value = 1
        nudPDV.Value = 0
        nudPDVID.Value = 1
        nudPDVP.Value = 0
        nudIznos.Value = 0
        txtEAN.Enabled = True
    End Sub
    ''' <summary>
    ''' Reads the article from nudIDArtikla.Value. Any failed lookup ends in the single message in
    ''' the catch block.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim RSArtikl As DataTable
        Dim RSEAN As DataTable
        Dim ima As Boolean
        Try
            ' If no article row exists, Rows.Item(0) throws and the catch block shows the error.
            RSArtikl = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = RSArtikl.Rows.Item(0).Item("Naziv")
            nudPDVID.Value = RSArtikl.Rows.Item(0).Item("Porez")
            RSArtikl = SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)
            ' When the tax ID has no PoreziPDV row, nudPDVP keeps its previous value and the EAN
            ' text is selected for a new entry.
            If RSArtikl.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4147, "PDV nije definiran !!!"), ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
            Else
                nudPDVP.Value = RSArtikl.Rows.Item(0).Item("Stopa")
            End If

            ima = False

            ' The first EAN flagged GlavniEAN is used, otherwise the first EAN row; with no rows
            ' txtEAN keeps its text.
            RSEAN = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If RSEAN.Rows.Count > 0 Then
                For i As Integer = 0 To RSEAN.Rows.Count - 1
                    If RSEAN.Rows.Item(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = RSEAN.Rows.Item(i).Item("EAN")
                        ima = True
                        Exit For
                    Else
                        ima = False
                    End If
                Next
                If Not ima Then
                    txtEAN.Text = RSEAN.Rows.Item(0).Item("EAN")
                End If
            End If

            RSEAN = Nothing

            '+++++++Zadnja NC proizvoda++++++++++++
            Dim RSUl As DataTable
            Dim NC, vc As Decimal
            Dim maxDatum As DateTime
            Dim Kol As Decimal


            NC = 0
            vc = 0
            Kol = 0
            ' The cut-off is the end of the document day, so entries from that whole day are
            ' included.
            RSUl = mNCArtikla(cboMT.SelectedValue, nudIDArtikla.Value, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), mStanjeArtikala)
            If Not IsNothing(RSUl) Then
                maxDatum = FindMaxDataTableValue(RSUl, "datum")
                ' The maximum date is formatted with milliseconds so the string filter matches the
                ' stored value exactly. (0) takes the first row when several share that time.
                NC = RSUl.Select("datum='" & Format(maxDatum, "yyyy-MM-dd HH:mm:ss.fff") & "'")(0).Item("nc")
                nudCijenaJMJ.Value = NC
                SendKeys.Send(vbTab) 'obavezno zbog sračunavanja!
            End If
            RSUl = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

End Class
