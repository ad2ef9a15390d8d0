' Copies data from an Access database into SQL Server tables: Adresar for the address book, Odjeli
' for departments, Operateri for operators and their access rights, and Normativi. Each method
' empties its target tables, opens a read-only static ADODB recordset on cnAccess, and uses the
' row count to size its progress bar. It then inserts row by row through one SqlCommand on
' myConnection, reused for every statement. The methods share the form field rsAccess, which each
' one replaces with a new recordset on entry and closes before returning. Each returns True on
' success, or False after showing the error in a message box.
Imports System.Data.SqlClient
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

#Region "Adresar"
    ''' <summary>
    ''' Rebuilds the adresar table, keeping each Access Broj as the SQL ID.
    ''' </summary>
    Public Function Adresar() As Boolean
        Dim myCommand As SqlClient.SqlCommand = New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset

        Try
            ' ARTIKLI_DOBAVLJACI and adresar are both emptied before any row is copied, so a rerun
            ' replaces rather than appends; TRUNCATE also resets the identity seed.
            myCommand.CommandText = "TRUNCATE TABLE ARTIKLI_DOBAVLJACI"
            myCommand.ExecuteNonQuery()

            myCommand.CommandText = "TRUNCATE TABLE adresar"
            myCommand.ExecuteNonQuery()

            Dim i As Long = 0
            ProgressBar1.Value = 0
            ' Cursor type 3 is adOpenStatic and lock type 1 is adLockReadOnly; a static cursor
            ' makes RecordCount reliable after MoveLast, and MoveFirst rewinds for the copy loop.
            rsAccess.Open("Select * from adresar order by Broj", cnAccess, 3, 1)
            ' EOF right after Open means no rows, so i stays 0 and the loop below does nothing.
            If rsAccess.EOF = False Then
                rsAccess.MoveLast()
                i = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar1.Maximum = i

            ' The upper bound is evaluated once, from the record count, before i is reset to 0;
            ' with 5 rows the loop runs i = 0 to 4, with 0 rows it runs 0 to -1 and never enters.
            For i = 0 To i - 1
                ProgressBar1.Value = i
                ' Lets the form repaint and process queued clicks, including btnOdustani, while
                ' the copy runs.
                My.Application.DoEvents()
                ' IDENTITY_INSERT is switched on and off in the same batch so the explicit ID is
                ' accepted; it must be off again because SQL Server allows only one table per
                ' session to have it on.
                myCommand.CommandText = _
                "SET IDENTITY_INSERT adresar ON INSERT INTO Adresar(ID,MB,PB,NazivTvrtke,Adresa,PTT,Grad,Drzava,KontaktOsoba,Tel1,Fax,Email,URL,Ziro1,Ziro2,Rabat,Odgoda,Kupac,Dobavljac,VrstaObveznika,UserOrg,DatumOrg,Aktivan) " & _
                    "VALUES(@ID,@MB,'',@NazivTvrtke,@Adresa,0,@Grad,'',@KontaktOsoba,@Tel1,@Fax,@Email,'',@Ziro1,'',@Rabat,0,@Kupac,@Dobavljac,@VrstaObveznika,'Prijenos access',@DatumOrg,1) " & _
                    "SET IDENTITY_INSERT adresar OFF "
                ' The command is reused for every row, so the previous row's parameters must be
                ' removed first.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@ID", rsAccess.Fields("Broj").Value)
                ' A non-numeric MB becomes an empty string: "12345" is kept, "n/a" is stored as
                ' "".
                If IsNumeric(rsAccess.Fields("MB").Value) = True Then
                    myCommand.Parameters.AddWithValue("@MB", rsAccess.Fields("MB").Value & "")
                Else
                    myCommand.Parameters.AddWithValue("@MB", "")
                End If
                ' Appending "" turns a Null Access field into an empty string instead of DBNull.
                myCommand.Parameters.AddWithValue("@NazivTvrtke", rsAccess.Fields("Naziv").Value & "")
                myCommand.Parameters.AddWithValue("@Adresa", rsAccess.Fields("Adresa").Value & "")
                myCommand.Parameters.AddWithValue("@Grad", rsAccess.Fields("Grad").Value & "")
                myCommand.Parameters.AddWithValue("@KontaktOsoba", rsAccess.Fields("Kontakt").Value & "")
                myCommand.Parameters.AddWithValue("@Tel1", rsAccess.Fields("Telefon").Value & "")
                myCommand.Parameters.AddWithValue("@Fax", rsAccess.Fields("Fax").Value & "")
                myCommand.Parameters.AddWithValue("@Email", rsAccess.Fields("Email").Value & "")
                myCommand.Parameters.AddWithValue("@Ziro1", rsAccess.Fields("ZiroRn").Value & "")
                ' Rbt and OznakaR12 are passed through unconverted, unlike the text fields.
                myCommand.Parameters.AddWithValue("@Rabat", rsAccess.Fields("Rbt").Value)
                ' Maps the Access yes/no value to 1 when True, otherwise 0.
                myCommand.Parameters.AddWithValue("@Kupac", IIf(rsAccess.Fields("Kupac").Value = True, 1, 0))
                myCommand.Parameters.AddWithValue("@Dobavljac", IIf(rsAccess.Fields("Dobavljac").Value = True, 1, 0))
                myCommand.Parameters.AddWithValue("@VrstaObveznika", rsAccess.Fields("OznakaR12").Value)
                ' Date.Now.Date drops the time, so the formatted string always ends in 00:00:00.
                myCommand.Parameters.AddWithValue("@DatumOrg", Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss"))

                myCommand.ExecuteNonQuery()
                rsAccess.MoveNext()
            Next
            ' The loop's last value is Maximum - 1, so the bar is set to full explicitly.
            ProgressBar1.Value = ProgressBar1.Maximum
            ' The recordset is closed here on success and in the error path on failure.
            rsAccess.Close()
            Return True

        Catch ex As Exception
            ' CommandText is appended so the message shows the statement that was running when the
            ' error occurred.
            CMessageBox.Show(ex.Message & vbNewLine & myCommand.CommandText, "Adresar", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' State 0 is adStateClosed; the check skips Close when Open itself failed or the
            ' recordset was already closed.
            If rsAccess IsNot Nothing AndAlso rsAccess.State <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

#End Region

#Region "Odjeli"
    ''' <summary>
    ''' Rebuilds ODJELI from the Access Odjeli table; the INSERT supplies ID directly without
    ''' IDENTITY_INSERT.
    ''' </summary>
    Private Function Odjeli() As Boolean
        Dim myCommand As SqlClient.SqlCommand = New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset

        Try
            myCommand.CommandText = "TRUNCATE TABLE ODJELI"
            myCommand.ExecuteNonQuery()

            Dim i As Long = 0
            ProgressBar3.Value = 0

            rsAccess.Open("Select * from Odjeli order by Broj", cnAccess, 3, 1)
            If rsAccess.EOF = False Then
                rsAccess.MoveLast()
                i = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar3.Maximum = i

            For i = 0 To i - 1
                ProgressBar3.Value = i
                My.Application.DoEvents()
                myCommand.CommandText = "INSERT INTO Odjeli(ID,Naziv,StraniNaziv,UserOrg,DatumOrg) " & _
                    "VALUES(@ID,@Naziv,@StraniNaziv,'Prijenos access',@DatumOrg)"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@ID", rsAccess.Fields("Broj").Value)
                myCommand.Parameters.AddWithValue("@Naziv", rsAccess.Fields("Naziv").Value & "")
                ' The Access Naziv1 column is stored as the foreign name.
                myCommand.Parameters.AddWithValue("@StraniNaziv", rsAccess.Fields("Naziv1").Value & "")
                myCommand.Parameters.AddWithValue("@DatumOrg", Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss"))
                myCommand.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ProgressBar3.Value = ProgressBar3.Maximum
            rsAccess.Close()
            Return True

        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Odjeli", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess IsNot Nothing AndAlso rsAccess.State <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

#End Region

#Region "Operateri"
    ''' <summary>
    ''' Copies operators, then regenerates their rights: every operator gets every MT, every option
    ''' and the single report group.
    ''' </summary>
    Private Function Operateri() As Boolean
        Dim myCommand As SqlClient.SqlCommand = New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset

        Try
            myCommand.CommandText = "TRUNCATE TABLE Operateri"
            myCommand.ExecuteNonQuery()

            ' All three rights tables are emptied with Operateri so no rights remain for operators
            ' that are no longer copied.
            myCommand.CommandText = "TRUNCATE TABLE MTOper" 'Prava pristupa
            myCommand.ExecuteNonQuery()

            myCommand.CommandText = "TRUNCATE TABLE OperateriOpcije" 'Prava pristupa opcijama
            myCommand.ExecuteNonQuery()


            Dim i As Long = 0
            ProgressBar4.Value = 0

            rsAccess.Open("Select * from Operateri order by ID", cnAccess, 3, 1)
            If rsAccess.EOF = False Then
                rsAccess.MoveLast()
                i = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar4.Maximum = i

            For i = 0 To i - 1
                ProgressBar4.Value = i
                My.Application.DoEvents()
                myCommand.CommandText = "SET IDENTITY_INSERT Operateri ON INSERT INTO Operateri(ID,Sifra,ImeOperatera,Username,Pwd,AD,UserOrg,DatumOrg,KratkaSifra) " & _
                    "VALUES(@ID,@Sifra,@ImeOperatera,@Username,@Pwd,0,'Prijenos access',@DatumOrg,'') " & _
                    "SET IDENTITY_INSERT Operateri OFF"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@ID", rsAccess.Fields("ID").Value)
                ' The trimmed Sifra also becomes the password. Like the other fields, a & ""
                ' guard is appended here.
                myCommand.Parameters.AddWithValue("@Sifra", Trim(rsAccess.Fields("Sifra").Value & ""))
                ' The same Access Naziv fills both the operator name and the username.
                myCommand.Parameters.AddWithValue("@ImeOperatera", rsAccess.Fields("Naziv").Value & "")
                myCommand.Parameters.AddWithValue("@Username", rsAccess.Fields("Naziv").Value & "")
                myCommand.Parameters.AddWithValue("@Pwd", Trim(rsAccess.Fields("Sifra").Value & ""))
                myCommand.Parameters.AddWithValue("@DatumOrg", Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss"))
                myCommand.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ' The following statements embed their values in the SQL text, so the last operator's
            ' parameters are removed.
            myCommand.Parameters.Clear()
            ProgressBar4.Value = ProgressBar4.Maximum
            rsAccess.Close()

            'Insert u MTOper tu prava pristupa svakog operatera
            Dim MT As System.Data.DataTable
            MT = Nothing
            ' GROUP BY leaves one row per distinct MT value.
            MT = SelectResult("Select MT from MT group by MT order by MT", Nothing, True)

            Dim tblOperateri As System.Data.DataTable
            tblOperateri = Nothing
            tblOperateri = SelectResult("Select ID from Operateri group by ID order by ID", Nothing, True)

            ' Builds the full cross product: 3 MT values and 2 operators give 6 MTOper rows; with
            ' no operators the inner loop adds nothing.
            If MT.Rows.Count > 0 Then
                For i = 0 To MT.Rows.Count - 1
                    For j = 0 To tblOperateri.Rows.Count - 1
                        myCommand.CommandText = "INSERT INTO MTOper (MT,IDOper) Values (" & MT.Rows(i)("MT") & "," & tblOperateri.Rows(j)("ID") & ")"
                        myCommand.ExecuteNonQuery()
                    Next
                Next
            End If

            'Insert up opcija operatera
            Dim Opcije As System.Data.DataTable
            Opcije = Nothing
            ' Distinct option IDs, each granted to every operator below: 2 operators and 4 options
            ' give 8 OperateriOpcije rows.
            Opcije = SelectResult("Select IDOpcije from OpcijeSOSP group by IDOpcije order by IDOpcije", Nothing, True)

            If Opcije.Rows.Count > 0 Then
                For i = 0 To tblOperateri.Rows.Count - 1
                    For j = 0 To Opcije.Rows.Count - 1
                        myCommand.CommandText = "INSERT INTO OperateriOpcije (IDOper,IDOpcijeOper) Values (" & tblOperateri.Rows(i)("ID") & "," & Opcije.Rows(j)("IDOpcije") & ")"
                        myCommand.ExecuteNonQuery()
                    Next
                Next
            End If

            'Insert up grupa pregleda
            myCommand.CommandText = "TRUNCATE TABLE PreglediGrupe" 'Prava pristupa
            myCommand.ExecuteNonQuery()

            myCommand.CommandText = "TRUNCATE TABLE PreglediGrupePregledi" 'Prava pristupa
            myCommand.ExecuteNonQuery()

            myCommand.CommandText = "TRUNCATE TABLE PreglediOper" 'Prava pristupa
            myCommand.ExecuteNonQuery()

            ' Recreates a single report group with ID 1; every report is put into it and every
            ' operator is linked to it, so each operator gets all reports.
            myCommand.CommandText = "INSERT INTO PreglediGrupe (IDGrupe,NazivGrupe) Values (1,'GRUPA PREGLEDA 1')"
            myCommand.ExecuteNonQuery()

            Dim Pregledi As System.Data.DataTable
            Pregledi = Nothing
            Pregledi = SelectResult("Select ID from Pregledi order by ID", Nothing, True)

            ' One PreglediGrupePregledi row per report ID, all in group 1.
            For i = 0 To Pregledi.Rows.Count - 1
                myCommand.CommandText = "INSERT INTO PreglediGrupePregledi (IDGrupe,IDPregleda) Values (1," & Pregledi.Rows(i)("ID") & ")"
                myCommand.ExecuteNonQuery()
            Next

            ' Reuses the operator IDs read after the copy, so the rights match the operators just
            ' inserted.
            For i = 0 To tblOperateri.Rows.Count - 1
                myCommand.CommandText = "INSERT INTO PreglediOper (IDGrupe,IDOper) Values (1," & tblOperateri.Rows(i)("ID") & ")"
                myCommand.ExecuteNonQuery()
            Next

            ' rsAccess was already closed after the copy loop, so nothing remains open here.
            Return True

        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Operateri", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess IsNot Nothing AndAlso rsAccess.State <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

#End Region

#Region "Inventar"
    ''' <summary>
    ''' Rebuilds Normativi from the Access table; NormativBruto is always inserted as 0.
    ''' </summary>
    Private Function Normativi() As Boolean
        Dim myCommand As SqlClient.SqlCommand = New SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset

        Try
            myCommand.CommandText = "TRUNCATE TABLE Normativi"
            myCommand.ExecuteNonQuery()

            Dim i As Long = 0
            ProgressBar15.Value = 0
            ' There is no ORDER BY here, so rows arrive in whatever order Access returns them.
            rsAccess.Open("Select * from Normativi ", cnAccess, 3, 1)
            If rsAccess.EOF = False Then
                rsAccess.MoveLast()
                i = rsAccess.RecordCount
                rsAccess.MoveFirst()
            End If

            ProgressBar15.Maximum = i
            For i = 0 To i - 1
                ProgressBar15.Value = i
                My.Application.DoEvents()
                myCommand.CommandText = "INSERT INTO Normativi(IDartikla,IDSastojka,NormativNeto,NormativBruto,UserOrg,DatumOrg) " & _
                    "VALUES(@IDartikla,@IDSastojka,@NormativNeto,0,'Prijenos access',@DatumOrg)"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@IDartikla", rsAccess.Fields("BrojArt").Value)
                myCommand.Parameters.AddWithValue("@IDSastojka", rsAccess.Fields("BrSast").Value)
                ' The Access Normativ value goes into NormativNeto unconverted.
                myCommand.Parameters.AddWithValue("@NormativNeto", rsAccess.Fields("Normativ").Value)
                myCommand.Parameters.AddWithValue("@DatumOrg", Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss"))

                myCommand.ExecuteNonQuery()
                rsAccess.MoveNext()
            Next
            ProgressBar15.Value = ProgressBar15.Maximum
            rsAccess.Close()
            Return True

        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess IsNot Nothing AndAlso rsAccess.State <> 0 Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

#End Region

End Class
