' Copies the Access PovratniceGlava headers and their PovratniceStavke lines into the SQL Server
' tables PovratG and PovratS, with one header insert per Access row followed by its lines. The
' free-text values VrstaSKL, UserStorno and EAN go in as SqlParameters on the one reused command
' rather than as quoted literals, so its Parameters collection is cleared before each new
' statement. Each line looks up its article in Access Artikli for the tax code and EAN, and its
' columns depend on whether the header's VrstaSKL is "U". The imported headers get their Real
' dates in one update at the end.
Imports ADODB
Imports System.Data.SqlClient
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

#Region "Povrati"
    ''' <summary>
    ''' Returns True when every return was copied. Returns False after showing the error.
    ''' </summary>
    Private Function Povrati() As Boolean
        ' A single command serves every statement, and clearing Parameters before each new text
        ' keeps only that statement's values attached.
        Dim cmdMySQL As New SqlCommand("", myConnection)
        ' RecCount is fixed before the loop; BrojcaSvi is the loop counter shown in the progress
        ' bar.
        Dim RecCount As Long
        Dim BrojcaSvi As Long
        rsAccess = New Recordset()
        ' Porez code of the current line's article, written as PDVID and used to pick the rate
        ' from PDVs.
        Dim PDV As Integer
        ' Rates are percentages indexed by the Access "Porez" code, so a code outside 0 to 4
        ' throws and aborts the whole import.
        Dim PDVs(4) As Decimal
        PDVs(0) = 0
        PDVs(1) = 22
        PDVs(2) = 10
        PDVs(3) = 23
        PDVs(4) = 25
        Dim rsStavkeAccess As New ADODB.Recordset
        Dim rsArtiklAccess As New ADODB.Recordset

        Try
            ' Lines are cleared before headers. The identity of PovratG is reseeded so later
            ' generated IDs restart low.
            If chkTruncatePovrati.Checked Then
                cmdMySQL.CommandText = "TRUNCATE TABLE PovratS"
                cmdMySQL.ExecuteNonQuery()
                cmdMySQL.CommandText = "delete PovratG "
                cmdMySQL.ExecuteNonQuery()
                cmdMySQL.CommandText = "DBCC CHECKIDENT(PovratG, RESEED, 0)"
                cmdMySQL.ExecuteNonQuery()
            End If
            RecCount = 0
            ProgressBar10.Value = 0
            ' A static read-only cursor is what allows MoveLast, MoveFirst and a full RecordCount
            ' below.
            rsAccess.Open("Select * from PovratniceGlava ", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

            If Not rsAccess.EOF Then

                ' Moving to the end before reading RecordCount makes sure the count covers every
                ' row. An empty table leaves it at 0 and the loop does not run.
                rsAccess.MoveLast()
                RecCount = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar10.Maximum = RecCount
            ' Runs RecCount times, e.g. 4 headers give BrojcaSvi 0 to 3, and each pass moves
            ' rsAccess one row forward at its end.
            For BrojcaSvi = 0 To RecCount - 1

                ProgressBar10.Value = BrojcaSvi
                ' DoEvents lets the bar repaint and the form handle input during the import.
                My.Application.DoEvents()
                ' IDENTITY_INSERT is switched on and off in the same batch so the Access ID is
                ' kept, because line items link to it through IDGlave.
                cmdMySQL.CommandText = "SET IDENTITY_INSERT PovratG ON " & _
            "INSERT INTO PovratG(ID,MT,Godina,BrojPovrata,PartnerID,Datum,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z, DatumStorno, UserStorno) VALUES(" & _
            rsAccess.Fields("ID").Value & "," & _
            rsAccess.Fields("Skladiste").Value & "," & _
            Year(rsAccess.Fields("Datum").Value) & "," & _
            rsAccess.Fields("Broj").Value & "," & _
           rsAccess.Fields("Dobavljac").Value & "," & _
            "'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
            "1," & _
            IIf(rsAccess.Fields("Storno").Value = True, 1, 0) & "," & _
            "@VrstaSKL" & ",'" & _
            "Prijenos access" & "','" & _
            Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "','" & _
             "Prijenos access" & "','" & _
            Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                IIf(IsDBNull(rsAccess.Fields("Z").Value), 0, rsAccess.Fields("Z").Value) & ",'" & _
                 Format(IIf(IsDBNull(rsAccess.Fields("DatumStorna").Value), DateSerial(1900, 1, 1), rsAccess.Fields("DatumStorna").Value), "yyyy-MM-dd HH:mm:ss") & "'," & _
                 "@UserStorno" & ") " & _
     "SET IDENTITY_INSERT PovratG OFF "
                cmdMySQL.Parameters.Clear()
                ' Concatenating with "" turns a DBNull into an empty string.
                cmdMySQL.Parameters.AddWithValue("@VrstaSKL", "" & rsAccess.Fields("VrstaSKL").Value)
                cmdMySQL.Parameters.AddWithValue("@UserStorno", "" & IIf(IsDBNull(rsAccess.Fields("UserStorna").Value), "", rsAccess.Fields("UserStorna").Value))
                ' Zakljuceno is always written as 1 and PartnerID comes from Dobavljac. Godina is
                ' the year of Datum, and DatumOrg and DatumZaklj both get Datum. A null Z becomes
                ' 0 and a null DatumStorna becomes DateSerial(1900, 1, 1).
                cmdMySQL.ExecuteNonQuery()


                'Stavke

                rsStavkeAccess.Open("Select * from PovratniceStavke where id=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                ' rsStavkeAccess was opened with the header's ID in BrStavke order. It is closed
                ' after this loop because the same object is reopened for the next header.
                While Not rsStavkeAccess.EOF

                    ' "U" headers use the entered-quantity layout; every other storage type uses
                    ' the margin, packaging and retail price layout.
                    If rsAccess.Fields("VrstaSKL").Value = "U" Then 'ulaz to je sadasja struktura...ostali samo maloprodajna

                        rsArtiklAccess.Open("Select * from Artikli where Broj=" & rsStavkeAccess.Fields("BrojArtikla").Value, cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                        If rsArtiklAccess.EOF Then
                            ' An article missing from Artikli falls back to code 1 and gets an
                            ' empty EAN.
                            PDV = 1
                        Else
                            PDV = rsArtiklAccess.Fields("Porez").Value
                        End If

                        ' Kolicina and NC each fill both the entered and the final column, and
                        ' UdioJMJ is 1. PDVIznos is NC times the rate over 100, e.g. NC 40 with
                        ' code 3 gives 40 * 23 / 100 = 9.2. Replace turns a culture decimal comma
                        ' into the dot SQL expects.
                        cmdMySQL.CommandText = "INSERT INTO PovratS (IDGlave,BrStavke,IDArtikla,UnesenaKolicina,UnesenaCijena,UdioJMJ,Kolicina,NC,PDVID,PDVStopa,PDVIznos,EAN) VALUES (" & _
                               rsStavkeAccess.Fields("ID").Value & "," & _
                               rsStavkeAccess.Fields("BrStavke").Value & "," & _
                               rsStavkeAccess.Fields("BrojArtikla").Value & "," & _
                               Replace(rsStavkeAccess.Fields("Kolicina").Value, ",", ".") & "," & _
                               Replace(rsStavkeAccess.Fields("NC").Value, ",", ".") & "," & _
                                 "1," & _
                               Replace(rsStavkeAccess.Fields("Kolicina").Value, ",", ".") & "," & _
                               Replace(rsStavkeAccess.Fields("NC").Value, ",", ".") & "," & _
                               PDV & "," & _
                               PDVs(PDV) & "," & _
                               Replace(rsStavkeAccess.Fields("NC").Value * PDVs(PDV) / 100, ",", ".") & "," & _
                               "@EAN" & ")"
                        cmdMySQL.Parameters.Clear()
                        ' If() short-circuits, so Sifra is only read when the article was found.
                        cmdMySQL.Parameters.AddWithValue("@EAN", If(rsArtiklAccess.EOF, "", Trim(rsArtiklAccess.Fields("Sifra").Value)))

                        ' Debug.Print only writes in debug builds, and it shows the text with the
                        ' @EAN placeholder, not the parameter's value.
                        Debug.Print(cmdMySQL.CommandText)
                        cmdMySQL.ExecuteNonQuery()
                        ' The article and line recordsets must be closed so they can be reopened
                        ' for the next row.
                        rsArtiklAccess.Close()

                    Else
                        rsArtiklAccess.Open("Select * from Artikli where Broj=" & rsStavkeAccess.Fields("BrojArtikla").Value, cnAccess, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
                        If rsArtiklAccess.EOF Then
                            PDV = 1
                        Else
                            PDV = rsArtiklAccess.Fields("Porez").Value
                        End If

                        ' The margin is (VPC / NC - 1) * 100, e.g. VPC 15 and NC 12 give 25. If()
                        ' short-circuits, so an NC of 0 writes 0 without dividing. The Access
                        ' Marza value goes to MarzaIznos, and the Access PDV amount is copied as
                        ' PDVIznos.
                        cmdMySQL.CommandText = "INSERT INTO PovratS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN) VALUES (" & _
                       rsStavkeAccess.Fields("ID").Value & "," & _
                       rsStavkeAccess.Fields("BrStavke").Value & "," & _
                        rsStavkeAccess.Fields("BrojArtikla").Value & "," & _
                       Replace(rsStavkeAccess.Fields("Kolicina").Value, ",", ".") & "," & _
                       Replace(rsStavkeAccess.Fields("NC").Value, ",", ".") & "," & _
                          If(rsStavkeAccess.Fields("NC").Value = 0, "0", Replace((((rsStavkeAccess.Fields("VPC").Value / rsStavkeAccess.Fields("NC").Value) - 1) * 100), ",", ".")) & "," & _
                       Replace(rsStavkeAccess.Fields("Marza").Value, ",", ".") & "," & _
                       PDV & "," & _
                       PDVs(PDV) & "," & _
                       Replace(rsStavkeAccess.Fields("PDV").Value, ",", ".") & "," & _
                       Replace(rsStavkeAccess.Fields("Ambalaza").Value, ",", ".") & "," & _
                       Replace(rsStavkeAccess.Fields("MPC").Value, ",", ".") & "," & _
                       "@EAN" & ")"
                        cmdMySQL.Parameters.Clear()
                        ' The EAN is the trimmed Sifra, or an empty string when the article was
                        ' not found.
                        cmdMySQL.Parameters.AddWithValue("@EAN", If(rsArtiklAccess.EOF, "", Trim(rsArtiklAccess.Fields("Sifra").Value)))

                        Debug.Print(cmdMySQL.CommandText)
                        cmdMySQL.ExecuteNonQuery()
                        rsArtiklAccess.Close()
                    End If
                    rsStavkeAccess.MoveNext()
                End While


                rsStavkeAccess.Close()

                rsAccess.MoveNext()

            Next

            ' Removes the @EAN parameter left from the last line, since the final update uses
            ' none.
            cmdMySQL.Parameters.Clear()
            ' Runs after all headers are inserted and touches only rows marked with the import
            ' user, copying DatumZaklj and DatumStorno into the Real columns.
            cmdMySQL.CommandText = "Update PovratG set RealDatumZaklj=DatumZaklj, RealDatumStorno=DatumStorno where UserOrg='Prijenos access'"
            cmdMySQL.ExecuteNonQuery()
            ProgressBar10.Value = ProgressBar10.Maximum
            rsAccess.Close()
            Return True
        Catch ex As Exception
            ' No transaction wraps the inserts, so rows written before an error stay in SQL
            ' Server.
            CMessageBox.Show(ex.Message, "Povrat", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Each recordset is closed only when open, and rsAccess is cleared so a later import
            ' creates a new one.
            If rsArtiklAccess.State = ObjectStateEnum.adStateOpen Then rsArtiklAccess.Close()
            If rsStavkeAccess.State = ObjectStateEnum.adStateOpen Then rsStavkeAccess.Close()
            If rsAccess.State = ObjectStateEnum.adStateOpen Then rsAccess.Close()
            rsAccess = Nothing
            Return False

        End Try

    End Function
#End Region

End Class
