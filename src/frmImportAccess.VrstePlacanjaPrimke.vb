' Copies payment types, and receipt headers with their line items, from an Access database into
' SQL Server, reading the source through ADODB recordsets on cnAccess and writing through
' parameterised SqlCommands on modSmartOffice.myConnection. Each function clears its target tables
' first, then counts the source rows to size a progress bar. It inserts one target row per source
' row, reusing one command whose parameters are cleared before each statement. Both functions use
' the class-level rsAccess recordset and need cnAccess already open; each returns True on success
' or shows the error and returns False.
Imports ADODB
Imports System.Data.SqlClient

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the VrstePlacanja table from the Access table of the same name, deriving a Vrsta
    ''' code from each source ID.
    ''' </summary>
    Private Function VrstePlacanja() As Boolean
        Dim cmd As SqlClient.SqlCommand = New SqlCommand("", modSmartOffice.myConnection)
        Dim Vrsta As Integer
        rsAccess = New Recordset

        Try
            ' The target is emptied on every call, so source IDs can be inserted unchanged without
            ' colliding with earlier runs.
            cmd.CommandText = "TRUNCATE TABLE VrstePlacanja"
            cmd.ExecuteNonQuery()

            Dim brisqlServer As Long = 0
            Dim broj As Long = 0

            ProgressBar6.Value = 0
            rsAccess.Open("Select * from VrstePlacanja ", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

            ' With a static cursor, moving to the last row makes RecordCount reliable; an empty
            ' source leaves the count at 0 and skips the loop.
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                brisqlServer = CLng(rsAccess.RecordCount)
                rsAccess.MoveFirst()
            End If
            ProgressBar6.Maximum = CInt(brisqlServer)

            ' The loop runs a fixed number of times from the count rather than testing EOF, so
            ' MoveNext at the end of the body keeps the recordset in step with broj.
            For broj = 0 To brisqlServer - 1
                ProgressBar6.Value = CInt(broj)
                My.Application.DoEvents()

                ' ID 0 gives Vrsta 0, ID 7 gives 2 and ID 8 gives 3, while any other ID, for
                ' example 5, falls through to 1.
                If rsAccess.Fields.Item("ID").Value = 0 Then
                    Vrsta = 0
                Else
                    If rsAccess.Fields.Item("ID").Value = 7 Then
                        Vrsta = 2
                    Else
                        If rsAccess.Fields.Item("ID").Value = 8 Then
                            Vrsta = 3
                        Else
                            Vrsta = 1
                        End If
                    End If
                End If

                cmd.CommandText = "INSERT INTO VrstePlacanja(ID,Naziv,Popust,Aktivno,Vrsta) VALUES(@ID,@Naziv,@Popust,@Aktivno,@Vrsta)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID", rsAccess.Fields.Item("ID").Value)
                ' Concatenating with an empty string turns a null Naziv into an empty string
                ' instead of passing DBNull.
                cmd.Parameters.AddWithValue("@Naziv", "" & rsAccess.Fields.Item("Naziv").Value)
                cmd.Parameters.AddWithValue("@Popust", rsAccess.Fields.Item("Popust").Value)
                ' The Access boolean is stored as 1 or 0.
                cmd.Parameters.AddWithValue("@Aktivno", IIf(rsAccess.Fields.Item("Aktivno").Value = True, 1, 0))
                cmd.Parameters.AddWithValue("@Vrsta", Vrsta)
                cmd.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ProgressBar6.Value = ProgressBar6.Maximum

            rsAccess.Close()
            Return True

        Catch ex As Exception
            CMessageBox.Show(ex.Message, MLString.ml_string(545, "Vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The recordset is closed only if the failure happened while it was open, since
            ' closing a closed recordset raises its own error.
            If (rsAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies PrimkeGlava headers into PrimkeG, keeping their IDs, and for each header copies its
    ''' PrimkeStavke rows into PrimkeS. The item columns are mapped differently depending on the
    ''' header's VrstaSKL value.
    ''' </summary>
    Private Function Primke() As Boolean
        Dim cmd As SqlClient.SqlCommand = New SqlCommand("", modSmartOffice.myConnection)
        Dim sifra, pp As String, Vrsta As Integer
        rsAccess = New Recordset
        ' Rate table indexed by an article's Porez code; the code is also written as PDVID and the
        ' rate as PDVStopa.
        Dim ipdv(4) As Decimal

        Dim rss As Recordset = New Recordset
        Dim rsArtAcc As Recordset = New Recordset

        ipdv(0) = 0D
        ipdv(1) = CDec(22)
        ipdv(2) = CDec(10)
        ipdv(3) = CDec(23)
        ipdv(4) = CDec(25)

        Try
            ' Clearing is optional; without it, imported rows are added to whatever PrimkeG and
            ' PrimkeS already hold.
            If chkTruncatePrimke.Checked Then
                cmd.CommandText = "TRUNCATE TABLE PrimkeS"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "delete PrimkeG "
                cmd.ExecuteNonQuery()

                ' After the delete, reseeding to 0 makes the next generated PrimkeG ID equal 1.
                cmd.CommandText = "DBCC CHECKIDENT(PrimkeG, RESEED, 0)"
                cmd.ExecuteNonQuery()
            End If

            Dim brisqlServer As Long = 0
            Dim broj As Long = 0

            ProgressBar9.Value = 0
            rsAccess.Open("Select * from PrimkeGlava ", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                brisqlServer = CLng(rsAccess.RecordCount)
                rsAccess.MoveFirst()
            End If
            ProgressBar9.Maximum = CInt(brisqlServer)

            For broj = 0 To brisqlServer - 1
                ProgressBar9.Value = CInt(broj)
                My.Application.DoEvents()

                ' Identity insert is switched on and off within the same batch, so each header
                ' keeps its Access ID and the items, whose IDGlave comes from the same ID, stay
                ' linked to it.
                cmd.CommandText = "SET IDENTITY_INSERT PrimkeG ON " & _
                    "INSERT INTO PrimkeG(ID,MT,Godina,BrojPrimke,Datum,PartnerID,Otpremnica,Racun," & _
                    "Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z,DatumStorno, UserStorno) VALUES(" & _
                    "@ID,@MT,@Godina,@BrojPrimke,@Datum,@PartnerID,@Otpremnica,@Racun,1,@Storno,@VrstaSkladista," & _
                    "'Prijenos access',@DatumOrg,'Prijenos access',@DatumZaklj,@Z,@DatumStorno,@UserStorno) " & _
                    "SET IDENTITY_INSERT PrimkeG OFF "
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID", rsAccess.Fields.Item("ID").Value)
                cmd.Parameters.AddWithValue("@MT", rsAccess.Fields.Item("Skladiste").Value)
                ' Godina is taken from the year of Datum, so a receipt dated in 2015 gets Godina
                ' 2015.
                cmd.Parameters.AddWithValue("@Godina", Year(rsAccess.Fields.Item("Datum").Value))
                cmd.Parameters.AddWithValue("@BrojPrimke", rsAccess.Fields.Item("Broj").Value)
                cmd.Parameters.AddWithValue("@Datum", rsAccess.Fields.Item("Datum").Value)
                cmd.Parameters.AddWithValue("@PartnerID", rsAccess.Fields.Item("Dobavljac").Value)
                cmd.Parameters.AddWithValue("@Otpremnica", "" & rsAccess.Fields.Item("Otpremnica").Value)
                cmd.Parameters.AddWithValue("@Racun", "" & rsAccess.Fields.Item("Racun").Value)
                cmd.Parameters.AddWithValue("@Storno", IIf(rsAccess.Fields.Item("Storno").Value = True, 1, 0))
                cmd.Parameters.AddWithValue("@VrstaSkladista", "" & rsAccess.Fields.Item("VrstaSKL").Value)
                ' Both the creation and the closing date are set to the receipt date, and every
                ' header is written as closed (Zakljuceno 1).
                cmd.Parameters.AddWithValue("@DatumOrg", rsAccess.Fields.Item("Datum").Value)
                cmd.Parameters.AddWithValue("@DatumZaklj", rsAccess.Fields.Item("Datum").Value)
                ' Null Access values get defaults: Z becomes 0, DatumStorno becomes 1 January 1900
                ' and UserStorno becomes an empty string.
                cmd.Parameters.AddWithValue("@Z", IIf(IsDBNull(rsAccess.Fields.Item("Z").Value), 0, rsAccess.Fields.Item("Z").Value))
                cmd.Parameters.AddWithValue("@DatumStorno", IIf(IsDBNull(rsAccess.Fields.Item("DatumStorna").Value), DateSerial(1900, 1, 1), rsAccess.Fields.Item("DatumStorna").Value))
                cmd.Parameters.AddWithValue("@UserStorno", IIf(IsDBNull(rsAccess.Fields.Item("UserStorna").Value), "", rsAccess.Fields.Item("UserStorna").Value))
                cmd.ExecuteNonQuery()

                ' Items are fetched by the header ID and read in BrStavke order, so they are
                ' inserted in their original sequence.
                rss.Open("Select * from PrimkeStavke where id=" & rsAccess.Fields.Item("ID").Value & " order by BrStavke", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

                While Not rss.EOF
                    ' Headers with VrstaSKL "U" store MPC, MarzaIznos and MarzaPosto in the
                    ' Unesena and UdioJMJ columns and write zero for margin, packaging and MPC;
                    ' other headers copy those fields into their own columns.
                    If rsAccess.Fields.Item("VrstaSKL").Value = "U" Then
                        rsArtAcc.Open("Select * from Artikli where Broj=" & rss.Fields.Item("BrojArt").Value, cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                        sifra = ""
                        ' When no article matches BrojArt, rate code 1 and an empty EAN are used
                        ' instead of failing.
                        If rsArtAcc.EOF Then
                            Vrsta = 1 : sifra = ""
                        Else
                            Vrsta = rsArtAcc.Fields.Item("Porez").Value : sifra = rsArtAcc.Fields.Item("Sifra").Value
                        End If

                        cmd.CommandText = "INSERT INTO PrimkeS " & _
                            "(IDGlave,BrStavke,IDArtikla,UnesenaKolicina,UnesenaCijena,UdioJMJ,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN) VALUES (" & _
                            "@IDGlave,@BrStavke,@IDArtikla,@UnesenaKolicina,@UnesenaCijena,@UdioJMJ,@Kolicina,@NC,@FakturnaCijena,@Rabat,@RabatIznos," & _
                            "0,0,@PDVID,@PDVStopa,@PDVIznos,0,0,@EAN)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@IDGlave", rss.Fields.Item("ID").Value)
                        cmd.Parameters.AddWithValue("@BrStavke", rss.Fields.Item("BrStavke").Value)
                        cmd.Parameters.AddWithValue("@IDArtikla", rss.Fields.Item("BrojArt").Value)
                        cmd.Parameters.AddWithValue("@UnesenaKolicina", rss.Fields.Item("MPC").Value)
                        cmd.Parameters.AddWithValue("@UnesenaCijena", rss.Fields.Item("MarzaIznos").Value)
                        cmd.Parameters.AddWithValue("@UdioJMJ", rss.Fields.Item("MarzaPosto").Value)
                        cmd.Parameters.AddWithValue("@Kolicina", rss.Fields.Item("Kolicina").Value)
                        cmd.Parameters.AddWithValue("@NC", rss.Fields.Item("Nabava").Value)
                        cmd.Parameters.AddWithValue("@FakturnaCijena", rss.Fields.Item("Fakturna").Value)
                        cmd.Parameters.AddWithValue("@Rabat", rss.Fields.Item("RbtPosto").Value)
                        cmd.Parameters.AddWithValue("@RabatIznos", rss.Fields.Item("RbtIznos").Value)
                        cmd.Parameters.AddWithValue("@PDVID", Vrsta)
                        ' A Porez code outside 0 to 4 makes the array lookup throw, which ends the
                        ' whole import in the catch block.
                        cmd.Parameters.AddWithValue("@PDVStopa", ipdv(Vrsta))
                        ' The amount is the purchase price times the rate over 100; with Nabava
                        ' 200 and code 3 that is 200 * 23 / 100 = 46.
                        cmd.Parameters.AddWithValue("@PDVIznos", rss.Fields.Item("Nabava").Value * ipdv(Vrsta) / 100)
                        cmd.Parameters.AddWithValue("@EAN", sifra)
                        cmd.ExecuteNonQuery()
                        ' The article recordset is closed after each item because the same object
                        ' is reopened for the next one.
                        rsArtAcc.Close()
                    Else
                        ' Same article lookup as above, here keeping the code in pp for the EAN
                        ' column.
                        rsArtAcc.Open("Select * from Artikli where Broj=" & rss.Fields.Item("BrojArt").Value, cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                        pp = ""
                        If rsArtAcc.EOF Then
                            Vrsta = 1 : pp = ""
                        Else
                            Vrsta = rsArtAcc.Fields.Item("Porez").Value : pp = rsArtAcc.Fields.Item("Sifra").Value
                        End If

                        cmd.CommandText = "INSERT INTO PrimkeS " & _
                            "(IDGlave,BrStavke,IDArtikla,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN) VALUES (" & _
                            "@IDGlave,@BrStavke,@IDArtikla,@Kolicina,@NC,@FakturnaCijena,@Rabat,@RabatIznos,@Marza,@MarzaIznos," & _
                            "@PDVID,@PDVStopa,@PDVIznos,@Ambalaza,@MPC,@EAN)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@IDGlave", rss.Fields.Item("ID").Value)
                        cmd.Parameters.AddWithValue("@BrStavke", rss.Fields.Item("BrStavke").Value)
                        cmd.Parameters.AddWithValue("@IDArtikla", rss.Fields.Item("BrojArt").Value)
                        cmd.Parameters.AddWithValue("@Kolicina", rss.Fields.Item("Kolicina").Value)
                        cmd.Parameters.AddWithValue("@NC", rss.Fields.Item("Nabava").Value)
                        cmd.Parameters.AddWithValue("@FakturnaCijena", rss.Fields.Item("Fakturna").Value)
                        cmd.Parameters.AddWithValue("@Rabat", rss.Fields.Item("RbtPosto").Value)
                        cmd.Parameters.AddWithValue("@RabatIznos", rss.Fields.Item("RbtIznos").Value)
                        cmd.Parameters.AddWithValue("@Marza", rss.Fields.Item("MarzaPosto").Value)
                        cmd.Parameters.AddWithValue("@MarzaIznos", rss.Fields.Item("MarzaIznos").Value)
                        cmd.Parameters.AddWithValue("@PDVID", Vrsta)
                        cmd.Parameters.AddWithValue("@PDVStopa", ipdv(Vrsta))
                        cmd.Parameters.AddWithValue("@PDVIznos", rss.Fields.Item("Nabava").Value * ipdv(Vrsta) / 100)
                        cmd.Parameters.AddWithValue("@Ambalaza", rss.Fields.Item("Ambalaza").Value)
                        cmd.Parameters.AddWithValue("@MPC", rss.Fields.Item("MPC").Value)
                        cmd.Parameters.AddWithValue("@EAN", pp)
                        cmd.ExecuteNonQuery()
                        rsArtAcc.Close()
                    End If

                    rss.MoveNext()
                End While

                ' The item recordset must be closed before the next header reopens it, and the
                ' header cursor then moves on to match broj.
                rss.Close()
                rsAccess.MoveNext()
            Next

            cmd.Parameters.Clear()
            ' Copies the closing and cancellation dates into their Real columns for every imported
            ' header, including ones left from earlier runs when the tables were not cleared.
            cmd.CommandText = "Update PrimkeG set RealDatumZaklj=DatumZaklj, RealDatumStorno=DatumStorno where UserOrg='Prijenos access'"
            cmd.ExecuteNonQuery()

            ProgressBar9.Value = ProgressBar9.Maximum
            rsAccess.Close()
            Return True

        Catch ex As Exception
            ' No transaction wraps the inserts, so headers and items written before the error
            ' remain in SQL Server after False is returned.
            CMessageBox.Show(ex.Message, "Primke", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Each recordset is closed only if it is still open, because the error can occur at
            ' any nesting level.
            If (rsArtAcc.State And ObjectStateEnum.adStateOpen) <> 0 Then rsArtAcc.Close()
            If (rss.State And ObjectStateEnum.adStateOpen) <> 0 Then rss.Close()
            If (rsAccess.State And ObjectStateEnum.adStateOpen) <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

End Class
