' Closes (Zakljuceno) or cancels (Storno) either an invoice in VPRGlava or a delivery note in
' OtpremnicaG. Header updates and the SrediUREIRE posting run before one SQL transaction is
' committed. After the commit, the Vrsta 9/96 amount is summed and passed to SrediKP, the user
' gets a message, and ZadnjaPromjena runs. ProvjeriSpajanje builds a remote connection from a
' UdaljeneKonekcije row. It tries the primary server and then the backup, and returns the
' connection only if the remote Config has the same PB as the local one and the expected IDDB.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modSmartOffice
#Region "Smart URE/IRE"

    Public Function ZakljuciRacunOtpremnicu(ByVal IDRacuna As Long, ByVal IDOtpremnice As Long, _
                                            ByVal Storno As Boolean, ByVal Otpremnica As Boolean, _
                                            ByVal mMT As Long, ByVal FakturaIzOtpremnice As String, _
                                            ByVal Datum As Date, ByVal BrojRacuna As Long, _
                                            ByVal BrojOtpremnice As Long, ByVal PartnerID As Long, _
                                            ByVal Napomena As String, ByVal Dospijece As Date, _
                                            ByVal OtpremnicaKonsignacija As Boolean, _
                                            Optional ByVal mBrutoIznos As Decimal = 0) As Boolean
        Dim strsql As String = ""
        ' One connection is opened per call. The single mcommand carries the transaction and the
        ' @User parameter through every UPDATE below, changing only CommandText between them.
        Dim mconnection As New SqlConnection(myConnection.ConnectionString)
        Dim mcommand As New SqlCommand(strsql, mconnection)
        Dim tran As SqlTransaction = Nothing
        Dim res As Boolean
        Dim rno As Integer = 0
        ' FIRODatum, from ZBO_Datum for this MT, supplies the year passed to SrediUREIRE and
        ' SrediKP. When the FiskalniDan setting is on, it is also the date part of sada.
        Dim FIRODatum As Date = ZBO_Datum(mMT)
        Dim RezultatTabele As DataTable = Nothing
        Dim UkupnoPDV As Decimal = 0
        Dim mBruto As Decimal = 0
        Dim Iznos_KP_deponiranje As Decimal = 0
        ' With FiskalniDan "1" (also the default when the setting is absent), sada is the
        ' FIRODatum date plus the current time of day; otherwise it is the Datum argument plus the
        ' current time. Every DatumZaklj/DatumStorno written below uses sada, while the Real*
        ' columns use the real current time.
        Dim sada As Date = IIf(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", FIRODatum & " " & Format(Date.Now, "HH:mm:ss"), Format(Datum, "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
        Try
            mconnection.Open()
            tran = mconnection.BeginTransaction
            mcommand.Transaction = tran
            mcommand.Parameters.AddWithValue("@User", My.User.Name)

            If Not Otpremnica Then
                ' Lines are grouped by article and every price/VAT column, so repeated lines of
                ' one article at identical prices collapse into one row with summed Kolicina. In
                ' the delivery-note case IDRacuna is used as the OtpremnicaS ID.
                RezultatTabele = SelectResult("SELECT VPRStavke.IDArtikla, SUM(VPRStavke.Kolicina) as Kolicina, VPRStavke.NC, VPRStavke.MarzaIznos, VPRStavke.PDVID, VPRStavke.PDVStopa, VPRStavke.PDVIznos, VPRStavke.MPC, VPRStavke.Ambalaza FROM VPRStavke WHERE VPRStavke.ID=" & IDRacuna & " GROUP BY VPRStavke.IDArtikla, VPRStavke.NC, VPRStavke.MarzaIznos, VPRStavke.PDVID, VPRStavke.PDVStopa, VPRStavke.PDVIznos, VPRStavke.MPC, VPRStavke.Ambalaza", Nothing, True)
            Else
                RezultatTabele = SelectResult("SELECT OtpremnicaS.IDArtikla, SUM(OtpremnicaS.Kolicina) as Kolicina, OtpremnicaS.NC, OtpremnicaS.MarzaIznos, OtpremnicaS.PDVID, OtpremnicaS.PDVStopa, OtpremnicaS.PDVIznos, OtpremnicaS.MPC, OtpremnicaS.Ambalaza FROM OtpremnicaS WHERE OtpremnicaS.ID=" & IDRacuna & " GROUP BY OtpremnicaS.IDArtikla, OtpremnicaS.NC, OtpremnicaS.MarzaIznos, OtpremnicaS.PDVID, OtpremnicaS.PDVStopa, OtpremnicaS.PDVIznos, OtpremnicaS.MPC, OtpremnicaS.Ambalaza", Nothing, True)
            End If

            ' Only the exact value "1" skips the totals. In that case UkupnoPDV stays 0 and
            ' SrediUREIRE receives zero VAT; any other value, including an empty string, computes
            ' them.
            If Not Otpremnica And FakturaIzOtpremnice = "1" Then
                'ovo ne treba jer je vec napravljen racun 
            Else
                For i As Integer = 0 To RezultatTabele.Rows.Count - 1
                    ' VAT is per unit, so it is multiplied by quantity. For example, rows of
                    ' PDVIznos 2.50 × 4 and 1.00 × 3 give UkupnoPDV = 10 + 3 = 13.
                    UkupnoPDV = UkupnoPDV + (RezultatTabele.Rows(i)("PDVIznos") * RezultatTabele.Rows(i)("Kolicina"))
                    mBruto = mBruto + (RezultatTabele.Rows(i)("MPC") * RezultatTabele.Rows(i)("Kolicina"))
                Next
            End If
            ' SmartCommStatus stays 1 unless remote connections exist, this database is the main
            ' one, and it is the MT's own database; only then is it 2. The case where this
            ' database is neither main nor the MT's keeps 1.
            Dim SmartCommStatus As Integer = 1
            If OvaBaza.ImaUdaljeneKonekcije Then
                'ako MT ima udaljenu konekciju
                If DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    '2 - ova baza je glavna i to je baza gdje je zapravo MT spojen
                    SmartCommStatus = 2
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna Then
                    '1 - ova baza je glavna i to nije baza na koju je MT spojen
                    'dakle doklegod je aps aktivna nikakve komunikacije se ne šalju ka MTDB bazi
                    SmartCommStatus = 1
                ElseIf DictPostavkeRadaMT(mMT).IDDB_MTDB = OvaBaza.IDDB And Not OvaBaza.IsGlavna Then
                    '1 - ova baza nije glavna i to je baza na koju je spojen MT
                    SmartCommStatus = 1
                End If
            End If
            If Not Storno Then
                ' Invoice path: FakturaIzOtpremnice "0" also closes the delivery note given by
                ' IDOtpremnice in the same transaction. Any other value closes only the invoice
                ' header.
                If Not Otpremnica Then
                    If FakturaIzOtpremnice = "0" Then
                        mcommand.CommandText = "Update VPRGlava SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                        mcommand.ExecuteNonQuery()

                        'Ovo dodati da se zakljuci i otpremnica istom prilikom
                        mcommand.CommandText = "Update OtpremnicaG SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDOtpremnice
                        mcommand.ExecuteNonQuery()
                    Else
                        mcommand.CommandText = "Update VPRGlava SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                        mcommand.ExecuteNonQuery()
                    End If
                Else
                    ' For a delivery note, IDRacuna is the OtpremnicaG row ID; IDOtpremnice is not
                    ' used on this path.
                    mcommand.CommandText = "Update OtpremnicaG SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@User,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                    mcommand.ExecuteNonQuery()
                End If
            Else
                If Not Otpremnica Then
                    If FakturaIzOtpremnice = "0" Then
                        mcommand.CommandText = "Update VPRGlava SET Storno=1,SmartCommStatus=" & SmartCommStatus & ",DatumStorno='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                        mcommand.ExecuteNonQuery()

                        'Ovo dodati da se stornira i otpremnica istom prilikom
                        mcommand.CommandText = "Update OtpremnicaG SET Storno=1,SmartCommStatus=" & SmartCommStatus & ",DatumStorno='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDOtpremnice
                        mcommand.ExecuteNonQuery()
                    Else
                        mcommand.CommandText = "Update VPRGlava SET Storno=1,SmartCommStatus=" & SmartCommStatus & ",DatumStorno='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                        mcommand.ExecuteNonQuery()

                        ' When an invoice built from delivery notes is cancelled, every
                        ' OtpremnicaG row pointing at it through VPRID is unlinked by resetting
                        ' VPRID and BrojFakture to 0. Those notes can then be invoiced again.
                        mcommand.CommandText = "Update OtpremnicaG SET VPRID=0, BrojFakture=0 WHERE VPRID =" & IDRacuna
                        mcommand.ExecuteNonQuery()
                    End If
                Else
                    mcommand.CommandText = "Update OtpremnicaG SET Storno=1,SmartCommStatus=" & SmartCommStatus & ",DatumStorno='" & Format(sada, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@User,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDRacuna
                    mcommand.ExecuteNonQuery()
                End If
            End If

            If Not Storno Then
                If Not Otpremnica Then
                    ' Only invoices are posted through SrediUREIRE. The amount passed is the
                    ' mBrutoIznos argument, not the sum from the lines, and the year comes from
                    ' FIRODatum.
                    SrediUREIRE(mMT, DateAndTime.Year(FIRODatum), BrojRacuna, 1, PartnerID, sada, Dospijece, UkupnoPDV, mBrutoIznos, False, Napomena, False)
                End If
            Else
                If Not Otpremnica Then
                    ' Cancellation posts the same entry with VAT and gross negated, and with both
                    ' Boolean flags set to True.
                    SrediUREIRE(mMT, DateAndTime.Year(FIRODatum), BrojRacuna, 1, PartnerID, sada, Dospijece, -UkupnoPDV, -mBrutoIznos, True, Napomena, True)
                End If
            End If

            ' The commit happens before the SrediKP step. The SrediKP calls below run after it and
            ' cannot undo the header changes; their errors are swallowed by their own Try blocks.
            tran.Commit()
            mconnection.Close()

            If Not Storno Then
                If Otpremnica Then
                    Try
                        ' The amount covers only lines whose article has Vrsta 9 or 96, summed as
                        ' kolicina*mpc. SUM returns NULL when no such line exists, which is turned
                        ' into 0 below.
                        RezultatTabele = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpremnicaS where ID=" & IDRacuna & " and IDArtikla in ( Select ID from Artikli where (Vrsta = 9 or Vrsta = 96))", Nothing, True)
                        If RezultatTabele.Rows.Count > 0 Then
                            If IsDBNull(RezultatTabele.Rows(0)("Iznos")) Then
                                Iznos_KP_deponiranje = 0
                            Else
                                Iznos_KP_deponiranje = RezultatTabele.Rows(0)("Iznos")
                            End If
                        End If
                        RezultatTabele = Nothing
                        ' Closing a delivery note passes the amount negated, with kind 27 for
                        ' consignment or 23 otherwise. Cancellation further down passes it
                        ' positive with 28 or 24.
                        SrediKP(mMT, DateAndTime.Year(FIRODatum), sada, BrojRacuna, IIf(OtpremnicaKonsignacija, 27, 23), IDRacuna, -Iznos_KP_deponiranje, 0)
                    Catch ex As Exception
                    End Try
                Else
                    ' The invoice path books this amount only when the delivery note was closed
                    ' together with the invoice (FakturaIzOtpremnice "0"). It reads the note's
                    ' lines through IDOtpremnice and uses BrojOtpremnice.
                    If Not Otpremnica And FakturaIzOtpremnice = "0" Then
                        Try
                            RezultatTabele = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpremnicaS where ID=" & IDOtpremnice & " and IDArtikla in ( Select ID from Artikli where (Vrsta = 9 or Vrsta = 96))", Nothing, True)
                            If RezultatTabele.Rows.Count > 0 Then
                                If IsDBNull(RezultatTabele.Rows(0)("Iznos")) Then
                                    Iznos_KP_deponiranje = 0
                                Else
                                    Iznos_KP_deponiranje = RezultatTabele.Rows(0)("Iznos")
                                End If
                            End If
                            RezultatTabele = Nothing
                            ' The invoice path always uses kind 23 here (24 on cancellation),
                            ' whatever OtpremnicaKonsignacija says.
                            SrediKP(mMT, DateAndTime.Year(FIRODatum), sada, BrojOtpremnice, 23, IDOtpremnice, -Iznos_KP_deponiranje, 0)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            Else
                If Otpremnica Then
                    Try
                        RezultatTabele = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpremnicaS where ID=" & IDRacuna & " and IDArtikla in ( Select ID from Artikli where (Vrsta = 9 or Vrsta = 96))", Nothing, True)
                        If RezultatTabele.Rows.Count > 0 Then
                            If IsDBNull(RezultatTabele.Rows(0)("Iznos")) Then
                                Iznos_KP_deponiranje = 0
                            Else
                                Iznos_KP_deponiranje = RezultatTabele.Rows(0)("Iznos")
                            End If
                        End If
                        RezultatTabele = Nothing
                        SrediKP(mMT, DateAndTime.Year(FIRODatum), sada, BrojRacuna, IIf(OtpremnicaKonsignacija, 28, 24), IDRacuna, Iznos_KP_deponiranje, 0)
                    Catch ex As Exception

                    End Try
                Else
                    If Not Otpremnica And FakturaIzOtpremnice = "0" Then
                        Try
                            RezultatTabele = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpremnicaS where ID=" & IDOtpremnice & " and IDArtikla in ( Select ID from Artikli where (Vrsta = 9 or Vrsta = 96))", Nothing, True)
                            If RezultatTabele.Rows.Count > 0 Then
                                If IsDBNull(RezultatTabele.Rows(0)("Iznos")) Then
                                    Iznos_KP_deponiranje = 0
                                Else
                                    Iznos_KP_deponiranje = RezultatTabele.Rows(0)("Iznos")
                                End If
                            End If
                            RezultatTabele = Nothing
                            SrediKP(mMT, DateAndTime.Year(FIRODatum), sada, BrojOtpremnice, 24, IDOtpremnice, Iznos_KP_deponiranje, 0)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

            If Not Storno Then
                If Not Otpremnica Then
                    ' DoEvents lets the message show before the remaining calls run.
                    Poruka(MLString.ml_string(6217, "RAČUN USPJEŠNO ZAKLJUČEN !")) : Application.DoEvents()
                Else
                    Poruka(MLString.ml_string(6218, "OTPREMNICA USPJEŠNO ZAKLJUČENA !")) : Application.DoEvents()
                End If
            Else
                If Not Otpremnica Then
                    Poruka(MLString.ml_string(6219, "RAČUN USPJEŠNO STORNIRAN !")) : Application.DoEvents()
                Else
                    Poruka(MLString.ml_string(6220, "OTPREMNICA USPJEŠNO STORNIRANA !")) : Application.DoEvents()
                End If
            End If
            RezultatTabele = Nothing
            ' ZadnjaPromjena gets the same sada timestamp that was written into the headers.
            ZadnjaPromjena(mMT, sada, Nothing, Date.MinValue)
            res = True
        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so this guard skips Rollback
            ' when the exception comes from the post-commit steps. In that case the committed
            ' changes stay, yet the caller still receives False.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            mconnection.Close()
            ' The message title is chosen from the same Storno/Otpremnica combination as the
            ' success message.
            If Not Storno Then
                If Not Otpremnica Then
                    XtraMessageBox.Show(ex.Message, MLString.ml_string(6221, "ZAKLJUČENJE RAČUNA"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    XtraMessageBox.Show(ex.Message, MLString.ml_string(6222, "ZAKLJUČENJE OTPREMNICE"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If Not Otpremnica Then
                    XtraMessageBox.Show(ex.Message, MLString.ml_string(6223, "STORNO RAČUNA"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    XtraMessageBox.Show(ex.Message, MLString.ml_string(5539, "STORNO OTPREMNICE"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            res = False
        End Try
        Return res
    End Function

#End Region ' Smart URE/IRE

    ''' <summary>
    ''' Returns three kinds of result. If no UdaljeneKonekcije row exists for IDDB, it returns a
    ''' new, unopened SqlConnection with no connection string. If connecting or the identity check
    ''' fails, it returns Nothing. On success it returns the opened connection, which the caller
    ''' must close.
    ''' </summary>
    Private Function ProvjeriSpajanje(ByVal MT As Long, ByVal IDDB As String) As SqlConnection
        Dim Comm As SqlCommand
        Dim Reader As SqlDataReader
        Dim InputDT As DataTable = Nothing
        Dim DataT As DataTable
        Dim IDDB_udaljeno, PB_udaljeno, PB_lokalno, IDDB_LOK As String

        Dim strPoruka As String = ""
        Dim connectionOK As Boolean = False
        Dim con As New SqlConnection
        Dim con2 As New SqlConnection

        Dim ConnectionString As String = ""
        Dim iWhichConnection As Integer = 0

        'lokalna varijabla koja ce predstavljati IDDB iz kolonu
        IDDB_LOK = IDDB

        ' Single quotes in IDDB are doubled before the value goes into the SQL literal. Only the
        ' first matching row is used.
        InputDT = SelectResult("Select * from UdaljeneKonekcije where IDDB='" & Replace(IDDB, "'", "''") & "'", Nothing, True)
        If InputDT.Rows.Count = 0 Then
            Return con
        Else
            ' A Port of 0 leaves the port out, so the client uses the default. Otherwise it is
            ' appended as "Server,Port", e.g. "host,1433".
            ConnectionString = "Data Source=" & InputDT.Rows(0)("Server") & IIf(InputDT.Rows(0)("Port") = 0, "", "," & InputDT.Rows(0)("Port")) & _
                               ";Initial Catalog=" & InputDT.Rows(0)("Baza") & _
                               ";Persist Security Info=True" & _
                               ";User ID=" & InputDT.Rows(0)("KorisnickoIme") & _
                               ";Password=" & InputDT.Rows(0)("Lozinka") & _
                               ";Connect Timeout=10"
            con.ConnectionString = ConnectionString
            iWhichConnection = 0

            ' iWhichConnection records which of con/con2 succeeded (1 or 2). The code later uses
            ' it to pick the connection for the query and for the return value.
            If clsTrySQLConnect.QuickOpen(con, 5) = True Then
                connectionOK = True
                iWhichConnection = 1
            Else
                ' The fallback uses Server2/Port2 but the same database, user name and password as
                ' the primary.
                ConnectionString = "Data Source=" & InputDT.Rows(0)("Server2") & IIf(InputDT.Rows(0)("Port2") = 0, "", "," & InputDT.Rows(0)("Port2")) & _
                                   ";Initial Catalog=" & InputDT.Rows(0)("Baza") & _
                                   ";Persist Security Info=True" & _
                                   ";User ID=" & InputDT.Rows(0)("KorisnickoIme") & _
                                   ";Password=" & InputDT.Rows(0)("Lozinka") & _
                                   ";Connect Timeout=10"

                con2.ConnectionString = ConnectionString
                If clsTrySQLConnect.QuickOpen(con2, 5) = True Then
                    connectionOK = True
                    iWhichConnection = 2
                Else
                    ' Both connections are closed if open; nothing is left open when neither
                    ' server answers.
                    connectionOK = False
                    If con.State = ConnectionState.Open Then
                        con.Close()
                    End If
                    If con2.State = ConnectionState.Open Then
                        con2.Close()
                    End If
                End If
            End If

            If connectionOK = False Then
                Return Nothing
            Else
                ' IIf returns Object, so the chosen connection is passed late-bound to the
                ' SqlCommand constructor.
                Comm = New SqlCommand("", IIf(iWhichConnection = 1, con, con2))
                PB_udaljeno = "" : IDDB_udaljeno = "" : DataT = Nothing : PB_lokalno = ""
                Try
                    Comm.CommandText = "Select PB,IDDB from Config"
                    Dim dt As New DataTable
                    Reader = Comm.ExecuteReader
                    dt.Load(Reader)
                    Reader.Close() : Reader = Nothing
                    If dt.Rows.Count > 0 Then
                        ' If the remote Config has no rows, PB_udaljeno and IDDB_udaljeno stay
                        ' empty. The checks below then compare empty strings.
                        PB_udaljeno = Trim(dt.Rows(0)("PB"))
                        IDDB_udaljeno = Trim(dt.Rows(0)("IDDB"))
                    End If

                    ' The local PB is read through SelectResultThread from this program's own
                    ' database, not from the remote connection.
                    DataT = SelectResultThread("Select PB from Config")
                    If DataT.Rows.Count > 0 Then PB_lokalno = Trim(DataT.Rows(0)("PB"))
                    ' PB is checked before IDDB, so a PB mismatch is reported even when the IDDB
                    ' also differs. Each mismatch closes both connections and returns Nothing.
                    If PB_udaljeno <> PB_lokalno Then
                        XtraMessageBox.Show(MLString.ml_string(3705, "OIB UDALJENE KONEKCIJE NE ODGOVARA OIB-u LOKACIJE S KOJE SE ŠALJU PODACI.") & vbCrLf & vbCrLf & MLString.ml_string(3706, "OIB lokalno: ") & PB_lokalno & vbCrLf & MLString.ml_string(3707, "OIB udaljeno: ") & PB_udaljeno, MLString.ml_string(3142, "DIREKTNA KOMUNIKACIJA"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Application.DoEvents()
                        con.Close() : con2.Close()
                        Return Nothing
                    ElseIf IDDB_udaljeno <> IDDB_LOK Then
                        XtraMessageBox.Show(MLString.ml_string(3708, "ID BAZE UDALJENE KONEKCIJE NE ODGOVARA ID BAZE LOKACIJE NA KOJU SE ŠALJU PODACI.") & vbCrLf & vbCrLf & MLString.ml_string(3709, "IDDB lokalno: ") & IDDB_LOK & vbCrLf & MLString.ml_string(3710, "IDDB udaljeno: ") & IDDB_udaljeno, MLString.ml_string(3142, "DIREKTNA KOMUNIKACIJA"), Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Application.DoEvents()
                        con.Close() : con2.Close()
                        Return Nothing
                    Else
                        ' Only the connection that opened is returned, and it is left open. The
                        ' other connection object was never opened or was already closed.
                        Return IIf(iWhichConnection = 1, con, con2)
                    End If
                Catch ex As Exception
                    ' Any error while reading Config closes both connections and returns Nothing
                    ' without showing a message.
                    con.Close() : con2.Close()
                    Return Nothing
                End Try
            End If
        End If

    End Function

End Module
