' Closes one calculation, given its ID, and returns True on success. It activates the calculation
' in this database. Depending on how OvaBaza relates to the MT's settings, it may first send the
' calculation to other remote databases and activate it there, deleting those copies again when a
' step fails. Once activation is settled, it writes a ZapisnikG header with ZapisnikS lines for
' articles whose MPC changed and whose Zaliha is not zero, and it rewrites each article's
' Artikli_Dobavljaci link. Under the PrimkaKalkulacija conditions, or when mDeviznaKalkulacija is
' set, it also closes the PrimkeG row with the same ID; that PrimkeG total and the ZapisnikG value
' are each posted through SrediKP. Every local write goes through one SqlCommand on myConnection,
' and all records are stamped with the single DatumT computed at the start.
Imports System.Security.Cryptography
Imports System.Math
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlServerCe
Imports SmartSRVConector
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modSmartOffice

    ''' <summary>
    ''' The optional flags affect only the PrimkeG steps: mDeviznaKalkulacija makes the closing and
    ''' posting of PrimkeG run even when PrimkaKalkulacija mode is off, and Konsignacija switches
    ''' the SrediKP type for the PrimkeG total from 2 to 29. A False result does not mean nothing
    ''' changed, because remote copies, statuses and local rows written before the failure stay in
    ''' place.
    ''' </summary>
    Public Function ZakljuciKalkulaciju(ByVal IDKalkulacije As Long, Optional ByVal mDeviznaKalkulacija As Boolean = False, Optional ByVal Konsignacija As Boolean = False) As Boolean
        Dim SQLstring As String = ""
        ' One command bound to myConnection carries every local write here, so myConnection must
        ' already be open; its parameter list is cleared before each statement that adds its own
        ' named parameter.
        Dim SQLCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)

        Dim Dobavljac_Kupac As Long
        Dim tmpIznosKnjiz As Decimal
        ' Running value for ZapisnikS.BrStavke; it advances only when a ZapisnikS line is actually
        ' written, so stored numbers run 1, 2, 3 without gaps.
        Dim BrPartija As Long = 1
        Dim MT As Integer
        Dim Zaliha As Decimal
        Dim ZapID As Long
        Dim rs As DataTable
        Dim rs1 As DataTable
        Dim rs2 As DataTable
        Dim rs3 As DataTable
        Dim rs4 As DataTable
        Dim rs16 As DataTable
        Dim rs17 As DataTable
        Dim rs19 As DataTable
        Dim qqrs As DataTable
        Dim AktivirajKalkulaciju As Boolean
        Dim DokBroj As String = ""
        Dim PozFD As Boolean
        ' Written into ZapisnikG.Z; nothing in this method changes it from 0.
        Dim DoctorSifra As Integer = 0


        ' Highest BrojZapisnika already stored for this MT in the year of DatumT; the new header
        ' takes this value plus one.
        Dim BrZapisnika As Long = 0
        ' Stays 0 until the first ZapisnikG header is inserted, then holds that header's ID. It
        ' decides where ZapisnikS lines attach, whether the ZapisnikG value is posted, and which
        ' success message is shown.
        Dim ZapisnikID As Long = 0
        Dim DatumT As Date
        Dim dDat As Date
        ' Set to 1 just before the header ID is built, where it becomes the single digit between
        ' the year digits and the record number.
        Dim BrojacZapisnika As Integer

        Try
            ' A missing KalkulacijeG row ends the call with False before anything is written; the
            ' MT and Dobavljac read here drive every later query.
            rs = SelectResult("select MT,Dobavljac,Datum,Broj,Godina from KalkulacijeG where ID=" & IDKalkulacije, Nothing, True)
            If rs.Rows.Count = 0 Then
                Return False
            Else
                MT = rs.Rows(0).Item("MT")
                Dobavljac_Kupac = rs.Rows(0).Item("Dobavljac")
                DokBroj = rs.Rows(0).Item("Broj").ToString + "/" + rs.Rows(0).Item("Godina").ToString
            End If
            ' dDat matters only when FiskalniDan is on, where it supplies the date part of DatumT.
            dDat = ZBO_Datum(MT)

            ' The registry lookup defaults to "1", so PozFD is True when FiskalniDan was never
            ' stored.
            If VB.GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                PozFD = True
            Else
                PozFD = False
            End If
            ' DatumT joins a date with the current clock time: the date is dDat when PozFD is set,
            ' otherwise the header's Datum. For example, with PozFD off and the clock at 14:05:09,
            ' DatumT is the header's day at 14:05:09. This one value is passed to every activation
            ' and stamps ZapisnikG, the PrimkeG closing and ZadnjaPromjena.
            DatumT = IIf(PozFD = True, dDat & " " & Format(Date.Now, "HH:mm:ss"), Format(rs.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            ' Holds the result of the latest remote send, activation or delete; each loop below
            ' reads it after every database to decide whether to roll back.
            Dim UpdateUdaljeno As Boolean = False
            ' Never changed below; its value 1 is what the PrimkeG update writes into
            ' SmartCommStatus.
            Dim SmartCommStatus As Integer = 1

            ' Only an Lorraren value of "0" runs any activation. With any other value, nothing is
            ' sent or activated and the method goes straight to writing records.
            If VB.GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                ' Three placements are handled. In the first, OvaBaza.IDDB equals IDDB_MTDB and
                ' IsGlavna is set. In the second, IDDB equals IDDB_MTDB and IsGlavna is not set.
                ' In the third, IDDB differs from IDDB_MTDB with IsGlavna set and MT_KALKTRG off.
                ' Any other combination activates nothing in this block.
                If OvaBaza.ImaUdaljeneKonekcije Then
                    If OvaBaza.IDDB = DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = True Then
                        ' When ImaOffLineKasa returns True, two passes run over the other remote
                        ' databases: first the calculation is sent to all of them, then it is
                        ' activated in all of them. Only after both passes succeed is it activated
                        ' here. Otherwise only the local activation runs.
                        If ImaOffLineKasa(MT, OvaBaza.IDDB_GLAVNADB, DictPostavkeRadaMT(MT).IDDB_MTDB) = True Then
                            Dim rsUdBazeOff As DataTable = Nothing
                            Dim sdCon As New SqlConnection
                            ' Lists the other databases of this MT with direct communication,
                            ' Centrala 0 and an active Brivovik row; grouping on IDDB leaves one
                            ' row per database. With no rows neither pass runs, and nothing is
                            ' activated locally in this branch.
                            rsUdBazeOff = SelectResult("Select uk.IDDB from UdaljeneKonekcije uk inner join Brivovik on Brivovik.BrBrivovik = uk.BrBrivovik where uk.MT=" & MT & " and uk.IDDB <> '" & OvaBaza.IDDB & "' and uk.SlanjeDirektnaKomunikacija=1 and uk.Centrala=0 and Brivovik.Aktivno=1 group by iddb", Nothing, True)
                            If rsUdBazeOff.Rows.Count > 0 Then
                                For ir As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                    'ikad posaljem u ove udaljene baze obrijem kalk
                                    sdCon = Nothing
                                    sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(ir).Item("IDDB"))
                                    If IsNothing(sdCon) = False Then
                                        If sdCon.State = ConnectionState.Open Then
                                            Try
                                                ' The Finally closes the connection even when
                                                ' Slanje_Kalkulacije throws; the exception then
                                                ' reaches the outer Catch and the method returns
                                                ' False.
                                                UpdateUdaljeno = Slanje_Kalkulacije(sdCon, MT, rsUdBazeOff.Rows(ir).Item("IDDB"), IDKalkulacije)
                                            Finally
                                                If sdCon.State <> ConnectionState.Closed Then
                                                    sdCon.Close()
                                                End If
                                            End Try
                                        End If
                                    Else
                                        UpdateUdaljeno = False
                                    End If
                                    ' A failed send, or a connection that could not be made,
                                    ' undoes the sends to databases 0 to ir-1 by deleting the
                                    ' calculation there; the failing database itself is not in
                                    ' that range. With three databases and a failure on the third,
                                    ' the first two are deleted. The result is False whatever the
                                    ' deletes report, and a missing connection during the deletes
                                    ' returns at once.
                                    If UpdateUdaljeno = False Then
                                        For j As Integer = 0 To ir - 1
                                            sdCon = Nothing
                                            sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(j).Item("IDDB"))
                                            If IsNothing(sdCon) = False Then
                                                If sdCon.State = ConnectionState.Open Then
                                                    UpdateUdaljeno = Brisi_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(j).Item("IDDB"), IDKalkulacije)
                                                    If sdCon.State <> ConnectionState.Closed Then
                                                        sdCon.Close()
                                                    End If
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Next
                                        Return False
                                    End If
                                Next
                                ' Reached only when every send succeeded: each remote database
                                ' activates the calculation with the last argument False.
                                If UpdateUdaljeno = True Then
                                    'ako je uspjelo poslatiu ove udaljene baze aktiviramo kalk
                                    For ir As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                        sdCon = Nothing
                                        sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(ir).Item("IDDB"))
                                        If IsNothing(sdCon) = False Then
                                            If sdCon.State = ConnectionState.Open Then
                                                ' StaviStatusNaKalkulaciju runs right after the
                                                ' activation whatever its result; a False activation
                                                ' is handled only by the check that follows.
                                                UpdateUdaljeno = Aktiviraj_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(ir).Item("IDDB"), IDKalkulacije, DatumT, False)
                                                StaviStatusNaKalkulaciju(sdCon, IDKalkulacije, 1, 2)

                                                If sdCon.State <> ConnectionState.Closed Then
                                                    sdCon.Close()
                                                End If
                                            End If
                                        Else
                                            UpdateUdaljeno = False
                                        End If
                                        If UpdateUdaljeno = False Then
                                            ' Every database was already sent the calculation, and
                                            ' rollback deletes it from all of them.
                                            For j As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                                sdCon = Nothing
                                                sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(j).Item("IDDB"))
                                                If IsNothing(sdCon) = False Then
                                                    If sdCon.State = ConnectionState.Open Then
                                                        UpdateUdaljeno = Brisi_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(j).Item("IDDB"), IDKalkulacije)
                                                        If sdCon.State <> ConnectionState.Closed Then
                                                            sdCon.Close()
                                                        End If
                                                    End If
                                                Else
                                                    Return False
                                                End If
                                            Next
                                            Return False
                                        End If

                                    Next
                                    ' The local activation comes last and is the only one here
                                    ' called with True; if it fails, the remote databases keep
                                    ' their activated copies and the method returns False.
                                    If UpdateUdaljeno = True Then
                                        If Aktiviraj_Kalkulaciju(myConnection, MT, OvaBaza.IDDB, IDKalkulacije, DatumT, True) = False Then
                                            Return False
                                        Else
                                            StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 2)
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' ImaOffLineKasa returned False, so the calculation is activated only
                            ' in this database.
                            If Aktiviraj_Kalkulaciju(myConnection, MT, OvaBaza.IDDB, IDKalkulacije, DatumT, True) = False Then
                                Return False
                            Else
                                StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 2)
                            End If
                        End If
                    ElseIf OvaBaza.IDDB = DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = False Then

                        ' IDDB equals IDDB_MTDB without IsGlavna. The same send and activate
                        ' passes run over the other remote databases, then IDDB_GLAVNADB activates
                        ' the calculation, and this database activates it last.
                        Dim rsUdBazeOff As DataTable = Nothing
                        Dim sdCon As New SqlConnection

                        If ImaOffLineKasa(MT, OvaBaza.IDDB_GLAVNADB, DictPostavkeRadaMT(MT).IDDB_MTDB) = True Then
                            rsUdBazeOff = SelectResult("Select uk.IDDB from UdaljeneKonekcije uk inner join Brivovik on Brivovik.BrBrivovik = uk.BrBrivovik where uk.MT=" & MT & " and uk.IDDB <> '" & OvaBaza.IDDB & "' and uk.SlanjeDirektnaKomunikacija=1 and uk.Centrala=0 and Brivovik.Aktivno=1 group by iddb", Nothing, True)
                            If rsUdBazeOff.Rows.Count > 0 Then
                                For ir As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                    '----------------------------------------------------------------------------------------
                                    'ikad posaljem u ove udaljene baze obrijem kalk
                                    sdCon = Nothing
                                    sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(ir).Item("IDDB"))
                                    If IsNothing(sdCon) = False Then
                                        If sdCon.State = ConnectionState.Open Then
                                            UpdateUdaljeno = Slanje_Kalkulacije(sdCon, MT, rsUdBazeOff.Rows(ir).Item("IDDB"), IDKalkulacije)
                                            If sdCon.State <> ConnectionState.Closed Then
                                                sdCon.Close()
                                            End If
                                        End If
                                    Else
                                        UpdateUdaljeno = False
                                    End If
                                    ' Same rollback as in the branch above: sends to databases
                                    ' before ir are deleted and the method returns False.
                                    If UpdateUdaljeno = False Then
                                        For j As Integer = 0 To ir - 1
                                            sdCon = Nothing
                                            sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(j).Item("IDDB"))
                                            If IsNothing(sdCon) = False Then
                                                If sdCon.State = ConnectionState.Open Then
                                                    UpdateUdaljeno = Brisi_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(j).Item("IDDB"), IDKalkulacije)
                                                    If sdCon.State <> ConnectionState.Closed Then
                                                        sdCon.Close()
                                                    End If
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Next
                                        Return False
                                    End If
                                Next
                                ' Activation pass as above, with status 1, 2 written right after
                                ' each activation whatever its result.
                                If UpdateUdaljeno = True Then
                                    'ako je uspjelo poslatiu ove udaljene baze aktiviramo kalk
                                    For ir As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                        sdCon = Nothing
                                        sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(ir).Item("IDDB"))
                                        If IsNothing(sdCon) = False Then
                                            If sdCon.State = ConnectionState.Open Then
                                                UpdateUdaljeno = Aktiviraj_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(ir).Item("IDDB"), IDKalkulacije, DatumT, False)
                                                StaviStatusNaKalkulaciju(sdCon, IDKalkulacije, 1, 2)

                                                If sdCon.State <> ConnectionState.Closed Then
                                                    sdCon.Close()
                                                End If
                                            End If
                                        Else
                                            UpdateUdaljeno = False
                                        End If
                                        If UpdateUdaljeno = False Then
                                            For j As Integer = 0 To rsUdBazeOff.Rows.Count - 1
                                                sdCon = Nothing
                                                sdCon = ProvjeriSpajanje(MT, rsUdBazeOff.Rows(j).Item("IDDB"))
                                                If IsNothing(sdCon) = False Then
                                                    If sdCon.State = ConnectionState.Open Then
                                                        UpdateUdaljeno = Brisi_Kalkulaciju(sdCon, MT, rsUdBazeOff.Rows(j).Item("IDDB"), IDKalkulacije)
                                                        If sdCon.State <> ConnectionState.Closed Then
                                                            sdCon.Close()
                                                        End If
                                                    End If
                                                Else
                                                    Return False
                                                End If
                                            Next
                                            Return False
                                        End If

                                    Next
                                    ' After the other databases activate, IDDB_GLAVNADB is reached
                                    ' through its own connection. A missing or closed connection,
                                    ' or a failed activation there, returns False and leaves the
                                    ' remote copies active.
                                    If UpdateUdaljeno = True Then
                                        sdCon = Nothing
                                        sdCon = ProvjeriSpajanje(MT, OvaBaza.IDDB_GLAVNADB)
                                        If IsNothing(sdCon) = False Then
                                            If sdCon.State = ConnectionState.Open Then
                                                UpdateUdaljeno = Aktiviraj_Kalkulaciju(sdCon, MT, OvaBaza.IDDB_GLAVNADB, IDKalkulacije, DatumT, False)
                                                If UpdateUdaljeno = True Then
                                                    ' Status 1, 2 on IDDB_GLAVNADB is written only when
                                                    ' its activation succeeded.
                                                    StaviStatusNaKalkulaciju(sdCon, IDKalkulacije, 1, 2)
                                                End If

                                                If sdCon.State <> ConnectionState.Closed Then
                                                    sdCon.Close()
                                                End If
                                                If UpdateUdaljeno = False Then
                                                    Return False
                                                End If
                                                ' This database activates last, with True, and only
                                                ' after IDDB_GLAVNADB confirmed.
                                                If Aktiviraj_Kalkulaciju(myConnection, MT, OvaBaza.IDDB, IDKalkulacije, DatumT, True) = False Then
                                                    Return False
                                                Else
                                                    StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 2)
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Else
                                            Return False
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Without ImaOffLineKasa only IDDB_GLAVNADB and then this database
                            ' activate the calculation; both must succeed or the method returns
                            ' False.
                            sdCon = Nothing
                            sdCon = ProvjeriSpajanje(MT, OvaBaza.IDDB_GLAVNADB)
                            If IsNothing(sdCon) = False Then
                                If sdCon.State = ConnectionState.Open Then
                                    UpdateUdaljeno = Aktiviraj_Kalkulaciju(sdCon, MT, OvaBaza.IDDB_GLAVNADB, IDKalkulacije, DatumT, False)
                                    If UpdateUdaljeno = True Then
                                        StaviStatusNaKalkulaciju(sdCon, IDKalkulacije, 1, 2)
                                    End If

                                    If sdCon.State <> ConnectionState.Closed Then
                                        sdCon.Close()
                                    End If
                                    If UpdateUdaljeno = False Then
                                        Return False
                                    End If
                                    ' The local flag here follows MT_KALKTRG, while every other
                                    ' local activation in this method passes True.
                                    If Aktiviraj_Kalkulaciju(myConnection, MT, OvaBaza.IDDB, IDKalkulacije, DatumT, IIf(DictPostavkeRadaMT(MT).MT_KALKTRG = True, True, False)) = False Then
                                        Return False
                                    Else
                                        StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 2)
                                    End If
                                Else
                                    Return False
                                End If
                            Else
                                Return False
                            End If
                        End If

                    ElseIf OvaBaza.IDDB <> DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = True And DictPostavkeRadaMT(MT).MT_KALKTRG = False Then
                        ' IsGlavna is set, IDDB differs from IDDB_MTDB and MT_KALKTRG is off. When
                        ' ImaBazuMT returns True, the calculation is sent only to IDDB_MTDB and
                        ' both copies get statuses. Nothing is activated in either database here.
                        If ImaBazuMT(MT) Then
                            'kad je alijaska
                            Dim rsUdBazeOff As DataTable = Nothing
                            Dim sdCon As New SqlConnection
                            ' Unlike the lists above, this query selects IDDB_MTDB itself and does
                            ' not join Brivovik. With no matching row, or a connection that is
                            ' missing or not open, the block writes nothing and the method
                            ' continues.
                            rsUdBazeOff = SelectResult("Select IDDB from UdaljeneKonekcije where MT=" & MT & " and IDDB = '" & DictPostavkeRadaMT(MT).IDDB_MTDB & "' and SlanjeDirektnaKomunikacija=1 and Centrala=0 group by iddb", Nothing, True)
                            If rsUdBazeOff.Rows.Count > 0 Then
                                'ikad posaljem u ove udaljene baze obrijem kalk

                                sdCon = ProvjeriSpajanje(MT, DictPostavkeRadaMT(MT).IDDB_MTDB)
                                If IsNothing(sdCon) = False Then
                                    If sdCon.State = ConnectionState.Open Then

                                        ' A failed send closes the connection and returns False
                                        ' before any status is written.
                                        UpdateUdaljeno = Slanje_Kalkulacije(sdCon, MT, DictPostavkeRadaMT(MT).IDDB_MTDB, IDKalkulacije)
                                        If UpdateUdaljeno = False Then

                                            If sdCon.State <> ConnectionState.Closed Then
                                                sdCon.Close()
                                            End If
                                            Return False
                                        Else

                                            ' The remote copy gets status 0, 0. Only if that
                                            ' succeeds does this database's copy get 1, 1, instead
                                            ' of the 1, 2 written after an activation.
                                            UpdateUdaljeno = StaviStatusNaKalkulaciju(sdCon, IDKalkulacije, 0, 0)
                                            If sdCon.State <> ConnectionState.Closed Then
                                                sdCon.Close()
                                            End If
                                            If UpdateUdaljeno = True Then
                                                StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 1)
                                            Else
                                                Return False
                                            End If
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' OvaBaza has no remote connections, so activation and status 1, 2 happen only
                    ' here.
                    If Aktiviraj_Kalkulaciju(myConnection, MT, OvaBaza.IDDB, IDKalkulacije, DatumT, True) = False Then
                        Return False
                    Else
                        StaviStatusNaKalkulaciju(myConnection, IDKalkulacije, 1, 2)
                    End If
                End If
            End If

            ' This decides whether ZapisnikG rows and Artikli_Dobavljaci links are written here.
            ' It is True whenever there are no remote connections, and for IDDB_MTDB with
            ' IsGlavna. For IDDB_MTDB without IsGlavna it needs MT_ULDOK. For IsGlavna on another
            ' IDDB, both MT_KALKTRG and MT_ULDOK must be off.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If OvaBaza.IDDB = DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = True Then
                    AktivirajKalkulaciju = True
                ElseIf OvaBaza.IDDB = DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = False Then
                    If DictPostavkeRadaMT(MT).MT_ULDOK = True Then
                        AktivirajKalkulaciju = True
                    End If
                ElseIf OvaBaza.IDDB <> DictPostavkeRadaMT(MT).IDDB_MTDB And OvaBaza.IsGlavna = True Then
                    If DictPostavkeRadaMT(MT).MT_KALKTRG = False Then
                        If DictPostavkeRadaMT(MT).MT_ULDOK = False Then
                            AktivirajKalkulaciju = True
                        End If
                    End If
                Else
                    ' A database that is neither IDDB_MTDB nor IsGlavna returns True here. That
                    ' skips ZapisnikG, the links, the PrimkeG closing, both postings, the message
                    ' and ZadnjaPromjena.
                    Return True
                End If
            Else
                AktivirajKalkulaciju = True
            End If

            If AktivirajKalkulaciju = True Then
                'dobavi zadnji br zapisnika u tekucoj godini

                rs1 = SelectResult("Select MAX(BrojZapisnika) as Zadnji from ZapisnikG where Godina=" & Year(DatumT) & " AND MT=" & MT, Nothing, True)
                ' MAX over no rows gives NULL, read here as 0, so the first ZapisnikG of a year
                ' and MT gets number 1.
                If IsDBNull(rs1.Rows(0).Item("Zadnji")) = True Then
                    BrZapisnika = 0
                Else
                    BrZapisnika = rs1.Rows(0).Item("Zadnji")

                End If

                ' Each calculation line supplies the new MPC, NC, PDV and Ambalaza values that go
                ' into a ZapisnikS line when one is written.
                rs = SelectResult(" Select KalkulacijeS.IDArtikla,KalkulacijeS.NC,KalkulacijeS.Marza_kn,KalkulacijeS.PDV_ID, PDV_kn,KalkulacijeS.PDV_P, KalkulacijeS.Ambalaza, KalkulacijeS.MPC as MPC, KalkulacijeS.RB, KalkulacijeS.EAN from KalkulacijeS where KalkulacijeS.ID=" & IDKalkulacije, Nothing, True)
                For ir As Integer = 0 To rs.Rows.Count - 1
                    ' ZadnjaMpcTRG gets DatumT as text; when it returns no row, the article gets
                    ' no ZapisnikS line, but its Artikli_Dobavljaci link below is still rewritten.
                    qqrs = ZadnjaMpcTRG(MT, Format(DatumT, "yyyy-MM-dd HH:mm:ss"), rs.Rows(ir).Item("IDArtikla"))
                    If qqrs.Rows.Count > 0 Then
                        ' A last MPC of NULL counts as 0, so a new MPC of 7.50 against such a row
                        ' counts as changed. Equal prices skip the Zaliha lookup entirely.
                        If rs.Rows(ir).Item("MPC") <> IIf(IsDBNull(qqrs.Rows(0).Item("MPC")), 0, qqrs.Rows(0).Item("MPC")) Then
                            'ali moram prvo doci do zalihe
                            Zaliha = 0
                            ' Zaliha at DatumT decides the line: 0 writes nothing, while any other
                            ' value, negative included, writes a line.
                            Zaliha = ZalihaArtikla(MT, DatumT, rs.Rows(ir).Item("IDArtikla"))
                            If Zaliha <> 0 Then
                                ' At most one header is created per call, on the first line that
                                ' needs one; later lines reuse ZapisnikID.
                                If ZapisnikID = 0 Then
                                    BrojacZapisnika = 1
                                    ' The ID is built as text, then converted. It is MT padded to
                                    ' five digits, then the third and fourth digits of the year,
                                    ' then BrojacZapisnika, then the record number padded to ten
                                    ' digits. For MT 12, year digits 24 and record number 8, the
                                    ' text 000122410000000008 becomes 122410000000008.
                                    ZapID = CLng(MT.ToString.PadLeft(5, "0") & Mid(Year(DatumT), 3, 2).PadLeft(2, "0") & BrojacZapisnika & (BrZapisnika + 1).ToString.PadLeft(10, "0"))
                                    ' IDENTITY_INSERT is on only around this insert so the built
                                    ' ID can be stored. Datum keeps only the date of DatumT, while
                                    ' DatumZaklj is DatumT minus one second, placing the header
                                    ' just before anything stamped with DatumT.
                                    SQLstring = "SET IDENTITY_INSERT ZapisnikG ON; INSERT INTO ZapisnikG (ID, MT,Godina,BrojZapisnika,Datum,DokumentUzrokVrsta,DokumentUzrokID,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,ExportZaklj,ExportStorno,Z,DatumZaklj,RealDatumZaklj,SmartCommStatus) " & _
                                        "VALUES(" & ZapID & "," & MT & "," & Year(DatumT) & "," & BrZapisnika + 1 & ",'" & Format(DatumT, "yyyy-MM-dd") & "',0," & IDKalkulacije & ",1,0,'T',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0," & DoctorSifra & ",'" & Format(DatumT.AddSeconds(-1), "yyyy-MM-dd HH:mm:ss") & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',1); SET IDENTITY_INSERT ZapisnikG OFF"
                                    SQLCmd.CommandText = SQLstring
                                    SQLCmd.Parameters.Clear()
                                    ' The user goes in as a parameter, with an empty string when
                                    ' gUserName is Nothing.
                                    SQLCmd.Parameters.AddWithValue("@UserOrg", If(gUserName, ""))
                                    SQLCmd.ExecuteNonQuery()
                                    ZapisnikID = ZapID
                                End If
                                ' Numbers are spliced in as text, and Replace turns a decimal
                                ' comma into a point so the SQL reads them as numbers: a Zaliha of
                                ' 12,5 becomes 12.5. StaraMPC and StaraNC come from the
                                ' ZadnjaMpcTRG row, and NovaMPC comes from the calculation; NULLs
                                ' are written as 0. FakturnaCijena, Rabat and RabatIznos are fixed
                                ' at 0.
                                SQLCmd.CommandText = "INSERT INTO ZapisnikS (IDZapisnika,BrStavke,IDArtikla,Zaliha,NC,FakturnaCijena,Rabat,RabatIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,StaraMPC,NovaMPC,EAN,StaraNC) " & _
                                                                         "VALUES (" & ZapisnikID & "," & BrPartija & "," & rs.Rows(ir).Item("IDArtikla") & "," & Replace(Zaliha, ",", ".") & "," & Replace(rs.Rows(ir).Item("NC"), ",", ".") & ",0,0,0," & rs.Rows(ir).Item("PDV_ID") & "," & Replace(rs.Rows(ir).Item("PDV_P"), ",", ".") & "," & Replace(rs.Rows(ir).Item("PDV_kn"), ",", ".") & "," & Replace(rs.Rows(ir).Item("Ambalaza"), ",", ".") & "," & Replace(IIf(IsDBNull(qqrs.Rows(0).Item("MPC")), 0, qqrs.Rows(0).Item("MPC")), ",", ".") & "," & Replace(IIf(IsDBNull(rs.Rows(ir).Item("MPC")), 0, rs.Rows(ir).Item("MPC")), ",", ".") & ",@EAN," & Replace(IIf(IsDBNull(qqrs.Rows(0).Item("NC")), 0, qqrs.Rows(0).Item("NC")), ",", ".") & ")"
                                ' Clearing drops the @UserOrg parameter left over from the header
                                ' insert before @EAN is added.
                                SQLCmd.Parameters.Clear()
                                SQLCmd.Parameters.AddWithValue("@EAN", rs.Rows(ir).Item("EAN").ToString)
                                SQLCmd.ExecuteNonQuery()
                                BrPartija = BrPartija + 1
                            End If
                        End If
                    End If

                    ' Runs for every line, whether or not the price changed. Deleting before
                    ' inserting leaves exactly one row pairing the article with Dobavljac_Kupac,
                    ' and an article listed twice just rewrites the same pair.
                    SQLCmd.CommandText = "DELETE FROM Artikli_Dobavljaci WHERE IDArtikla=" & rs.Rows(ir).Item("IDArtikla") & " AND IDDobavljaca=" & Dobavljac_Kupac
                    SQLCmd.ExecuteNonQuery()
                    SQLCmd.CommandText = "Insert INTO Artikli_Dobavljaci (IDArtikla, IDDobavljaca) VALUES (" & rs.Rows(ir).Item("IDArtikla") & "," & Dobavljac_Kupac & ")"
                    SQLCmd.ExecuteNonQuery()

                Next
            End If

            ' The PrimkeG closing date is DatumT.
            Dim DDATTmp As Date = DatumT
            ' With remote connections, closing PrimkeG depends on MT_PRIMKAKALKULACIJA; otherwise
            ' it depends on the PrimkaKalkulacija registry value, which defaults to "0".
            ' mDeviznaKalkulacija forces the closing in both cases. The PrimkeG row is found by
            ' the calculation's own ID.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(MT).MT_PRIMKAKALKULACIJA Or mDeviznaKalkulacija Then
                    SQLstring = "Update PrimkeG SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(DDATTmp, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserZaklj,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDKalkulacije
                    SQLCmd.CommandText = SQLstring
                    SQLCmd.Parameters.Clear()
                    ' PrimkeG records My.User.Name, while the ZapisnikG header above records
                    ' gUserName.
                    SQLCmd.Parameters.AddWithValue("@UserZaklj", If(My.User.Name, ""))
                    SQLCmd.ExecuteNonQuery()
                End If
            Else
                If VB.GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Or mDeviznaKalkulacija = True Then
                    SQLstring = "Update PrimkeG SET Zakljuceno=1,SmartCommStatus=" & SmartCommStatus & ",DatumZaklj='" & Format(DDATTmp, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserZaklj,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & IDKalkulacije
                    SQLCmd.CommandText = SQLstring
                    SQLCmd.Parameters.Clear()
                    SQLCmd.Parameters.AddWithValue("@UserZaklj", If(My.User.Name, ""))
                    SQLCmd.ExecuteNonQuery()
                End If
            End If

            ' Posts the ZapisnikG value only when a header was created in this call.
            If AktivirajKalkulaciju = True Then
                If ZapisnikID <> 0 Then
                    qqrs = SelectResult("Select ID,MT,Godina,BrojZapisnika,DatumZaklj from ZapisnikG where ID=" & ZapisnikID, Nothing, True)
                    If qqrs.Rows.Count > 0 Then
                        ' The value is the sum of Zaliha times the MPC difference. For example, 10
                        ' units going from 5.00 to 6.50 plus 4 units going from 3.00 to 2.00 give
                        ' 15.00 - 4.00 = 11.00. Price cuts make the total lower or negative.
                        rs19 = SelectResult("Select sum(Zaliha*(NovaMPC-StaraMPC)) as Iznos from ZapisnikS where IDZapisnika=" & ZapisnikID, Nothing, True)
                        If rs19.Rows.Count = 0 Then
                            tmpIznosKnjiz = 0

                        Else
                            tmpIznosKnjiz = rs19.Rows(0).Item("Iznos")
                            ' SrediKP gets type 9 with the header's MT, year, DatumZaklj as text,
                            ' record number, ID and the total; it is skipped only when the sum
                            ' query returns no row.
                            SrediKP(qqrs.Rows(0).Item("MT"), qqrs.Rows(0).Item("Godina"), Format(qqrs.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss"), qqrs.Rows(0).Item("BrojZapisnika"), 9, qqrs.Rows(0).Item("ID"), tmpIznosKnjiz, 0)
                        End If
                    End If
                End If
            End If

            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(MT).MT_PRIMKAKALKULACIJA Or mDeviznaKalkulacija Then
                    ' Same conditions as the PrimkeG closing above. DatumZaklj is read back from
                    ' the row that update just wrote.
                    rs16 = SelectResult("Select MT,Godina,DatumZaklj,BrojPrimke from PrimkeG where ID=" & IDKalkulacije, Nothing, True)
                    If rs16.Rows.Count > 0 Then
                        rs17 = SelectResult("Select sum(kolicina*mpc) as Iznos from PrimkeS where IDGlave=" & IDKalkulacije, Nothing, True)
                        ' A PrimkeG without PrimkeS lines sums to NULL; the total becomes 0 and
                        ' SrediKP is not called.
                        If rs17.Rows.Count = 0 OrElse IsDBNull(rs17.Rows(0).Item("Iznos")) Then
                            tmpIznosKnjiz = 0

                        Else
                            tmpIznosKnjiz = rs17.Rows(0).Item("Iznos")
                            ' The total is quantity times MPC over the lines: 3 at 4.00 and 2 at
                            ' 10.00 give 32.00, posted with type 29 when Konsignacija is set and 2
                            ' otherwise.
                            SrediKP(rs16.Rows(0).Item("MT"), rs16.Rows(0).Item("Godina"), rs16.Rows(0).Item("DatumZaklj"), rs16.Rows(0).Item("BrojPrimke"), IIf(Konsignacija, 29, 2), IDKalkulacije, tmpIznosKnjiz, 0)
                        End If
                    End If

                End If
            Else
                ' Same PrimkeG posting for a database without remote connections, gated by the
                ' registry value as the closing was.
                If VB.GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Or mDeviznaKalkulacija = True Then
                    rs16 = SelectResult("Select MT,Godina,DatumZaklj,BrojPrimke from PrimkeG where ID=" & IDKalkulacije, Nothing, True)
                    If rs16.Rows.Count > 0 Then
                        rs17 = SelectResult("Select sum(kolicina*mpc) as Iznos from PrimkeS where IDGlave=" & IDKalkulacije, Nothing, True)
                        If rs17.Rows.Count = 0 OrElse IsDBNull(rs17.Rows(0).Item("Iznos")) Then
                            tmpIznosKnjiz = 0

                        Else
                            tmpIznosKnjiz = rs17.Rows(0).Item("Iznos")
                            SrediKP(rs16.Rows(0).Item("MT"), rs16.Rows(0).Item("Godina"), rs16.Rows(0).Item("DatumZaklj"), rs16.Rows(0).Item("BrojPrimke"), IIf(Konsignacija, 29, 2), IDKalkulacije, tmpIznosKnjiz, 0)
                        End If
                    End If
                End If
            End If
            Call poruka_radim(True, "", "")

            ' The message mentions PRIMKA whenever the PrimkeG closing ran, under the same
            ' conditions. It also reports the new ZAPISNIK when ZapisnikID is not 0.
            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(MT).MT_PRIMKAKALKULACIJA Or mDeviznaKalkulacija Then
                    If ZapisnikID <> 0 Then
                        XtraMessageBox.Show(MLString.ml_string(6232, "PRIMKA/KALKULACIJA USPJEŠNO ZAKLJUČENA, KREIRAN ZAPISNIK !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show(MLString.ml_string(6233, "PRIMKA/KALKULACIJA USPJEŠNO ZAKLJUČENA !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    If ZapisnikID <> 0 Then
                        XtraMessageBox.Show(MLString.ml_string(6234, "KALKULACIJA USPJEŠNO ZAKLJUČENA, KREIRAN ZAPISNIK !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show(MLString.ml_string(6235, "KALKULACIJA USPJEŠNO ZAKLJUČENA !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If
            Else
                If VB.GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Or mDeviznaKalkulacija = True Then
                    If ZapisnikID <> 0 Then
                        XtraMessageBox.Show(MLString.ml_string(6232, "PRIMKA/KALKULACIJA USPJEŠNO ZAKLJUČENA, KREIRAN ZAPISNIK !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show(MLString.ml_string(6233, "PRIMKA/KALKULACIJA USPJEŠNO ZAKLJUČENA !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                Else
                    If ZapisnikID <> 0 Then
                        XtraMessageBox.Show(MLString.ml_string(6234, "KALKULACIJA USPJEŠNO ZAKLJUČENA, KREIRAN ZAPISNIK !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        XtraMessageBox.Show(MLString.ml_string(6235, "KALKULACIJA USPJEŠNO ZAKLJUČENA !"), MLString.ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If
            End If

            rs = Nothing
            rs1 = Nothing
            rs2 = Nothing
            rs3 = Nothing
            rs4 = Nothing
            rs1 = Nothing
            rs16 = Nothing
            rs17 = Nothing
            qqrs = Nothing
            rs19 = Nothing
            ' Reached only on the full success path; the early True return above skips this call.
            ZadnjaPromjena(MT, DatumT, Nothing, Date.MinValue)
            Return True
        Catch ex As Exception
            ' Any exception from the queries, remote calls or inserts ends here: its message is
            ' shown and the result is False, while statements already run locally or on remote
            ' databases stay as they are.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(6225, "ZAKLJUČENJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Module
