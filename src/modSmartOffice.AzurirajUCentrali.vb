' Pushes document changes (closing dates of calculations, a buyer on a receipt) from this office
' to other databases listed in the UdaljeneKonekcije table, and answers whether such remote
' databases exist for a cost centre (MT). Each update function reads its connection row locally,
' builds a SQL Server connection string from it, tries the primary Server/Port and then
' Server2/Port2, and runs one UPDATE on whichever connection opened. The two closing-date
' functions need exactly one row with Centrala=1. The buyer update instead uses the row for a
' given MT and till, and first checks that the remote Config matches before writing.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Drawing.Imaging
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports SmartSRVConector

Partial Module modSmartOffice

    'Smart Off Line Kasa
    Public Function ImaOffLineKasa(ByVal mMT As Long, ByVal IDDBGlavna As String, ByVal IDDBMTDB As String) As Boolean
        Dim DTUdaljeneKonekcijeKasa As DataTable = Nothing

        Try
            DTUdaljeneKonekcijeKasa = SelectResult(" Select * from UdaljeneKonekcije uk inner join Brivovik on Brivovik.MT=uk.mt and uk.BrBrivovik=Brivovik.BrBrivovik where uk.MT=" & mMT & " and brivovik.Aktivno=1 and uk.IDDB  not in ('" & Replace(IDDBGlavna, "'", "''") & "','" & Replace(IDDBMTDB, "'", "''") & "')", Nothing, True)
            If DTUdaljeneKonekcijeKasa.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(6236, "GREŠKA PRI PROVJERI DA LI POSTOJE OFF LINE BRIVOVIK.") & vbNewLine & vbNewLine & ex.Message, ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try

    End Function
    'end of Smart Off Line Kasa

    'SMARTCOMM 
    Public Function ImaBazuMT(ByVal mMT As Long) As Boolean
        Dim DTUdaljeneKonekcijeKasa As DataTable = Nothing

        Try
            DTUdaljeneKonekcijeKasa = SelectResult("Select * from UdaljeneKonekcije where MT=" & mMT & " and MTGlavnaDB=1", Nothing, True)
            If DTUdaljeneKonekcijeKasa.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(6237, "GREŠKA PRI PROVJERI DA LI POSTOJE GLAVNA BAZA MT.") & vbNewLine & vbNewLine & ex.Message, ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Marks a calculation in the central database as closed by setting SmartCommStatus=2 and both
    ''' closing dates, inside an explicit transaction. Returns False without writing when the
    ''' central connection row is missing or duplicated, when neither server can be reached, or when
    ''' the update throws. Only the connection failure shows a message; an update failure returns
    ''' False silently.
    ''' </summary>
    Public Function AzurirajDatumZakljUCentrali(ByVal IDKalkulacije As Long, ByVal mDatumZaklj As Date, ByVal mRealDatumZaklj As Date) As Boolean
        Dim Konekcija As Integer
        Dim IspravnaKonekcija As Boolean
        Dim ConnectionString As String
        Dim DTCentrala As DataTable = Nothing
        Dim UxConnTr As SqlTransaction = Nothing
        Dim sQuery As String = ""
        ConnectionString = ""
        DTCentrala = Nothing

        ' The central connection must be unique: zero rows and more than one row are both
        ' rejected, because the rest of the function reads only Rows(0).
        DTCentrala = SelectResultThread("Select * from UdaljeneKonekcije where Centrala=1")
        If DTCentrala.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(6238, "U TABLICI UdaljeneKonekcije NE POSTOJE PODACI O KONEKCIJI ZA CENTRALNO MT !") & vbNewLine & vbNewLine & ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & ml_string(6240, "NE MOGU AŽURIRATI KALKULACIJU U CENTRALI."), ml_string(6241, "AŽURIRANJE KALKULACIJE U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf DTCentrala.Rows.Count > 1 Then
            XtraMessageBox.Show(ml_string(6242, "U TABLICI UdaljeneKonekcije POSTOJI VIŠE DEFINIRANIH KONEKCIJA ZA CENTRALNO MT !") & vbNewLine & vbNewLine & ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & ml_string(6240, "NE MOGU AŽURIRATI KALKULACIJU U CENTRALI."), ml_string(6241, "AŽURIRANJE KALKULACIJE U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim SqlConnection1 As New SqlClient.SqlConnection
        Dim SqlConnection2 As New SqlClient.SqlConnection

        IspravnaKonekcija = False

        ' A Port of 0 leaves the port out of Data Source. For example Server "S" with Port 1433
        ' gives "Data Source=S,1433", and with Port 0 just "Data Source=S". Database name, user
        ' and password are shared by both server entries.
        ConnectionString = "Data Source=" & DTCentrala.Rows(0).Item("Server") & IIf(DTCentrala.Rows(0).Item("Port") = 0, "", "," & DTCentrala.Rows(0).Item("Port")) & ";Initial Catalog=" & DTCentrala.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & DTCentrala.Rows(0).Item("KorisnickoIme") & ";Password=" & DTCentrala.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
        SqlConnection1.ConnectionString = ConnectionString

        poruka_radim(True, "", "")
        poruka_radim(False, ml_string(6094, "SPAJAM SE NA CENTRALU - KONEKCIJA 1"), "")
        ' DoEvents lets the progress text repaint before QuickOpen blocks the UI thread during the
        ' connection attempt.
        Application.DoEvents()
        ' Konekcija records which connection opened (1 or 2) so the command and the transaction
        ' are bound to that same connection. It stays 0 when both attempts fail.
        Konekcija = 0
        If clsTrySQLConnect.QuickOpen(SqlConnection1, 5) Then
            IspravnaKonekcija = True
            Konekcija = 1
            poruka_radim(True, "", "")
        End If

        ' The second server is tried only when the first did not open. If it also fails, both
        ' connections are closed and the user is told the central database is unreachable.
        If Not IspravnaKonekcija Then
            ConnectionString = "Data Source=" & DTCentrala.Rows(0).Item("Server2") & IIf(DTCentrala.Rows(0).Item("Port2") = 0, "", "," & DTCentrala.Rows(0).Item("Port2")) & ";Initial Catalog=" & DTCentrala.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & DTCentrala.Rows(0).Item("KorisnickoIme") & ";Password=" & DTCentrala.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
            SqlConnection2.ConnectionString = ConnectionString

            poruka_radim(True, "", "")
            poruka_radim(False, ml_string(6095, "SPAJAM SE NA CENTRALU - KONEKCIJA 2"), "")
            Application.DoEvents()
            If clsTrySQLConnect.QuickOpen(SqlConnection2, 5) Then
                IspravnaKonekcija = True
                Konekcija = 2
                poruka_radim(True, "", "")
            Else
                IspravnaKonekcija = False

                poruka_radim(True, "", "")

                If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
                If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()

                XtraMessageBox.Show(ml_string(6096, "NE MOGU SE SPOJITI NA CENTRALU"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If Not IspravnaKonekcija Then Return False

        ' The command is created with an empty text here; the real UPDATE is assigned just before
        ' execution.
        Dim SQLCommand As SqlClient.SqlCommand
        If Konekcija = 1 Then
            SQLCommand = New SqlClient.SqlCommand(sQuery, SqlConnection1)
        Else
            SQLCommand = New SqlClient.SqlCommand(sQuery, SqlConnection2)
        End If

        ' The transaction is begun on the opened connection and attached to the command. SqlClient
        ' refuses to execute a command on a connection with a pending transaction unless
        ' Command.Transaction is set.
        UxConnTr = Nothing
        If Konekcija = 1 Then
            UxConnTr = SqlConnection1.BeginTransaction
        Else
            UxConnTr = SqlConnection2.BeginTransaction
        End If
        SQLCommand.Transaction = UxConnTr
        Try
            ' Dates are written as 'yyyy-MM-dd HH:mm:ss' literals with 24-hour time, so the result
            ' does not depend on the client's regional date format.
            sQuery = "UPDATE KalkulacijeG SET SmartCommStatus=2, " & _
                     "DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', " & _
                     "RealDatumZaklj='" & Format(mRealDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "'" & _
                     " where ID=" & IDKalkulacije

            SQLCommand.CommandText = sQuery
            SQLCommand.ExecuteNonQuery()
            ' Connections are closed on the success path and again in the Catch, since no Finally
            ' block covers them here.
            UxConnTr.Commit()
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()
            Return True
        Catch exUpdate As Exception
            Try
                ' Any error from Rollback is swallowed, so the connections are still closed and
                ' False is returned.
                UxConnTr.Rollback()
            Catch exRoll As Exception

            End Try
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Changes the buyer (Kupac) on a receipt stored in a till's own database and resets
    ''' SmartSRVStatus to 0 there. Zakljuceno selects the table: MPRGlava for closed receipts,
    ''' RacuniG otherwise. Before writing, it checks that the remote database belongs to the same
    ''' company (PB) and is the database the connection row claims (IDDB).
    ''' </summary>
    Public Function AzurirajKupcaNaUdaljenojLokaciji(ByVal MT As Long, ByVal Kasa As Long, ByVal IDRacuna As Long, ByVal mKupac As Long, ByVal Zakljuceno As Boolean) As Boolean
        Dim IspravnaKonekcija As Boolean
        Dim IDDB_DB As String
        Dim UdaljeneKonekcijeKasa As DataTable = Nothing
        Dim cmdsql2 As System.Data.SqlClient.SqlCommand
        Dim DR2 As System.Data.SqlClient.SqlDataReader
        Dim KonekcijaUdaljeno As Integer

        Dim ConnectionString As String = ""
        ConnectionString = ""

        ' Only direct-communication, non-central rows for this MT and till qualify. When several
        ' match, only the first row is used.
        UdaljeneKonekcijeKasa = SelectResult("Select * from UdaljeneKonekcije where SlanjeDirektnaKomunikacija = 1 and MT = " & MT & " and BrBrivovik = " & Kasa & " and Centrala = 0", Nothing, True)
        If UdaljeneKonekcijeKasa Is Nothing OrElse UdaljeneKonekcijeKasa.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & MT & vbNewLine & ml_string(3669, "KASA: ") & Kasa, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        Dim SqlConnection1 As New SqlClient.SqlConnection
        Dim SqlConnection2 As New SqlClient.SqlConnection

        ConnectionString = ""
        IspravnaKonekcija = False

        ' The IDDB stored in the local connection row is kept to compare against the IDDB the
        ' remote database reports about itself.
        IDDB_DB = UdaljeneKonekcijeKasa.Rows(0).Item("IDDB")

        ConnectionString = "Data Source=" & UdaljeneKonekcijeKasa.Rows(0).Item("Server") & IIf(UdaljeneKonekcijeKasa.Rows(0).Item("Port") = 0, "", "," & UdaljeneKonekcijeKasa.Rows(0).Item("Port")) & ";Initial Catalog=" & UdaljeneKonekcijeKasa.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & UdaljeneKonekcijeKasa.Rows(0).Item("KorisnickoIme") & ";Password=" & UdaljeneKonekcijeKasa.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
        SqlConnection1.ConnectionString = ConnectionString

        poruka_radim(False, ml_string(6243, "PRIČEKAJTE, SPAJAM SE NA BLAGAJNU..."), "")
        Application.DoEvents()
        KonekcijaUdaljeno = 0
        ' The same two-step fallback as in the central updates: Server/Port first, then
        ' Server2/Port2 with the same database name and credentials.
        If clsTrySQLConnect.QuickOpen(SqlConnection1, 5) Then
            IspravnaKonekcija = True
            poruka_radim(True, "", "")
            KonekcijaUdaljeno = 1
        Else
            ConnectionString = "Data Source=" & UdaljeneKonekcijeKasa.Rows(0).Item("Server2") & IIf(UdaljeneKonekcijeKasa.Rows(0).Item("Port2") = 0, "", "," & UdaljeneKonekcijeKasa.Rows(0).Item("Port2")) & ";Initial Catalog=" & UdaljeneKonekcijeKasa.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & UdaljeneKonekcijeKasa.Rows(0).Item("KorisnickoIme") & ";Password=" & UdaljeneKonekcijeKasa.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
            SqlConnection2.ConnectionString = ConnectionString

            poruka_radim(False, ml_string(6244, "PRIČEKAJTE, SPAJAM SE NA BLAGAJNU (2)..."), "")
            Application.DoEvents()
            If clsTrySQLConnect.QuickOpen(SqlConnection2, 5) Then
                IspravnaKonekcija = True
                poruka_radim(True, "", "")
                KonekcijaUdaljeno = 2
            Else
                IspravnaKonekcija = False

                poruka_radim(True, "", "")

                If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
                If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()

                XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & MT & vbNewLine & ml_string(3669, "KASA: ") & Kasa, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        End If

        ' IIf returns Object, so the chosen connection is converted to SqlConnection at run time.
        ' KonekcijaUdaljeno is 1 or 2 here because both-failed returns earlier.
        cmdsql2 = New System.Data.SqlClient.SqlCommand("", IIf(KonekcijaUdaljeno = 1, SqlConnection1, SqlConnection2))

        Dim PBUdaljeno As String = ""
        Dim IDDBUdaljeno2 As String = ""
        Dim dtLokalno As DataTable = Nothing
        Dim PBLokalno As String = ""

        Try

            ' The remote Config supplies its PB and IDDB. If it has no rows, both stay empty and
            ' the comparisons below decide.
            cmdsql2.CommandText = "Select PB,IDDB from Config"
            Dim dtUdaljenoConfig As New DataTable()
            DR2 = cmdsql2.ExecuteReader()
            dtUdaljenoConfig.Load(DR2)
            DR2.Close()
            DR2 = Nothing


            If dtUdaljenoConfig.Rows.Count > 0 Then
                PBUdaljeno = Trim(dtUdaljenoConfig.Rows(0)("PB"))
                IDDBUdaljeno2 = Trim(dtUdaljenoConfig.Rows(0)("IDDB"))
            End If

            dtLokalno = SelectResultThread("Select PB from Config")
            If dtLokalno.Rows.Count > 0 Then
                PBLokalno = Trim(dtLokalno.Rows(0)("PB"))
            End If

            ' Trimmed PB values must match exactly. When both Config tables are empty, both values
            ' are "" and the check passes.
            If PBUdaljeno <> PBLokalno Then
                XtraMessageBox.Show(ml_string(3705, "OIB UDALJENE KONEKCIJE NE ODGOVARA OIB-u LOKACIJE S KOJE SE ŠALJU PODACI.") & vbNewLine & vbNewLine & ml_string(3706, "OIB lokalno: ") & PBLokalno & vbNewLine & ml_string(3707, "OIB udaljeno: ") & PBUdaljeno, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.DoEvents()
                Return False
            End If

            ' Compares the remote IDDB (trimmed) with the value from the local connection row. A
            ' mismatch means the connection row points at a different database than intended, so
            ' nothing is written.
            If IDDBUdaljeno2 <> IDDB_DB Then
                XtraMessageBox.Show(ml_string(3708, "ID BAZE UDALJENE KONEKCIJE NE ODGOVARA ID BAZE LOKACIJE NA KOJU SE ŠALJU PODACI.") & vbNewLine & vbNewLine & ml_string(3709, "IDDB lokalno: ") & IDDB_DB & vbNewLine & ml_string(3710, "IDDB udaljeno: ") & IDDBUdaljeno2, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.DoEvents()
                Return False
            End If

            'RacuniG->MPRGlava
            If Zakljuceno Then
                cmdsql2.CommandText = "UPDATE MPRGlava SET Kupac=" & mKupac & ", SmartSRVStatus=0 where ID=" & IDRacuna
                cmdsql2.ExecuteNonQuery()
            Else
                cmdsql2.CommandText = "UPDATE RacuniG SET Kupac=" & mKupac & ", SmartSRVStatus=0  where ID=" & IDRacuna
                cmdsql2.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(6245, "GREŠKA PRI AŽURIRANJU KUPCA NA BLAGAJNI") & vbNewLine & vbNewLine & ex.Message, ml_string(5149, "PROMJENA KUPCA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same flow as AzurirajDatumZakljUCentrali, but it updates KalkulacijeProizvG and uses its own
    ''' message texts.
    ''' </summary>
    Public Function AzurirajDatumZakljUCentraliProizvodnaKalk(ByVal IDKalkulacije As Long, ByVal mDatumZaklj As Date, ByVal mRealDatumZaklj As Date) As Boolean
        Dim Konekcija As Integer
        Dim IspravnaKonekcija As Boolean
        Dim ConnectionString As String
        Dim DTCentrala As DataTable = Nothing
        Dim UxConnTr As SqlTransaction = Nothing
        Dim sQuery As String = ""
        ConnectionString = ""
        DTCentrala = Nothing

        DTCentrala = SelectResultThread("Select * from UdaljeneKonekcije where Centrala=1")
        If DTCentrala.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(6238, "U TABLICI UdaljeneKonekcije NE POSTOJE PODACI O KONEKCIJI ZA CENTRALNO MT !") & vbNewLine & vbNewLine & ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & ml_string(6246, "NE MOGU AŽURIRATI PROIZVODNU KALKULACIJU U CENTRALI."), ml_string(6247, "AŽURIRANJE PROIZVODNE KALKULACIJE U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf DTCentrala.Rows.Count > 1 Then
            XtraMessageBox.Show(ml_string(6242, "U TABLICI UdaljeneKonekcije POSTOJI VIŠE DEFINIRANIH KONEKCIJA ZA CENTRALNO MT !") & vbNewLine & vbNewLine & ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & ml_string(6246, "NE MOGU AŽURIRATI PROIZVODNU KALKULACIJU U CENTRALI."), ml_string(6247, "AŽURIRANJE PROIZVODNE KALKULACIJE U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim SqlConnection1 As New SqlClient.SqlConnection
        Dim SqlConnection2 As New SqlClient.SqlConnection

        IspravnaKonekcija = False

        ' Builds the primary central connection string. A Port of 0 omits the ",port" part, as in
        ' the other functions.
        ConnectionString = "Data Source=" & DTCentrala.Rows(0).Item("Server") & IIf(DTCentrala.Rows(0).Item("Port") = 0, "", "," & DTCentrala.Rows(0).Item("Port")) & ";Initial Catalog=" & DTCentrala.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & DTCentrala.Rows(0).Item("KorisnickoIme") & ";Password=" & DTCentrala.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
        SqlConnection1.ConnectionString = ConnectionString

        poruka_radim(True, "", "")
        poruka_radim(False, ml_string(6094, "SPAJAM SE NA CENTRALU - KONEKCIJA 1"), "")
        Application.DoEvents()
        Konekcija = 0
        ' Konekcija ends as 1 or 2 for whichever server opened. When both fail, the connections
        ' are closed, a message is shown, and the function returns False below.
        If clsTrySQLConnect.QuickOpen(SqlConnection1, 5) Then
            IspravnaKonekcija = True
            Konekcija = 1
            poruka_radim(True, "", "")
        Else
            ConnectionString = "Data Source=" & DTCentrala.Rows(0).Item("Server2") & IIf(DTCentrala.Rows(0).Item("Port2") = 0, "", "," & DTCentrala.Rows(0).Item("Port2")) & ";Initial Catalog=" & DTCentrala.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & DTCentrala.Rows(0).Item("KorisnickoIme") & ";Password=" & DTCentrala.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
            SqlConnection2.ConnectionString = ConnectionString

            poruka_radim(True, "", "")
            poruka_radim(False, ml_string(6095, "SPAJAM SE NA CENTRALU - KONEKCIJA 2"), "")
            Application.DoEvents()

            If clsTrySQLConnect.QuickOpen(SqlConnection2, 5) Then
                IspravnaKonekcija = True
                Konekcija = 2
                poruka_radim(True, "", "")
            Else
                IspravnaKonekcija = False

                poruka_radim(True, "", "")

                If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
                If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()

                XtraMessageBox.Show(ml_string(6096, "NE MOGU SE SPOJITI NA CENTRALU"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If Not IspravnaKonekcija Then Return False

        ' The connection is chosen through IIf and converted from Object at run time. Konekcija is
        ' 1 or 2 at this point.
        Dim SQLCommand As New SqlClient.SqlCommand(sQuery, IIf(Konekcija = 1, SqlConnection1, SqlConnection2))

        ' No transaction is begun in this function, so UxConnTr stays Nothing. The UPDATE commits
        ' on its own, and the guarded Commit below is skipped.
        UxConnTr = Nothing
        Try
            sQuery = "UPDATE KalkulacijeProizvG SET SmartCommStatus=2, " & _
                     "DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', " & _
                     "RealDatumZaklj='" & Format(mRealDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "'" & _
                     " where ID=" & IDKalkulacije

            SQLCommand.CommandText = sQuery
            SQLCommand.ExecuteNonQuery()
            If UxConnTr IsNot Nothing Then UxConnTr.Commit()
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()
            Return True
        Catch exUpdate As Exception
            ' Whatever happens in this rollback attempt is absorbed by the inner Try, so the
            ' connections are still closed and False is returned.
            Try
                UxConnTr.Rollback()
            Catch exRoll As Exception

            End Try
            If SqlConnection1.State = ConnectionState.Open Then SqlConnection1.Close()
            If SqlConnection2.State = ConnectionState.Open Then SqlConnection2.Close()
            Return False
        End Try

    End Function

End Module
