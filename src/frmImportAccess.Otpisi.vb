' Copies the Access OtpisGlava headers and their OtpisStavke lines into the SQL Server tables
' OtpisG and OtpisS, in the same order as the other imports of this form: optional clearing, then
' one header insert per Access row followed by its lines. Each line looks up its article in Access
' Artikli for the tax code and EAN. Headers are always written with Zakljuceno 1. Lines of "U"
' headers also carry the ProdArtikal fields, while the others carry margin, packaging and retail
' price. ProgressBar11 shows progress.
Imports System.Data.SqlClient

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result is set through the function name: True after the final update, False in the
    ''' Catch.
    ''' </summary>
    Private Function Otpisi() As Boolean
        ' Holds the Porez code of the current line's article; it is written as PDVID and used as
        ' the index into Stope.
        Dim intCjenovnik As Integer
        Dim intCount As Long

        Dim cmd As New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset
        Dim Stope(4) As Decimal
        Dim rsStavke As New ADODB.Recordset
        Dim rsArtikli As New ADODB.Recordset
        Stope(0) = 0
        Stope(1) = 22
        Stope(2) = 10
        Stope(3) = 23
        Stope(4) = 25

        Try

            If chkTruncateOtpisi.Checked = True Then
                cmd.CommandText = "TRUNCATE TABLE OtpisS"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "delete OtpisG "
                cmd.ExecuteNonQuery()

                ' OtpisG is emptied with DELETE, so its identity is reset here. The next generated
                ' ID is 1.
                cmd.CommandText = "DBCC CHECKIDENT(OtpisG, RESEED, 0)"
                cmd.ExecuteNonQuery()
            End If


            intCount = 0
            ProgressBar11.Value = 0
            rsAccess.Open("Select * from OtpisGlava ", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rsAccess.EOF Then
                ' Moves to the end so RecordCount covers every row of the static cursor, then back
                ' to the first. An empty table leaves intCount at 0 and the loop does not run.
                rsAccess.MoveLast()
                intCount = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            Dim x As Long
            ProgressBar11.Maximum = intCount

            ' x runs from 0 to intCount - 1, so 5 headers give 0 to 4, and the bar only reaches
            ' its Maximum after the loop.
            For x = 0 To intCount - 1

                ProgressBar11.Value = x

                ' DoEvents repaints the bar and processes input between headers, since the import
                ' runs on the UI thread.
                My.Application.DoEvents()

                ' IDENTITY_INSERT keeps the Access header IDs, so the line items below, which
                ' carry the same ID as IDGlave, stay linked to their header.
                cmd.CommandText = "SET IDENTITY_INSERT OtpisG ON " & _
                    "INSERT INTO OtpisG(ID,MT,Godina,BrojOtpisa,Datum,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z, DatumStorno, UserStorno) VALUES(" & rsAccess.Fields("ID").Value & "," & rsAccess.Fields("Skladiste").Value & "," & _
                    Year(rsAccess.Fields("Datum").Value) & "," & rsAccess.Fields("Broj").Value & ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                    "1," & IIf(rsAccess.Fields("Storno").Value = True, 1, 0) & ",'" & Replace(rsAccess.Fields("VrstaSKL").Value & "", "'", "''") & "','" & "Prijenos access" & "','" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "','" & "Prijenos access" & "','" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                    IIf(IsDBNull(rsAccess.Fields("Z").Value), 0, rsAccess.Fields("Z").Value) & ",'" & Format(IIf(IsDBNull(rsAccess.Fields("DatumStorna").Value), DateSerial(1900, 1, 1), rsAccess.Fields("DatumStorna").Value), "yyyy-MM-dd HH:mm:ss") & "','" & Replace(IIf(IsDBNull(rsAccess.Fields("UserStorna").Value), "", rsAccess.Fields("UserStorna").Value) & "", "'", "''") & "') " & _
                    "SET IDENTITY_INSERT OtpisG OFF "

                ' Godina comes from the year of Datum, and DatumOrg and DatumZaklj both get Datum
                ' with the import user. A null Z becomes 0 and a null DatumStorna becomes
                ' DateSerial(1900, 1, 1). Single quotes in VrstaSKL and UserStorna are doubled so
                ' the literal stays valid.
                cmd.ExecuteNonQuery()

                ' Lines are matched on the header ID and read in BrStavke order. rsStavke is
                ' reused for every header, so the Close after the loop is required before the next
                ' Open.
                rsStavke.Open("Select * from OtpisStavke where id=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rsStavke.EOF

                    ' The header's storage type picks the OtpisS layout; only "U" fills the
                    ' entered-quantity columns and the ProdArtikal fields.
                    If rsAccess.Fields("VrstaSKL").Value = "U" Then
                        rsArtikli.Open("Select * from Artikli where Broj=" & rsStavke.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        If rsArtikli.EOF Then
                            intCjenovnik = 1
                        Else
                            ' Porez is used as an index into Stope, so only 0 to 4 are valid.
                            ' Anything else throws and ends the whole import. An article that is
                            ' not found gets index 1, a rate of 22.
                            intCjenovnik = rsArtikli.Fields("Porez").Value
                        End If
                        ' Kolicina and NC each fill both the entered and the final column, and
                        ' UdioJMJ is 1. PDVIznos is NC times the rate over 100, e.g. NC 8 with
                        ' code 2 gives 8 * 10 / 100 = 0.8. Replace turns a culture decimal comma
                        ' into a dot, and a missing article gives an empty EAN because If() reads
                        ' Sifra only when the article was found.
                        cmd.CommandText = "INSERT INTO OtpisS (IDGlave,BrStavke,IDArtikla,UnesenaKolicina,UnesenaCijena,UdioJMJ,Kolicina,NC,PDVID,PDVStopa,PDVIznos,EAN,IDProdArtikla,NazivProdArt,KolProdArtikla) VALUES (" & rsStavke.Fields("ID").Value & "," & rsStavke.Fields("BrStavke").Value & "," & rsStavke.Fields("BrojArtikla").Value & "," & _
                            Replace(rsStavke.Fields("Kolicina").Value, ",", ".") & "," & Replace(rsStavke.Fields("NC").Value, ",", ".") & ",1," & Replace(rsStavke.Fields("Kolicina").Value, ",", ".") & "," & Replace(rsStavke.Fields("NC").Value, ",", ".") & "," & intCjenovnik & "," & Stope(intCjenovnik) & "," & _
                            Replace((rsStavke.Fields("NC").Value * Stope(intCjenovnik)) / 100, ",", ".") & ",'" & "" & Replace(If(rsArtikli.EOF, "", rsArtikli.Fields("Sifra").Value) & "", "'", "''") & "'," & rsStavke.Fields("ProdArtikal").Value & ",'" & "" & Replace(rsStavke.Fields("ProdArtikalTXT").Value & "", "'", "''") & "'," & Replace(rsStavke.Fields("ProdArtKol").Value, ",", ".") & _
                            ")"
                        cmd.ExecuteNonQuery()
                        ' Closed after every line so the same object can be reopened for the next
                        ' article.
                        rsArtikli.Close()
                    Else
                        rsArtikli.Open("Select * from Artikli where Broj=" & rsStavke.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        If rsArtikli.EOF Then
                            intCjenovnik = 1
                        Else
                            intCjenovnik = rsArtikli.Fields("Porez").Value
                        End If
                        ' The margin is (VPC / NC - 1) * 100, e.g. VPC 15 and NC 12 give 25. If()
                        ' short-circuits, so an NC of 0 writes 0 without dividing. The Access
                        ' Marza value goes to MarzaIznos, and PDV is copied as PDVIznos instead of
                        ' being computed.
                        cmd.CommandText = "INSERT INTO OtpisS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN) VALUES (" & rsStavke.Fields("ID").Value & "," & rsStavke.Fields("BrStavke").Value & "," & rsStavke.Fields("BrojArtikla").Value & "," & _
                            Replace(rsStavke.Fields("Kolicina").Value, ",", ".") & "," & Replace(rsStavke.Fields("NC").Value, ",", ".") & "," & If(rsStavke.Fields("NC").Value = 0, "0", Replace(((rsStavke.Fields("VPC").Value / rsStavke.Fields("NC").Value) - 1) * 100, ",", ".")) & "," & Replace(rsStavke.Fields("Marza").Value, ",", ".") & "," & intCjenovnik & "," & Stope(intCjenovnik) & "," & Replace(rsStavke.Fields("PDV").Value, ",", ".") & _
                            "," & Replace(rsStavke.Fields("Ambalaza").Value, ",", ".") & "," & Replace(rsStavke.Fields("MPC").Value, ",", ".") & ",'" & "" & Replace(If(rsArtikli.EOF, "", rsArtikli.Fields("Sifra").Value) & "", "'", "''") & "')"
                        cmd.ExecuteNonQuery()
                        rsArtikli.Close()
                    End If

                    rsStavke.MoveNext()
                End While
                rsStavke.Close()

                ' Advanced only after the header's lines are done, which keeps the header cursor
                ' in step with the counter x.
                rsAccess.MoveNext()

            Next

            ' Copies the dates once all headers exist.
            cmd.CommandText = "Update OtpisG set RealDatumZaklj=DatumZaklj, RealDatumStorno=DatumStorno where UserOrg='Prijenos access'"
            cmd.ExecuteNonQuery()

            ProgressBar11.Value = ProgressBar11.Maximum

            rsAccess.Close()

            Otpisi = True

        Catch ex As Exception

            ' No transaction is used, so rows inserted before the error remain.
            CMessageBox.Show(ex.Message, "Otpis", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Only recordsets still open are closed, and rsAccess is cleared so the next import
            ' starts with a new object.
            If rsArtikli.State <> ADODB.ObjectStateEnum.adStateClosed Then rsArtikli.Close()
            If rsStavke.State <> ADODB.ObjectStateEnum.adStateClosed Then rsStavke.Close()
            If rsAccess.State <> ADODB.ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            Otpisi = False

        End Try

    End Function

End Class
