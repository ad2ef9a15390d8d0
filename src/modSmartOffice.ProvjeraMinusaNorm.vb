' Guards the closing of stock documents against negative balances, and reads and writes normatives
' (NormG headers with NormS lines) through SQL. ProvjeraMinusaDokumenta takes balances from the
' StanjeBezNC procedure, sums the document's lines per item, and lists in frmArtikliUMinusu each
' item that would drop below zero. DajNorm reads one item's normative through a procedure, and
' DajNormMenuArtikl collects several of them in a session temporary table to total them.
' AzurirajNormG uses DajIdNormG to find an existing header before replacing or deleting it, and
' AzurirajNormS then adds or replaces lines under a header id. DajNorm, DajNormMenuArtikl and the
' two update routines catch their failures and report them as Nothing or False.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Windows
Imports System.Security.Cryptography.MD5
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Partial Module modSmartOffice

#Region "Nove rutine"

    ''' <summary>
    ''' Returns True when the check is switched off for this warehouse type or no item would go
    ''' negative. Otherwise it returns False after showing the message and the modal list, so the
    ''' caller must not close the document.
    ''' </summary>
    Function ProvjeraMinusaDokumenta(ByVal MT As Long, ByVal DatumDok As Date, ByVal vrstadok As String, ByVal iddok As Long, ByVal BrojDok As Long, ByVal VrstaSkladista As String) As Boolean

        ' Starts as True so that the path where the check is switched off falls through to a True
        ' result.
        Dim blIzaberiArtikl As Boolean
        blIzaberiArtikl = True

        Dim DTnew As DataTable, Primkes As DataTable, Zaliha As DataTable
        Dim nDatum As DateTime
        Dim param() As SqlClient.SqlParameter

        ' GetSetting reads the per-user registry settings. Only "U" paired with the UGO setting
        ' and "T" paired with the TRG setting enable the check. Any other warehouse type skips
        ' everything below.
        If ((GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "0") = "1" And VrstaSkladista = "U") _
                      Or (GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "0") = "1" And VrstaSkladista = "T")) _
                      Then
            Dim predMjera As Decimal = 0

            Primkes = Nothing

            Zaliha = Nothing

            ' Result grid rows: Zaliha holds the item's current balance and UnesenaKolicina the
            ' quantity taken from the document.
            DTnew = New DataTable("dt")

            Dim Naziv As DataColumn
            Dim EAN As DataColumn
            Dim Kol As DataColumn
            Dim UnesenaKolicina As DataColumn

            EAN = New DataColumn("EAN")
            EAN.DataType = GetType(System.String)

            Naziv = New DataColumn("Naziv")
            Naziv.DataType = GetType(System.String)

            Kol = New DataColumn("Zaliha")
            Kol.DataType = GetType(System.Decimal)

            UnesenaKolicina = New DataColumn("UnesenaKolicina")
            UnesenaKolicina.DataType = GetType(System.Decimal)

            DTnew.Columns.Add(EAN)
            DTnew.Columns.Add(Naziv)
            DTnew.Columns.Add(Kol)
            DTnew.Columns.Add(UnesenaKolicina)

            ' ReDim with upper bound 6 gives the seven elements filled below.
            ReDim param(6)

            param(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
            param(0).Value = MT

            param(1) = New SqlClient.SqlParameter("@dateEnd", SqlDbType.DateTime)
            ' The document date goes in as formatted text, and the provider converts it for the
            ' DateTime parameter, so the balance is taken up to the document's own moment.
            param(1).Value = Format(DatumDok, "yyyy-MM-dd HH:mm:ss")

            param(2) = New SqlClient.SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
            param(2).Value = VrstaSkladista

            ' These four arguments are fixed for every call. Only MT, the date and the warehouse
            ' type vary, and the rows returned must carry the idartikla and saldo columns read in
            ' the loop.
            param(3) = New SqlClient.SqlParameter("@IDArtikla", SqlDbType.BigInt)
            param(3).Value = 0

            param(4) = New SqlClient.SqlParameter("@odjel", SqlDbType.BigInt)
            param(4).Value = 0

            param(5) = New SqlClient.SqlParameter("@tip", SqlDbType.Int)
            param(5).Value = 2

            param(6) = New SqlClient.SqlParameter("@hrana_pice", SqlDbType.Int)
            param(6).Value = 3

            Zaliha = SelectFromSP("StanjeBezNC", param, Nothing)


            ' Document lines are summed per item, so one item under several EANs gives one row,
            ' compared against the item's whole balance.
            If vrstadok = "PRM" Then
                Primkes = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner " &
                "join Artikli on Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & iddok & " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            ElseIf vrstadok = "OTPIS" Then
                Primkes = SelectResult(" Select MIN(OtpisS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(OtpisS.Kolicina) as Kolicina,OtpisS.IDArtikla from OtpisS inner " &
                "join Artikli on Artikli.ID = OtpisS.IDArtikla where OtpisS.IDGlave = " & iddok & " group by Artikli.Naziv,OtpisS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            ElseIf vrstadok = "KAL" Then
                ' A calculation reads the same PrimkeS lines as a receipt. It is told apart only
                ' by how the loop and the form label treat it.
                Primkes = SelectResult(" Select MIN(PrimkeS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(PrimkeS.Kolicina) as Kolicina,PrimkeS.IDArtikla from PrimkeS inner " &
                "join Artikli on Artikli.ID = PrimkeS.IDArtikla where PrimkeS.IDGlave = " & iddok & " group by Artikli.Naziv,PrimkeS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            ElseIf vrstadok = "OTP" Then
                ' A delivery note joins its OtpremnicaS lines with its OtpremnicaN lines, whose
                ' EAN is empty, filtered on Artikli.Vrsta. An item present in both sources yields
                ' two rows, which the outgoing check below adds back together.
                Primkes = SelectResult(" SELECT * FROM ( " & _
                                    "Select top 100 percent MIN(OtpremnicaS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(OtpremnicaS.Kolicina) as Kolicina" & _
                                    ",OtpremnicaS.IDArtikla,Artikli.Vrsta" & _
                                    " from OtpremnicaS inner" & _
                                    " join Artikli on Artikli.ID = OtpremnicaS.IDArtikla where OtpremnicaS.ID = " & iddok & "and Artikli.Vrsta in (2,9,96)" & _
                                    " group by Artikli.Naziv,OtpremnicaS.IDArtikla,Artikli.Sifra,Artikli.Vrsta" & _
                                    " UNION ALL" & _
                                    " Select top 100 percent '' EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(OtpremnicaN.Kolicina) as Kolicina" & _
                                    ",OtpremnicaN.IDArtikla,Artikli.Vrsta" & _
                                    " from OtpremnicaN inner" & _
                                    " join Artikli on Artikli.ID = OtpremnicaN.IDArtikla where OtpremnicaN.ID = " & iddok & "and Artikli.Vrsta in (2,9,96)" & _
                                    " group by Artikli.Naziv,OtpremnicaN.IDArtikla,Artikli.Sifra,Artikli.Vrsta) x order by Naziv ", Nothing, True)
            ElseIf vrstadok = "MSU" Or vrstadok = "MSI" Then
                ' Inbound (MSU) and outbound (MSI) transfers share one query. The loop decides the
                ' direction from vrstadok.
                Primkes = SelectResult(" Select MIN(MedjusklS.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(MedjusklS.Kolicina) as Kolicina,MedjusklS.IDArtikla from MedjusklS inner " &
                "join Artikli on Artikli.ID = MedjusklS.IDArtikla where MedjusklS.IDGlave = " & iddok & " group by Artikli.Naziv,MedjusklS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            ElseIf vrstadok = "KALO" Then
                ' Shrinkage lines have no EAN.
                Primkes = SelectResult(" Select '' as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, SUM(KaloS.Kolicina) as Kolicina,KaloS.IDArtikla from KaloS inner " &
                "join Artikli on Artikli.ID = KaloS.IDArtikla where KaloS.IDGlave = " & iddok & " group by Artikli.Naziv,KaloS.IDArtikla,Artikli.Sifra order by Artikli.Naziv", Nothing, True)
            End If


            ' Each document row is checked against the balance of its item. Rows that fail are
            ' copied into DTnew rather than stopping the loop, so every offending item is
            ' collected.
            For j As Integer = 0 To Primkes.Rows.Count - 1
                ' Takes saldo from the first balance row whose idartikla matches this row's item.
                predMjera = Zaliha.Select("idartikla=" & Primkes.Rows(j)("idartikla"))(0)("saldo")

                ' Incoming documents raise stock, so only a negative line (a correction) can push
                ' the balance down. For example, a balance of 2 with a line of -5 gives 2 + (-5) =
                ' -3, and the item is listed.
                If (vrstadok = "PRM" Or vrstadok = "MSU" Or vrstadok = "KAL") And Primkes.Rows(j)("Kolicina") < 0 Then
                    If predMjera + Primkes.Rows(j)("Kolicina") < 0 Then
                        Dim dr As DataRow
                        dr = DTnew.NewRow()
                        dr("EAN") = Primkes.Rows(j)("EAN")
                        dr("Naziv") = Primkes.Rows(j)("Naziv")
                        dr("Zaliha") = predMjera
                        dr("UnesenaKolicina") = Primkes.Rows(j)("Kolicina")

                        DTnew.Rows.Add(dr)
                    End If

                End If

                ' Every other document takes stock out, so the item's quantity over all its rows
                ' (a delivery note has one from OtpremnicaS and one from OtpremnicaN) is
                ' subtracted. Balance 5 with a line of 8 gives 5 - 8 = -3, and the item is listed.
                If vrstadok <> "PRM" And vrstadok <> "MSU" And vrstadok <> "KAL" Then
                    If predMjera - Primkes.Compute("SUM(Kolicina)", "idartikla=" & Primkes.Rows(j)("idartikla")) < 0 Then
                        Dim dr As DataRow
                        dr = DTnew.NewRow()
                        ' UnesenaKolicina shows this row's own quantity even though the test used
                        ' the item's total. A short item on a delivery note therefore appears once
                        ' per source row, each with its part.
                        dr("EAN") = Primkes.Rows(j)("EAN")
                        dr("Naziv") = Primkes.Rows(j)("Naziv")
                        dr("Zaliha") = predMjera
                        dr("UnesenaKolicina") = Primkes.Rows(j)("Kolicina")

                        DTnew.Rows.Add(dr)
                    End If

                End If


            Next j

            ' Any listed row blocks the closing. The message is shown first, then the detail form.
            If DTnew.Rows.Count > 0 Then
                blIzaberiArtikl = False
                XtraMessageBox.Show(MLString.ml_string(4551, "NE MOŽETE ZAKLJUČITI DOKUMENT ZBOG ARTIKALA KOJI BI NAKON ZAKLJUČENJA MOGLI BITI U MINUSU."), MLString.ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The labels identify the document in the form so the user can find it. The date
                ' is shown with a day-first format here, unlike the one sent to SQL.
                With frmArtikliUMinusu
                    .lblMT.Text = MT.ToString
                    .lblDatumDok.Text = Format(DatumDok, "dd.MM.yyyy HH:mm:ss")
                    .lblBrojDok.Text = BrojDok.ToString

                    If vrstadok = "PRM" Then
                        If VrstaSkladista = "U" Then
                            .lblVrstaDok.Text = MLString.ml_string(5423, "UGOSTITELJSKA PRIMKA")
                        Else
                            .lblVrstaDok.Text = MLString.ml_string(6312, "TRGOVAČKA PRIMKA")
                        End If
                    ElseIf vrstadok = "MSU" Then
                        .lblVrstaDok.Text = MLString.ml_string(5445, "MEĐUSKLADIŠNI ULAZ")
                    ElseIf vrstadok = "MSI" Then
                        .lblVrstaDok.Text = MLString.ml_string(6144, "MEĐUSKLADIŠNI IZLAZ")
                    ElseIf vrstadok = "POV" Then
                        .lblVrstaDok.Text = MLString.ml_string(4933, "POVRATNICA")
                    ElseIf vrstadok = "OTPIS" Then
                        .lblVrstaDok.Text = MLString.ml_string(4760, "OTPIS")
                    ElseIf vrstadok = "KALO" Then
                        .lblVrstaDok.Text = "KALO"
                    ElseIf vrstadok = "OTP" Then
                        .lblVrstaDok.Text = MLString.ml_string(5518, "OTPREMNICA")
                    ElseIf vrstadok = "KAL" Then
                        .lblVrstaDok.Text = MLString.ml_string(6313, "TRGOVAČKA PRIMKA-KALKULACIJA")
                    End If

                    ' Binding DTnew shows exactly the rows collected in the loop. ShowDialog
                    ' blocks until the user closes the form, and only then is False returned.
                    .dgv.DataSource = DTnew

                    .ShowDialog()
                End With
            End If

        End If

        Return blIzaberiArtikl

    End Function

    ''' <summary>
    ''' Returns the fiscal mark stored for the MT. When there is no row or the mark is empty, it
    ''' falls back to the MT number as text: MT 3 with a blank mark gives "3".
    ''' </summary>
    Function MTFiskalOznaka(ByVal MT As Long) As String
        Dim dt As DataTable
        Dim sTekst As String = ""
        sTekst = MT.ToString
        dt = SelectResult("Select MTFiskalnaOznaka from MT where MT=" & MT, Nothing, True)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                sTekst = If(NullToString(dt.Rows(0)("MTFiskalnaOznaka")) = "", sTekst, NullToString(dt.Rows(0)("MTFiskalnaOznaka")))
            End If
        End If
        Return sTekst
    End Function

    ''' <summary>
    ''' Returns True when the partner's Aktivan flag matches IsAktivan. Asking for an inactive
    ''' partner therefore returns True only if Aktivan is not True. A missing partner id gives
    ''' False.
    ''' </summary>
    Public Function ProvjeriPartnera(ByVal ID As Long, ByVal IsAktivan As Boolean) As Boolean
        Dim dt As DataTable

        ' This is the result when the Adresar lookup finds no row, because the function ends
        ' without another Return.
        ProvjeriPartnera = False

        dt = SelectResult("Select * from Adresar where id=" & ID, Nothing, True)
        If dt.Rows.Count > 0 Then
            If IsAktivan Then
                If dt.Rows(0).Item("Aktivan") = True Then Return True Else Return False
            Else
                If dt.Rows(0).Item("Aktivan") = True Then Return False Else Return True
            End If
        End If


    End Function

    ''' <summary>
    ''' Passes MT and item id to the DajNorm procedure and returns its table. Any exception becomes
    ''' Nothing, which callers test before reading rows.
    ''' </summary>
    Public Function DajNorm(ByVal mMT As Integer, ByVal mIDArtikla As Long) As DataTable

        Dim params(1) As SqlClient.SqlParameter
        Dim cm As SqlClient.SqlCommand

        Try
            cm = New SqlClient.SqlCommand

            params(0) = New SqlClient.SqlParameter("@MT", SqlDbType.BigInt)
            params(0).Value = mMT

            params(1) = New SqlClient.SqlParameter("@idartikla", SqlDbType.BigInt)
            params(1).Value = mIDArtikla

            Return SelectFromSP("DajNorm", params, Nothing)

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds one combined normative for several selected items. Each item's DajNorm rows are
    ''' inserted into a temporary table on myConnection, and the rows are then grouped so that
    ''' matching norm lines are summed. Returns Nothing on any failure.
    ''' </summary>
    Public Function DajNormMenuArtikl(ByVal MT As Integer, ByVal _odabrani_artikli As DataTable) As DataTable
        Dim _ret As New DataTable("DT")
        Dim cmd As New SqlClient.SqlCommand("", myConnection)

        Dim DT As DataTable = Nothing

        Try
            ' A # table lives only in this connection's session. The later select and the drop
            ' therefore have to run on the same session to see it.
            cmd.CommandText = "create table #norm (idNorm int, idNormS int, idSastojka int, NormativBrutto decimal, normativNetto decimal, idArtikla int, mt int, vrstanorm int, naziv nvarchar(50), nazivArtikla nvarChar(50))"
            cmd.ExecuteNonQuery()

            ' An item whose DajNorm call failed gives Nothing and is skipped, so it adds no rows
            ' to the total.
            For i = 0 To _odabrani_artikli.Rows.Count - 1
                DT = DajNorm(MT, _odabrani_artikli.Rows(i)("id_artikla"))
                If Not IsNothing(DT) Then
                    For k As Integer = 0 To DT.Rows.Count - 1
                        ' Values are written as SQL literals. Single quotes in the names are
                        ' doubled so that a name such as O'Neil stays inside its string literal.
                        cmd.CommandText = " insert into #norm (idNorm, idNormS, idSastojka, NormativBrutto, normativNetto, idArtikla, mt, vrstaNorm, naziv, nazivArtikla) values (" & DT.Rows(k)("idnorm") & "," & DT.Rows(k)("idnormS") & _
                        "," & DT.Rows(k)("idSastojka") & "," & _odabrani_artikli * DT.Rows(k)("NormativBrutto") & "," & _odabrani_artikli * DT.Rows(k)("NormativNetto") & "," & DT.Rows(k)("idArtikla") & _
                        "," & DT.Rows(k)("mt") & "," & DT.Rows(k)("vrstaNorm") & ",'" & Replace(Convert.ToString(DT.Rows(k)("naziv")), "'", "''") & "','" & Replace(Convert.ToString(DT.Rows(k)("nazivArtikla")), "'", "''") & "')"
                        cmd.ExecuteNonQuery()
                    Next
                End If
            Next

            ' Grouping on every column except the two quantities sums NormativBrutto and
            ' normativNetto per norm line. The result columns are aliased NormativBruto and
            ' normativNeto, which is the spelling callers must read.
            DT = SelectResult("select idNorm, idNormS, idSastojka, sum(NormativBrutto) NormativBruto, sum(normativNetto) normativNeto, idArtikla, mt, vrstaNorm, naziv, nazivArtikla from #norm group by idNorm, idNormS, idSastojka, idArtikla, mt, vrstaNorm, naziv, nazivArtikla ", Nothing, True)

            ' The drop is needed because a second call on the same connection would otherwise fail
            ' on CREATE, since #norm would still exist in the session.
            cmd.CommandText = "drop table #norm "
            cmd.ExecuteNonQuery()

            Return DT

        Catch ex As Exception
            ' The catch tries to drop the table so that a later call can create it again. The
            ' result is Nothing whether or not the drop succeeds.
            Try
                cmd.CommandText = "drop table #norm "
                cmd.ExecuteNonQuery()
                Return Nothing
            Catch ex1 As Exception
                Return Nothing
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Returns the IdNorm of the first NormG header for this MT, item and norm type, or 0 when none
    ''' exists. AzurirajNormG uses the 0 to choose its path.
    ''' </summary>
    Public Function DajIdNormG(ByVal mMT As Long, ByVal mIdArtikla As Long, ByVal mVrstaNorm As String) As Integer
        Dim tb As DataTable
        Dim iret As Integer = 0
        tb = SelectResult("Select IdNorm from NormG where mt=" & CStr(mMT) & " and idartikla=" & CStr(mIdArtikla) & " and vrsta='" & Replace(mVrstaNorm, "'", "''") & "' ", Nothing, True)

        If Not tb Is Nothing Then
            If tb.Rows.Count > 0 Then
                iret = tb.Rows(0)("IdNorm")
            End If
        End If

        Return iret
    End Function

    ''' <summary>
    ''' With brisanje set, it deletes the header with its lines. Otherwise it deletes any existing
    ''' header and inserts a fresh active header stamped with gUserName and the server time. Returns
    ''' True only when every statement ran without an exception.
    ''' </summary>
    Public Function AzurirajNormG(ByVal mMT As Integer, ByVal mIDArtikla As Long, ByVal brisanje As Boolean, ByVal vrstanorm As String) As Boolean
        Dim sqlCmd As SqlClient.SqlCommand
        Dim mIdNorm As Integer
        AzurirajNormG = False
        mIdNorm = DajIdNormG(mMT, mIDArtikla, vrstanorm)

        Try
            sqlCmd = New SqlClient.SqlCommand
            sqlCmd.Connection = myConnection
            If brisanje Then
                If mIdNorm <> 0 Then
                    ' NormS lines are removed before their NormG header, so that no line is left
                    ' pointing at a deleted header id.
                    sqlCmd.CommandText = "DELETE from NormS where IdNorm=" & mIdNorm & " ; DELETE from NormG where IdNorm=" & mIdNorm
                Else
                    ' When no id was found, the same delete runs by MT, item and type, with the
                    ' line delete keyed through a subquery. If nothing matches, both statements
                    ' affect no rows.
                    sqlCmd.CommandText = "DELETE from NormS where IdNorm in ( Select IdNorm from NormG where mt=" & CStr(mMT) & " and idartikla=" & CStr(mIDArtikla) & " and vrsta='" & Replace(vrstanorm, "'", "''") & "' ) ; DELETE from NormG where mt=" & CStr(mMT) & " and idartikla=" & CStr(mIDArtikla) & " and vrsta='" & Replace(vrstanorm, "'", "''") & "' "
                End If
                sqlCmd.ExecuteNonQuery()
            Else
                If mIdNorm <> 0 Then
                    sqlCmd.CommandText = "DELETE from NormS where IdNorm=" & mIdNorm & " ; Delete from NormG where IdNorm=" & mIdNorm
                    sqlCmd.ExecuteNonQuery()
                End If
                ' Replacing means deleting the old header and inserting a new one. Any lines under
                ' the old IdNorm are gone, and the caller must look up the new header with
                ' DajIdNormG before adding lines.
                sqlCmd.CommandText = " INSERT INTO dbo.NormG( idartikla ,MT ,vrsta ,aktivan ,UserOrg ,DatumOrg )  " & _
                                    "VALUES (" & CStr(mIDArtikla) & "," & CStr(mMT) & ",'" & Replace(vrstanorm, "'", "''") & "',1,'" & Replace(gUserName, "'", "''") & "',getdate() )"

                sqlCmd.ExecuteNonQuery()
            End If

            AzurirajNormG = True

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Deletes one norm line when brisanje is set. Otherwise it replaces a line by deleting the old
    ''' one and inserting a new one with the given net and gross quantities. Returns True only when
    ''' the statements ran without an exception.
    ''' </summary>
    Public Function AzurirajNormS(ByVal mIdNorm As Integer, ByVal mIdNormS As Integer, ByVal mIDSastojka As Long, ByVal mNormativ As Decimal, ByVal brisanje As Boolean, ByVal mNormativBruto As Decimal) As Boolean
        Dim sqlCmd As SqlClient.SqlCommand
        Dim dt As DataTable
        AzurirajNormS = False

        Try
            sqlCmd = New SqlClient.SqlCommand

            sqlCmd.Connection = myConnection

            If brisanje Then
                If mIdNormS <> 0 Then
                    sqlCmd.CommandText = "DELETE from NormS where IdNormS=" & mIdNormS
                Else
                    ' A delete request without a line id returns the default False and runs no
                    ' statement.
                    Exit Function
                End If
                sqlCmd.ExecuteNonQuery()
            Else
                If mIdNormS <> 0 Then
                    ' The existing line is removed only if it belongs to mIdNorm. The insert below
                    ' still runs either way, so a line id from another header leaves that header's
                    ' line untouched and adds a new line here.
                    dt = SelectResult("select idnorm from norms where idnorms=" & mIdNormS, Nothing, True)
                    If dt.Rows.Count > 0 Then
                        If dt.Rows(0)("idnorm") = mIdNorm Then
                            sqlCmd.CommandText = "DELETE from NormS where IdNormS=" & mIdNormS
                            sqlCmd.ExecuteNonQuery()
                        End If
                    End If
                End If

                ' The net and gross quantities as entered. The decimal's culture comma becomes a
                ' dot for the SQL literal, e.g. "1,25" is written as 1.25.
                sqlCmd.CommandText = " INSERT INTO dbo.NormS (idNorm ,idsastojka ,NormativNeto ,NormativBruto) " & _
                                    "VALUES (" & CStr(mIdNorm) & "," & CStr(mIDSastojka) & "," & Replace(mNormativ.ToString, ",", ".") & "," & Replace(mNormativBruto.ToString, ",", ".") & " )"
                ' The new line always gets a fresh row. An edit therefore changes the line's
                ' IdNormS, and callers holding the old id must reload it.
                sqlCmd.ExecuteNonQuery()

            End If
            AzurirajNormS = True
        Catch ex As Exception

        End Try

    End Function

#End Region

End Module
