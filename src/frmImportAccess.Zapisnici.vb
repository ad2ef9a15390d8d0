' Copies stock-count records ("zapisnici") from an Access database into SQL Server, and marks
' invoices in SQL Server from flags set in Access. Zapisnici reads through the class-level
' cnAccess connection, which must already be open, and writes through myConnection. It walks
' header rows and, for each, their item rows and matching article rows, inserting them in that
' order. Button1_Click opens cnAccess, choosing the provider from the file extension, then copies
' the Access Ozn flag onto matching MprGlava rows. Both methods reuse the shared rsAccess
' recordset field.
Imports System.Data.SqlClient
Imports ADODB

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when every header and item has been copied, or False after showing the error
    ''' message and closing any open recordsets; a failure partway leaves the rows already inserted
    ''' in place.
    ''' </summary>
    Private Function Zapisnici() As Boolean
        'Import zapisnika
        Dim cmd1 As New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset
        Dim i, BrojRS As Long
        Dim w As Integer
        Dim Porez As Integer
        ' Maps an article's Porez code, used as the index, to a VAT rate in percent; codes outside
        ' 0–4 throw, and the outer handler stops the whole import.
        Dim PorezIznos(4) As Decimal
        Dim RsAccessStavke, RsAccessArtikli As New ADODB.Recordset
        PorezIznos(0) = 0
        PorezIznos(1) = 22
        PorezIznos(2) = 10
        PorezIznos(3) = 23
        PorezIznos(4) = 25
        Try
            If chkTruncateZapisnici.Checked Then 'Čisti postojeće zapisnike pa pa onda prepiše
                cmd1.CommandText = "TRUNCATE TABLE ZapisnikS"
                cmd1.ExecuteNonQuery()
                cmd1.CommandText = "delete ZapisnikG "
                cmd1.ExecuteNonQuery()
                ' Resets the ZapisnikG identity counter after the delete, so a later
                ' identity-generated insert does not continue from the old numbering.
                cmd1.CommandText = "DBCC CHECKIDENT(ZapisnikG, RESEED, 0)"
                cmd1.ExecuteNonQuery()

            End If
            BrojRS = 0
            ProgressBar16.Value = 0

            ' A static cursor is needed so that RecordCount gives the real row count after
            ' MoveLast, which sizes the progress bar.
            rsAccess.Open("Select * from ZapisnikGlava", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                BrojRS = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If
            ProgressBar16.Maximum = BrojRS
            For i = 0 To BrojRS - 1
                ProgressBar16.Value = i
                ' Lets the form repaint and the progress bar move during the long import loop.
                Application.DoEvents()
                Try
                    ' Assigning a DBNull Z to an Integer throws, which sends control to the Catch
                    ' branch below that inserts the same header with Z fixed at 0.
                    w = rsAccess.Fields("Z").Value
                    cmd1.Parameters.Clear()
                    ' IDENTITY_INSERT is turned on inside the same batch so the Access ID is kept
                    ' as the SQL ID, and the item rows inserted later still point at the right
                    ' header by IDZapisnika.
                    cmd1.CommandText = "SET IDENTITY_INSERT ZapisnikG ON " & "INSERT INTO ZapisnikG(ID,Godina,MT,BrojZapisnika,Datum,Zakljuceno,Storno,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z) VALUES(@ID,@Godina,@MT,@BrojZapisnika,@Datum,@Zakljuceno,0,'Prijenos access',@DatumOrg,'Prijenos access',@DatumZaklj,@Z) " & "SET IDENTITY_INSERT ZapisnikG OFF "
                    cmd1.Parameters.AddWithValue("@ID", rsAccess.Fields("ID").Value)
                    cmd1.Parameters.AddWithValue("@Godina", Year(rsAccess.Fields("Datum").Value))
                    cmd1.Parameters.AddWithValue("@MT", rsAccess.Fields("Skladiste").Value)
                    cmd1.Parameters.AddWithValue("@BrojZapisnika", rsAccess.Fields("Broj").Value)
                    ' Dates are sent as invariant "yyyy-MM-dd HH:mm:ss" text, and Datum also fills
                    ' DatumOrg and DatumZaklj, since Access holds only one date.
                    cmd1.Parameters.AddWithValue("@Datum", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd1.Parameters.AddWithValue("@Zakljuceno", IIf(rsAccess.Fields("Zakljuceno").Value = True, 1, 0))
                    cmd1.Parameters.AddWithValue("@DatumOrg", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd1.Parameters.AddWithValue("@DatumZaklj", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd1.Parameters.AddWithValue("@Z", IIf(IsDBNull(rsAccess.Fields("Z").Value), 0, rsAccess.Fields("Z").Value))
                Catch ex As Exception
                    cmd1.Parameters.Clear()
                    cmd1.CommandText = "SET IDENTITY_INSERT ZapisnikG ON " & "INSERT INTO ZapisnikG(ID,Godina,MT,BrojZapisnika,Datum,Zakljuceno,Storno,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z) VALUES(@ID,@Godina,@MT,@BrojZapisnika,@Datum,@Zakljuceno,0,'Prijenos access',@DatumOrg,'Prijenos access',@DatumZaklj,0) " & "SET IDENTITY_INSERT ZapisnikG OFF "
                    cmd1.Parameters.AddWithValue("@ID", rsAccess.Fields("ID").Value)
                    cmd1.Parameters.AddWithValue("@Godina", Year(rsAccess.Fields("Datum").Value))
                    cmd1.Parameters.AddWithValue("@MT", rsAccess.Fields("Skladiste").Value)
                    cmd1.Parameters.AddWithValue("@BrojZapisnika", rsAccess.Fields("Broj").Value)
                    cmd1.Parameters.AddWithValue("@Datum", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd1.Parameters.AddWithValue("@Zakljuceno", IIf(rsAccess.Fields("Zakljuceno").Value = True, 1, 0))
                    cmd1.Parameters.AddWithValue("@DatumOrg", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                    cmd1.Parameters.AddWithValue("@DatumZaklj", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                End Try

                cmd1.ExecuteNonQuery()

                ' The header ID is concatenated into the query text, and items are read in
                ' BrStavke order so line numbers are inserted in sequence.
                RsAccessStavke.Open("Select * from ZapisnikStavke where id=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                Do While Not RsAccessStavke.EOF
                    RsAccessArtikli.Open("Select * from Artikli where Broj=" & RsAccessStavke.Fields("BrojArtikla").Value, cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                    ' When the article is missing from Access, VAT code 1 (22%) is used, and EAN
                    ' and Ambalaza fall back to "" and "0" further down.
                    If RsAccessArtikli.EOF Then
                        Porez = 1
                    Else
                        Porez = RsAccessArtikli.Fields("Porez").Value
                    End If
                    cmd1.Parameters.Clear()
                    cmd1.CommandText = "INSERT INTO ZapisnikS (IDZapisnika,BrStavke,IDArtikla,Zaliha,PDVID,PDVStopa,PDVIznos,EAN,Ambalaza,StaraMPC,NovaMPC) VALUES (@IDZapisnika,@BrStavke,@IDArtikla,@Zaliha,@PDVID,@PDVStopa,@PDVIznos,@EAN,@Ambalaza,@StaraMPC,@NovaMPC)"
                    cmd1.Parameters.AddWithValue("@IDZapisnika", RsAccessStavke.Fields("ID").Value)
                    cmd1.Parameters.AddWithValue("@BrStavke", RsAccessStavke.Fields("BrStavke").Value)
                    cmd1.Parameters.AddWithValue("@IDArtikla", RsAccessStavke.Fields("BrojArtikla").Value)
                    ' Decimal commas from locale-formatted values are swapped for dots, e.g.
                    ' "12,5" is sent as "12.5".
                    cmd1.Parameters.AddWithValue("@Zaliha", Replace(CStr(RsAccessStavke.Fields("Kolicina").Value), ",", "."))
                    cmd1.Parameters.AddWithValue("@PDVID", Porez)
                    cmd1.Parameters.AddWithValue("@PDVStopa", PorezIznos(Porez))
                    ' VAT amount is NovaCijena × rate / 100, e.g. NovaCijena 100 with Porez 3
                    ' gives 100 × 23 / 100 = 23.
                    cmd1.Parameters.AddWithValue("@PDVIznos", Replace(((RsAccessStavke.Fields("NovaCijena").Value * PorezIznos(Porez)) / 100), ",", "."))
                    cmd1.Parameters.AddWithValue("@EAN", If(RsAccessArtikli.EOF, "", "" & Trim(RsAccessArtikli.Fields("Sifra").Value)))
                    cmd1.Parameters.AddWithValue("@Ambalaza", If(RsAccessArtikli.EOF, "0", Replace(RsAccessArtikli.Fields("Ambalaza").Value, ",", ".")))
                    cmd1.Parameters.AddWithValue("@StaraMPC", Replace(RsAccessStavke.Fields("StaraCijena").Value, ",", "."))
                    cmd1.Parameters.AddWithValue("@NovaMPC", Replace(RsAccessStavke.Fields("NovaCijena").Value, ",", "."))
                    cmd1.ExecuteNonQuery()
                    ' The article recordset must be closed before the next item reopens it on the
                    ' following pass.
                    RsAccessArtikli.Close()
                    RsAccessStavke.MoveNext()
                Loop
                RsAccessStavke.Close()

                rsAccess.MoveNext()
            Next i
            ProgressBar16.Value = ProgressBar16.Maximum
            rsAccess.Close()
            Return True
        Catch ex As Exception
            CMessageBox.Show(ex.Message, MLString.ml_string(3941, "Zapisnik"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' State is a bit mask, so the open bit is tested before closing each recordset that
            ' may or may not have been opened when the error struck.
            If (RsAccessArtikli.State And ObjectStateEnum.adStateOpen) <> 0 Then RsAccessArtikli.Close()
            If (RsAccessStavke.State And ObjectStateEnum.adStateOpen) <> 0 Then RsAccessStavke.Close()
            If (rsAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Imports are only allowed on the main database; otherwise the user is told so and nothing is
    ''' opened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
        Else
            ' Dir returns an empty string when the path does not exist, so a missing Access file
            ' is rejected before any connection is tried.
            If Dir(txtLokacijaAccess.Text) = "" Then
                CMessageBox.Show(MLString.ml_string(3911, "Pogrešna putanja access datoteke!"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                cnAccess = New ADODB.Connection
                Try
                    ' Takes the last four characters as the extension, e.g. "C:\a.mdb" (length 8)
                    ' gives Mid(text, 5, 4) = ".mdb"; the test is case-sensitive, so ".MDB" and
                    ' ".accdb" both go to the ACE provider.
                    If Mid(txtLokacijaAccess.Text, Len(txtLokacijaAccess.Text) - 3, 4) = ".mdb" Then
                        cnAccess.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtLokacijaAccess.Text & ";Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER")
                    Else
                        cnAccess.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtLokacijaAccess.Text & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")
                    End If
                Catch ex As Exception
                    CMessageBox.Show(MLString.ml_string(3912, "Greška pri konekciji na access bazu !"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Leaves without touching SQL Server when the Access file cannot be opened.
                    Exit Sub
                End Try
                Dim cmd1 As New SqlCommand("", myConnection)
                rsAccess = New ADODB.Recordset
                Try
                    ' Only Access headers flagged Ozn are read; for each one, the SQL MprGlava row
                    ' with the same ID is marked invoiced, takes BrojR1 as its invoice number, and
                    ' gets DatumFakture copied from its own Datum column.
                    rsAccess.Open("Select ID, BrojR1 from MprGlava where Ozn=True", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                    While Not rsAccess.EOF
                        Dim SQL As String = "Update MprGlava set Fakturirano=1, BrojFakture=@BrojFakture,DatumFakture=Datum where ID=@ID"
                        cmd1.CommandText = SQL
                        cmd1.Parameters.Clear()
                        cmd1.Parameters.AddWithValue("@BrojFakture", rsAccess.Fields("BrojR1").Value)
                        cmd1.Parameters.AddWithValue("@ID", rsAccess.Fields("ID").Value)
                        cmd1.ExecuteNonQuery()
                        rsAccess.MoveNext()
                    End While
                    rsAccess.Close()
                    CMessageBox.Show(MLString.ml_string(3942, "Uspješno ažuriranje virmanskih računa !"), MLString.ml_string(3943, "Kraj"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    ' Any error shows one message, and rows updated before the failure stay
                    ' updated.
                    CMessageBox.Show(MLString.ml_string(3944, "Greška pri ažuriranju Virmanskih računa !") + vbNewLine + ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

End Class
