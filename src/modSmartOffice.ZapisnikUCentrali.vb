' Records closing dates for one ZapisnikG row on the central SQL Server and sets that row's
' SmartCommStatus to 2. It first reads the connection details from the single local
' UdaljeneKonekcije row flagged Centrala=1. It tries the primary server address and falls back to
' a second address if that fails. The UPDATE then runs inside a transaction on whichever
' connection opened. Both connections are closed on every path that gets past the connection
' lookup.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient


Partial Module modSmartOffice

    ''' <summary>
    ''' Returns True only after the update commits. It returns False in four cases: no connection
    ''' row, more than one connection row, neither server reachable, or any error during the update.
    ''' The first three cases also show a message box.
    ''' </summary>
    Public Function AzurirajDatumZakljUCentraliZapisnik(ByVal ID As Long, ByVal mDatumZaklj As DateTime, ByVal mRealDatumZaklj As DateTime) As Boolean
        Dim jeOpenoUSPJ As Boolean
        Dim RadnaStanica As System.Data.DataTable

        RadnaStanica = Nothing
        Dim CentralnoMT As System.Data.DataTable = Nothing

        Dim Tran As System.Data.SqlClient.SqlTransaction
        Dim s As String = ""
        Dim sUdaljeneKonekcije As String

        sUdaljeneKonekcije = ""
        RadnaStanica = Nothing

        ' Exactly one row must match. Zero or several rows abort with a message before any
        ' connection is attempted.
        CentralnoMT = SelectResultThread("Select * from UdaljeneKonekcije where Centrala=1")

        If CentralnoMT.Rows.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(6238, "U TABLICI UdaljeneKonekcije NE POSTOJE PODACI O KONEKCIJI ZA CENTRALNO MT !") & vbNewLine & vbNewLine & MLString.ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & MLString.ml_string(6248, "NE MOGU AŽURIRATI ZAPISNIK U CENTRALI."), MLString.ml_string(6249, "AŽURIRANJE ZAPISNIKA U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf CentralnoMT.Rows.Count > 1 Then
            XtraMessageBox.Show(MLString.ml_string(6242, "U TABLICI UdaljeneKonekcije POSTOJI VIŠE DEFINIRANIH KONEKCIJA ZA CENTRALNO MT !") & vbNewLine & vbNewLine & MLString.ml_string(6239, "ZOVITE SERVIS") & vbNewLine & vbNewLine & MLString.ml_string(6248, "NE MOGU AŽURIRATI ZAPISNIK U CENTRALI."), MLString.ml_string(6249, "AŽURIRANJE ZAPISNIKA U CENTRALI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Dim cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1 As New SqlConnection
        Dim cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2 As New SqlConnection

        jeOpenoUSPJ = False

        ' A Port of 0 adds no ",port" suffix, so the default port is used. For example, Server
        ' "srv" with Port 1433 gives "Data Source=srv,1433".
        sUdaljeneKonekcije = "Data Source=" & CentralnoMT.Rows(0).Item("Server") & IIf(CentralnoMT.Rows(0).Item("Port") = 0, "", "," & CentralnoMT.Rows(0).Item("Port")) & ";Initial Catalog=" & CentralnoMT.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & CentralnoMT.Rows(0).Item("KorisnickoIme") & ";Password=" & CentralnoMT.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
        cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.ConnectionString = sUdaljeneKonekcije

        ' Each new status text is preceded by a call with True. DoEvents lets the form process
        ' pending messages so the text is visible before the blocking open.
        poruka_radim(True, "", "")
        poruka_radim(False, MLString.ml_string(6094, "SPAJAM SE NA CENTRALU - KONEKCIJA 1"), "")
        System.Windows.Forms.Application.DoEvents()
        Dim iKonekcija As Integer
        iKonekcija = 0

        ' iKonekcija records which connection succeeded (1 or 2), so later code binds the command
        ' to that one.
        If clsTrySQLConnect.QuickOpen(cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1, 5) Then
            jeOpenoUSPJ = True
            iKonekcija = 1
            poruka_radim(True, "", "")
        Else
            ' The fallback address comes from Server2 and Port2, while the catalog, user name and
            ' password are the same as for the first attempt.
            sUdaljeneKonekcije = "Data Source=" & CentralnoMT.Rows(0).Item("Server2") & IIf(CentralnoMT.Rows(0).Item("Port2") = 0, "", "," & CentralnoMT.Rows(0).Item("Port2")) & ";Initial Catalog=" & CentralnoMT.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & CentralnoMT.Rows(0).Item("KorisnickoIme") & ";Password=" & CentralnoMT.Rows(0).Item("Lozinka") & ";Connect Timeout=10"
            cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.ConnectionString = sUdaljeneKonekcije

            poruka_radim(True, "", "")
            poruka_radim(False, MLString.ml_string(6095, "SPAJAM SE NA CENTRALU - KONEKCIJA 2"), "")
            System.Windows.Forms.Application.DoEvents()

            If clsTrySQLConnect.QuickOpen(cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2, 5) Then
                jeOpenoUSPJ = True
                iKonekcija = 2
                poruka_radim(True, "", "")
            Else
                ' Both attempts failed, so any connection left open is closed and the user is told
                ' before the function returns False.
                jeOpenoUSPJ = False
                poruka_radim(True, "", "")
                If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.State = ConnectionState.Open Then
                    cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.Close()
                End If
                If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.State = ConnectionState.Open Then
                    cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.Close()
                End If
                XtraMessageBox.Show(MLString.ml_string(6096, "NE MOGU SE SPOJITI NA CENTRALU"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If jeOpenoUSPJ = False Then
            Return False
        End If

        ' The command is bound to the opened connection now, but its text is still empty here; the
        ' real statement is assigned inside the Try.
        Dim CommandZaCentralnuBazu As New SqlCommand(s, If(iKonekcija = 1, cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1, cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2))
        Tran = Nothing

        Try
            Tran = CommandZaCentralnuBazu.Connection.BeginTransaction()
            CommandZaCentralnuBazu.Transaction = Tran
            ' Both dates are written as 'yyyy-MM-dd HH:mm:ss' literals with seconds precision.
            ' Only the row whose ID equals the argument is targeted.
            s = "UPDATE ZapisnikG SET SmartCommStatus=2, DatumZaklj='" & Format(mDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "', RealDatumZaklj='" & Format(mRealDatumZaklj, "yyyy-MM-dd HH:mm:ss") & "' where ID=" & ID
            CommandZaCentralnuBazu.CommandText = s
            CommandZaCentralnuBazu.ExecuteNonQuery()
            ' The commit happens before the connections close. After this, the row shows
            ' SmartCommStatus 2 to anything reading the central table.
            Tran.Commit()

            If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.State = ConnectionState.Open Then
                cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.Close()
            End If
            If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.State = ConnectionState.Open Then
                cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.Close()
            End If
            Return True
        Catch ex As Exception
            ' Any error from Rollback is swallowed, so the connections are still closed and the
            ' function still returns False.
            Try
                Tran.Rollback()
            Catch ex1 As Exception

            End Try
            If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.State = ConnectionState.Open Then
                cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu1.Close()
            End If
            If cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.State = ConnectionState.Open Then
                cnKonekcijaNaSQLServerNaCentraluPodatakoNovomRacunu2.Close()
            End If
            Return False
        End Try

    End Function

End Module
