' This form maintains the local UdaljeneKonekcije table. The grid shows every row, and the editors
' below it hold one row at a time, with nudID carrying that row's ID (0 means a new row). Clicking
' the grid copies the selected row into the editors. btnSpremi validates the input and asks for
' confirmation. Unless a GoogleDisk path is in use, it then opens the remote database on the first
' server or falls back to Server2, reads or creates that database's Config.IDDB, and writes the
' row through myConnection with INSERT or UPDATE. After a save or delete, UcitajKonekcije reloads
' the grid and Prazni resets the editors. Checking direct sending fills cboMT; a cboMT value
' change refills cboKasa; a cboKasa selection turns the GoogleDisk controls on or off from the
' kasa's FiscalPhone flag.
Imports System.Data.SqlClient
Imports SmartSRVConector
Imports SmartOffice.modSmartOffice
Imports System.ComponentModel

Public Class frmUdaljeneKonekcije

    ''' <summary>
    ''' Cancel runs the central-connection check first, then shows the reminder only when the grid
    ''' has at least one row. The form closes in every case, even when no row has Centrala set, so
    ''' the check warns but never blocks closing.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' With an empty grid this returns without warning, so only a non-empty list that lacks a
        ' central row is reported.
        ProvjeriDaliPostojiCentrala()
        If dgv.RowCount <> 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5787, "NAKON POSTAVLJANJA PARAMETARA, DIREKTNOM KOMUNIKACIJOM POŠALJITE MJESTA TROŠKA."), ml_string(4109, "VAŽNO"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Scans every grid row's Centrala cell and shows one warning when none of them equals True. It
    ''' reads the grid, not the database, so it reflects the list as last loaded by UcitajKonekcije.
    ''' </summary>
    Private Sub ProvjeriDaliPostojiCentrala()

        ' An empty grid is treated as nothing to check, which keeps a fresh install from warning
        ' on first open.
        If dgv.RowCount = 0 Then
            Exit Sub
        End If


        Dim daliPostojiCentrala As Boolean
        daliPostojiCentrala = False
        Dim i As Integer

        ' The loop does not stop at the first match; only whether any row matched affects the
        ' result.
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells("Centrala").Value = True Then
                daliPostojiCentrala = True
            End If
        Next

        ' The warning appears at most once per call, regardless of how many rows were scanned.
        If Not daliPostojiCentrala Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5788, "NE POSTOJI KONEKCIJA ZA CENTRALNU BAZU !!!"), ml_string(5789, "PAŽNJA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Save runs a fixed sequence of checks, and each one exits before anything is written:
    ''' GoogleDisk path, connection fields, MT selection, duplicate MT/kasa, single central row,
    ''' Server2. Only then come the confirmation, the remote IDDB handshake and the local INSERT or
    ''' UPDATE.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        '****************** KONTROLE PODATAKA

        If txtGoogleDisk.Enabled And Len(txtGoogleDisk.Text) = 0 Then
            ' The GoogleDisk box is enabled only after cboKasa_SelectedIndexChanged finds
            ' FiscalPhone set for the chosen kasa. In that mode a folder path is required and the
            ' server credentials below are not checked.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5790, "Odaberite GoogleDiskPath"), ml_string(2821, "Udaljene konekcije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Without GoogleDisk, server, database, user and password must all be non-empty, because
        ' they form the connection string used for the remote handshake further down.
        If Not txtGoogleDisk.Enabled Then

            If Len(txtServer.Text) = 0 Or Len(txtBaza.Text) = 0 Or Len(txtKorisnickoIme.Text) = 0 Or Len(txtLozinka.Text) = 0 Then
                Poruka(ml_string(5791, "UNESITE PODATKE O KONEKCIJI !"))
                Application.DoEvents()
                Exit Sub
            End If

        End If

        ' A non-central row needs cboMT to be visible. That happens only while chkSlanjePodataka
        ' is checked, so in practice every non-central row must have direct sending on.
        If Not chkCentrala.Checked Then
            If Not cboMT.Visible Then
                Poruka(ml_string(5792, "ODABERITE MT"))
                Application.DoEvents()
                Exit Sub
            End If
        End If

        ' The duplicate check applies to rows that send data or are not central. ID <> nudID.Value
        ' leaves out the row being edited, so saving an unchanged row again passes. A new row has
        ' nudID 0, so every existing row is compared.
        If (chkSlanjePodataka.Checked Or Not chkCentrala.Checked) Then

            Dim ulr_IDpostojiMT As DataTable
            ' With no kasa selected, the conflict is any other row with the same MT and BrBrivovik
            ' 0, i.e. another MT-level entry.
            If IsNothing(cboKasa.SelectedValue) Then
                ulr_IDpostojiMT = SelectResult("Select ID from UdaljeneKonekcije where MT=" & cboMT.SelectedValue & " and BrBrivovik=0 and ID <> " & nudID.Value, Nothing, True)
                If ulr_IDpostojiMT.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5793, "POSTAVKE UDALJENE KONEKCIJE ZA ODABRANO MJESTO TROŠKA I KASU VEĆ POSTOJE !"), ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            Else
                ' Example: MT 5, kasa 2, editing ID 7 looks for rows with MT=5, BrBrivovik=2 and
                ' ID<>7. Any hit stops the save with the duplicate message.
                ulr_IDpostojiMT = SelectResult("Select ID from UdaljeneKonekcije where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cboKasa.SelectedValue & " and ID <> " & nudID.Value, Nothing, True)
                If ulr_IDpostojiMT.Rows.Count > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5793, "POSTAVKE UDALJENE KONEKCIJE ZA ODABRANO MJESTO TROŠKA I KASU VEĆ POSTOJE !"), ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
        End If


        ' At most one row may carry Centrala=1. Checking the box while another row already holds
        ' it blocks the save. Re-saving the central row itself passes because its own ID is
        ' excluded.
        If chkCentrala.Checked Then

            Dim ulr_IDpostojiCentrala As DataTable
            ulr_IDpostojiCentrala = SelectResult("Select ID from UdaljeneKonekcije where Centrala=1 and ID <> " & nudID.Value, Nothing, True)
            If ulr_IDpostojiCentrala.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5794, "KONEKCIJA PREMA CENTRALNOJ BAZI PODATAKA JE VEĆ POSTAVLJENA !"), ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

        End If

        ' Server2 is required in every mode, GoogleDisk included, because it is stored with the
        ' row and serves as the fallback host when the first server cannot be reached.
        If txtServer2.Text.Length = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5795, "UNESITE NAZIV SERVERA ZA 2. KONEKCIJU !"), ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        '***************************************************************************************************************************
        '*************************************************** GO SPREMI *******************************************************+++++
        '***************************************************************************************************************************

        Dim Response As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4909, "SPREMANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        ' The confirmation's default button is Yes (Button1), so pressing Enter proceeds with the
        ' save.
        If Response = DialogResult.No Then
            Exit Sub
        End If

        Dim sString As String = ""
        ' sComm runs on myConnection, the local database that holds UdaljeneKonekcije. The remote
        ' connections created below only read and update the remote Config table.
        Dim sComm As SqlCommand = New SqlCommand("", myConnection)


        ' This outer handler catches any failure in connecting, reading Config or writing the
        ' local row. It clears txtIDDB so no half-obtained identity stays in the form, then shows
        ' a generic error and ends the save.
        Try

            Dim sUdaljeneKonekcije As String = ""
            Dim myUdaljenaConnection As New SqlClient.SqlConnection
            Dim myUdaljeniCommand As New SqlClient.SqlCommand("", myUdaljenaConnection)

            ' IDDB2 is filled only when the remote Config has no IDDB yet, and then becomes the
            ' value written both remotely and locally.
            Dim IDDB2 As Guid
            Dim SQL2 As String
            Dim tdtUdaljeneLokacije As DataTable
            Dim tReader As SqlDataReader

            '****** Ako nema GoogleDiskPath provjeravam podatke za prvu konekciju i ažuriram IDDB na udaljenoj lokaciji (prva konekcija)
            If Not txtGoogleDisk.Enabled Then

                ' The port is appended after a comma only when nonzero. Example: server "srv" with
                ' port 1433 gives "Data Source=srv,1433", while port 0 gives "Data Source=srv" and
                ' the provider default port applies. Connect Timeout is 10 seconds.
                sUdaljeneKonekcije = "Data Source=" + txtServer.Text + IIf(nudPort.Value = 0, "", "," & nudPort.Value) + ";Initial Catalog=" & txtBaza.Text & _
                                                     ";Persist Security Info=True;" & _
                                                     "User ID=" & txtKorisnickoIme.Text & ";Password=" & txtLozinka.Text & ";Connect Timeout=10"

                myUdaljenaConnection.ConnectionString = sUdaljeneKonekcije

                ' poruka_radim is called with False and a wait text before each connection
                ' attempt, and with True and empty texts before each later message box on these
                ' paths.
                Call poruka_radim(False, ml_string(5796, "PRIČEKAJTE, SPAJAM SE NA UDALJENU LOKACIJU ( KONEKCIJA 1 ) ..."), "")
                ' DoEvents lets the wait text paint before the blocking connection attempt starts.
                Application.DoEvents()

                ' QuickOpen receives the connection and 5. Only a True result moves on to read
                ' Config; any other result switches to the Server2 attempt in the Else branch.
                If clsTrySQLConnect.QuickOpen(myUdaljenaConnection, 5) = True Then

                    SQL2 = ""
                    SQL2 = "Select IDDB from Config"

                    myUdaljeniCommand.CommandText = SQL2
                    tdtUdaljeneLokacije = New DataTable
                    ' The reader is loaded into a DataTable and closed right away so the same
                    ' connection is free for the Config UPDATE that may follow; an open reader
                    ' would keep the connection busy.
                    tReader = myUdaljeniCommand.ExecuteReader
                    tdtUdaljeneLokacije.Load(tReader)
                    tReader.Close()
                    tReader = Nothing

                    ' Rows(0) expects Config to have at least one row; with none, the indexer
                    ' throws and the outer handler reports it. An empty IDDB means the remote
                    ' database has no identity yet, so one is created here.
                    If Len(tdtUdaljeneLokacije.Rows(0)("IDDB")) = 0 Then

                        ' The new GUID's text, 36 characters with hyphens, goes into txtIDDB and
                        ' is what both the remote UPDATE and the local row store.
                        IDDB2 = Guid.NewGuid()
                        txtIDDB.Text = IDDB2.ToString()

                        Try
                            ' The UPDATE has no WHERE, so every Config row gets the new IDDB,
                            ' which matches the single-row read just above.
                            myUdaljeniCommand.CommandText = "UPDATE Config SET IDDB='" & txtIDDB.Text & "'"
                            myUdaljeniCommand.ExecuteNonQuery()

                        Catch ex As Exception
                            Call poruka_radim(True, "", "")
                            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4912, "GREŠKA PRI AŽURIRANJU IDDB NA UDALJENOJ LOKACIJI") & vbCrLf & ml_string(4913, "NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' A failure to write the new IDDB remotely ends the save before the
                            ' local INSERT or UPDATE, so no local row is written with an IDDB the
                            ' remote side did not accept.
                            Exit Sub
                        End Try

                        ' nudID 0 selects INSERT. The batch ends with a SELECT of SCOPE_IDENTITY,
                        ' so ExecuteScalar returns the new ID, which is put into nudID for the
                        ' grid re-selection after the save.
                        If nudID.Value = 0 Then
                            ' Quotes in every text value are doubled before being placed in
                            ' literals. MT and BrBrivovik come from the combos only when
                            ' chkSlanjePodataka is checked and the combo has items; otherwise both
                            ' are written as 0.
                            sString = "INSERT INTO UdaljeneKonekcije ( Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, SlanjeDirektnaKomunikacija, MT, BrBrivovik, Centrala,GoogleDiskPath,Server2,Port2,IDDB,MTGlavnaDB,SmartCommRun) " & _
                                     "Values ( '" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtServer.Text, "'", "''") & _
                                     "','" & Replace(txtBaza.Text, "'", "''") & "','" & _
                                     Replace(txtKorisnickoIme.Text, "'", "''") & "','" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                     nudPort.Value & "," & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & IIf(chkCitajZalihu.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & _
                                     "," & IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & IIf(chkCentrala.Checked, 1, 0) & ",'" & Replace(txtGoogleDisk.Text, "'", "''") & "','" & Replace(txtServer2.Text, "'", "''") & "'," & nudPort2.Value & ",'" & Replace(txtIDDB.Text, "'", "''") & "'," & IIf(chkBazaMT.Checked, 1, 0) & "," & IIf(chkSmartCommRun.Checked, 1, 0) & ");" & "SELECT ID FROM UdaljeneKonekcije WHERE (ID = SCOPE_IDENTITY())"
                            sComm.CommandText = sString
                            nudID.Value = sComm.ExecuteScalar
                        Else
                            ' An existing row is rewritten in full by ID, with the same column
                            ' rules as the INSERT, including MT and BrBrivovik falling back to 0
                            ' when direct sending is off.
                            sString = "UPDATE UdaljeneKonekcije SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                                        " Server = '" & Replace(txtServer.Text, "'", "''") & _
                                        "'," & " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                                        " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                        " Port = " & nudPort.Value & "," & " AzurirajMaticnePodatke = " & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & _
                                        " CitajZalihu = " & IIf(chkCitajZalihu.Checked, 1, 0) & "," & " SlanjeDirektnaKomunikacija = " & _
                                        IIf(chkSlanjePodataka.Checked, 1, 0) & "," & " MT = " & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & "," & " BrBrivovik = " & _
                                        IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & " Centrala = " & IIf(chkCentrala.Checked, 1, 0) & "," & " GoogleDiskPath='" & Replace(txtGoogleDisk.Text, "'", "''") & "'," & " Server2='" & Replace(txtServer2.Text, "'", "''") & "'," & " Port2=" & nudPort2.Value & "," & " IDDB='" & Replace(txtIDDB.Text, "'", "''") & "'," & " MTGlavnaDB = " & IIf(chkBazaMT.Checked, 1, 0) & "," & " SmartCommRun = " & IIf(chkSmartCommRun.Checked, 1, 0) & " where ID = " & nudID.Value
                            sComm.CommandText = sString
                            sComm.ExecuteNonQuery()
                        End If

                        'Postavljanje da li je MT glavna baza
                        PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                        'Osvježavanje kolekcije postavki za selektirano MT
                        RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                        ' On this path the remote identity was just created, and the form reports
                        ' success after the local write.
                        Call poruka_radim(True, "", "")
                        Poruka(ml_string(5797, "PODACI O KONEKCIJI USPJEŠNO AŽURIRANI"))
                        Application.DoEvents()

                    Else

                        ' An IDDB that already exists remotely replaces whatever the form held, so
                        ' the saved row carries the remote database's own identity rather than a
                        ' locally typed value.
                        txtIDDB.Text = tdtUdaljeneLokacije.Rows(0)("IDDB")

                        ' Same INSERT-or-UPDATE choice on nudID as above, now with the adopted
                        ' IDDB.
                        If nudID.Value = 0 Then
                            sString = "INSERT INTO UdaljeneKonekcije ( Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, SlanjeDirektnaKomunikacija, MT, BrBrivovik, Centrala,GoogleDiskPath,Server2,Port2,IDDB,MTGlavnaDB,SmartCommRun) " & _
                                      "Values ( '" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtServer.Text, "'", "''") & _
                                      "','" & Replace(txtBaza.Text, "'", "''") & "','" & _
                                      Replace(txtKorisnickoIme.Text, "'", "''") & "','" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                      nudPort.Value & "," & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & IIf(chkCitajZalihu.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & _
                                      "," & IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & IIf(chkCentrala.Checked, 1, 0) & ",'" & Replace(txtGoogleDisk.Text, "'", "''") & "','" & Replace(txtServer2.Text, "'", "''") & "'," & nudPort2.Value & ",'" & Replace(txtIDDB.Text, "'", "''") & "'," & IIf(chkBazaMT.Checked, 1, 0) & "," & IIf(chkSmartCommRun.Checked, 1, 0) & ");" & "SELECT ID FROM UdaljeneKonekcije WHERE (ID = SCOPE_IDENTITY())"
                            sComm.CommandText = sString
                            nudID.Value = sComm.ExecuteScalar
                        Else
                            sString = "UPDATE UdaljeneKonekcije SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                                        " Server = '" & Replace(txtServer.Text, "'", "''") & _
                                        "'," & " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                                        " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                        " Port = " & nudPort.Value & "," & " AzurirajMaticnePodatke = " & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & _
                                        " CitajZalihu = " & IIf(chkCitajZalihu.Checked, 1, 0) & "," & " SlanjeDirektnaKomunikacija = " & _
                                        IIf(chkSlanjePodataka.Checked, 1, 0) & "," & " MT = " & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & "," & " BrBrivovik = " & _
                                        IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & " Centrala = " & IIf(chkCentrala.Checked, 1, 0) & "," & " GoogleDiskPath='" & Replace(txtGoogleDisk.Text, "'", "''") & "'," & " Server2='" & Replace(txtServer2.Text, "'", "''") & "'," & " Port2=" & nudPort2.Value & "," & " IDDB='" & Replace(txtIDDB.Text, "'", "''") & "'," & " MTGlavnaDB = " & IIf(chkBazaMT.Checked, 1, 0) & "," & " SmartCommRun = " & IIf(chkSmartCommRun.Checked, 1, 0) & " where ID = " & nudID.Value
                            sComm.CommandText = sString
                            sComm.ExecuteNonQuery()
                        End If

                    End If

                    'Postavljanje da li je MT glavna baza
                    PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                    'Osvježavanje kolekcije postavki za selektirano MT
                    RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                    ' Reached after either Config case on the first connection; the success text
                    ' follows the local write and the MT settings refresh.
                    Call poruka_radim(True, "", "")
                    Poruka(ml_string(5797, "PODACI O KONEKCIJI USPJEŠNO AŽURIRANI"))
                    Application.DoEvents()

                Else

                    '****** Ako se ne mogu spojiti prvom konekcijom provjeravam podatke za drugu konekciju i ažuriram IDDB na udaljenoj lokaciji (druga konekcija)

                    Dim myUdaljenaConnection2 As New SqlClient.SqlConnection
                    ' The second attempt keeps database name, user and password from the first;
                    ' only host and port come from txtServer2 and nudPort2.
                    Dim myUdaljeniCommand2 As New SqlClient.SqlCommand("", myUdaljenaConnection2)

                    ' Same port rule as the first connection: nudPort2 0 leaves out the comma and
                    ' port.
                    sUdaljeneKonekcije = "Data Source=" + txtServer2.Text + IIf(nudPort2.Value = 0, "", "," & nudPort2.Value) + ";Initial Catalog=" & txtBaza.Text & _
                                                        ";Persist Security Info=True;" & _
                                                        "User ID=" & txtKorisnickoIme.Text & ";Password=" & txtLozinka.Text & ";Connect Timeout=10"

                    myUdaljenaConnection2.ConnectionString = sUdaljeneKonekcije

                    Call poruka_radim(False, ml_string(5798, "PRIČEKAJTE, SPAJAM SE NA UDALJENU LOKACIJU ( KONEKCIJA 2 ) ..."), "")
                    Application.DoEvents()

                    ' Reached only after the first server did not open. If this one fails too, the
                    ' Else branch below writes no UdaljeneKonekcije row.
                    If clsTrySQLConnect.QuickOpen(myUdaljenaConnection2, 5) = True Then

                        SQL2 = ""
                        SQL2 = "Select IDDB from Config"

                        myUdaljeniCommand2.CommandText = SQL2
                        tdtUdaljeneLokacije = New DataTable
                        tReader = myUdaljeniCommand2.ExecuteReader
                        tdtUdaljeneLokacije.Load(tReader)
                        tReader.Close()
                        tReader = Nothing

                        ' Same handshake as on the first connection: an empty remote IDDB gets a
                        ' new GUID written to remote Config before the local row stores it.
                        If Len(tdtUdaljeneLokacije.Rows(0)("IDDB")) = 0 Then

                            IDDB2 = Guid.NewGuid()
                            txtIDDB.Text = IDDB2.ToString()

                            Try

                                ' As before, this UPDATE has no WHERE and sets IDDB on every
                                ' remote Config row.
                                myUdaljeniCommand2.CommandText = "UPDATE Config SET IDDB='" & txtIDDB.Text & "'"
                                myUdaljeniCommand2.ExecuteNonQuery()

                            Catch ex As Exception
                                Call poruka_radim(True, "", "")
                                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4912, "GREŠKA PRI AŽURIRANJU IDDB NA UDALJENOJ LOKACIJI") & vbCrLf & ml_string(4913, "NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' Failure to write the remote IDDB ends the save here too, before
                                ' any local write.
                                Exit Sub
                            End Try


                            ' INSERT for a new row, reading back SCOPE_IDENTITY into nudID exactly
                            ' as on the first connection.
                            If nudID.Value = 0 Then
                                sString = "INSERT INTO UdaljeneKonekcije ( Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, SlanjeDirektnaKomunikacija, MT, BrBrivovik, Centrala,GoogleDiskPath,Server2,Port2,IDDB,MTGlavnaDB,SmartCommRun) " & _
                                         "Values ( '" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtServer.Text, "'", "''") & _
                                         "','" & Replace(txtBaza.Text, "'", "''") & "','" & _
                                         Replace(txtKorisnickoIme.Text, "'", "''") & "','" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                         nudPort.Value & "," & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & IIf(chkCitajZalihu.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & _
                                         "," & IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & IIf(chkCentrala.Checked, 1, 0) & ",'" & Replace(txtGoogleDisk.Text, "'", "''") & "','" & Replace(txtServer2.Text, "'", "''") & "'," & nudPort2.Value & ",'" & Replace(txtIDDB.Text, "'", "''") & "'," & IIf(chkBazaMT.Checked, 1, 0) & "," & IIf(chkSmartCommRun.Checked, 1, 0) & ");" & "SELECT ID FROM UdaljeneKonekcije WHERE (ID = SCOPE_IDENTITY())"
                                sComm.CommandText = sString
                                nudID.Value = sComm.ExecuteScalar
                            Else
                                sString = "UPDATE UdaljeneKonekcije SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                                            " Server = '" & Replace(txtServer.Text, "'", "''") & _
                                            "'," & " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                                            " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                            " Port = " & nudPort.Value & "," & " AzurirajMaticnePodatke = " & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & _
                                            " CitajZalihu = " & IIf(chkCitajZalihu.Checked, 1, 0) & "," & " SlanjeDirektnaKomunikacija = " & _
                                            IIf(chkSlanjePodataka.Checked, 1, 0) & "," & " MT = " & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & "," & " BrBrivovik = " & _
                                            IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & " Centrala = " & IIf(chkCentrala.Checked, 1, 0) & "," & " GoogleDiskPath='" & Replace(txtGoogleDisk.Text, "'", "''") & "'," & " Server2='" & Replace(txtServer2.Text, "'", "''") & "'," & " Port2=" & nudPort2.Value & "," & " IDDB='" & Replace(txtIDDB.Text, "'", "''") & "'," & " MTGlavnaDB = " & IIf(chkBazaMT.Checked, 1, 0) & "," & " SmartCommRun = " & IIf(chkSmartCommRun.Checked, 1, 0) & " where ID = " & nudID.Value
                                sComm.CommandText = sString
                                sComm.ExecuteNonQuery()
                            End If

                            'Postavljanje da li je MT glavna baza
                            PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                            'Osvježavanje kolekcije postavki za selektirano MT
                            RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                            Call poruka_radim(True, "", "")
                            Poruka(ml_string(5797, "PODACI O KONEKCIJI USPJEŠNO AŽURIRANI"))
                            Application.DoEvents()

                        Else

                            ' An existing IDDB on the second server is adopted into the form,
                            ' exactly as on the first.
                            txtIDDB.Text = tdtUdaljeneLokacije.Rows(0)("IDDB")

                            If nudID.Value = 0 Then
                                sString = "INSERT INTO UdaljeneKonekcije ( Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, SlanjeDirektnaKomunikacija, MT, BrBrivovik, Centrala,GoogleDiskPath,Server2,Port2,IDDB,MTGlavnaDB,SmartCommRun) " & _
                                          "Values ( '" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtServer.Text, "'", "''") & _
                                          "','" & Replace(txtBaza.Text, "'", "''") & "','" & _
                                          Replace(txtKorisnickoIme.Text, "'", "''") & "','" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                          nudPort.Value & "," & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & IIf(chkCitajZalihu.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & _
                                          "," & IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & IIf(chkCentrala.Checked, 1, 0) & ",'" & Replace(txtGoogleDisk.Text, "'", "''") & "','" & Replace(txtServer2.Text, "'", "''") & "'," & nudPort2.Value & ",'" & Replace(txtIDDB.Text, "'", "''") & "'," & IIf(chkBazaMT.Checked, 1, 0) & "," & IIf(chkSmartCommRun.Checked, 1, 0) & ");" & "SELECT ID FROM UdaljeneKonekcije WHERE (ID = SCOPE_IDENTITY())"
                                sComm.CommandText = sString
                                nudID.Value = sComm.ExecuteScalar
                            Else
                                sString = "UPDATE UdaljeneKonekcije SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                                            " Server = '" & Replace(txtServer.Text, "'", "''") & _
                                            "'," & " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                                            " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                            " Port = " & nudPort.Value & "," & " AzurirajMaticnePodatke = " & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & _
                                            " CitajZalihu = " & IIf(chkCitajZalihu.Checked, 1, 0) & "," & " SlanjeDirektnaKomunikacija = " & _
                                            IIf(chkSlanjePodataka.Checked, 1, 0) & "," & " MT = " & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & "," & " BrBrivovik = " & _
                                            IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & " Centrala = " & IIf(chkCentrala.Checked, 1, 0) & "," & " GoogleDiskPath='" & Replace(txtGoogleDisk.Text, "'", "''") & "'," & " Server2='" & Replace(txtServer2.Text, "'", "''") & "'," & " Port2=" & nudPort2.Value & "," & " IDDB='" & Replace(txtIDDB.Text, "'", "''") & "'," & " MTGlavnaDB = " & IIf(chkBazaMT.Checked, 1, 0) & "," & " SmartCommRun = " & IIf(chkSmartCommRun.Checked, 1, 0) & " where ID = " & nudID.Value
                                sComm.CommandText = sString
                                sComm.ExecuteNonQuery()
                            End If

                        End If

                        'Postavljanje da li je MT glavna baza
                        PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                        'Osvježavanje kolekcije postavki za selektirano MT
                        RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                        ' Success is reported after the local write and the MT refresh on the
                        ' Server2 path.
                        Call poruka_radim(True, "", "")
                        Poruka(ml_string(5797, "PODACI O KONEKCIJI USPJEŠNO AŽURIRANI"))
                        Application.DoEvents()

                    Else

                        'Postavljanje da li je MT glavna baza
                        PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                        'Osvježavanje kolekcije postavki za selektirano MT
                        RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                        ' Neither server answered. PostaviBazuMT and the refresh still run on the
                        ' local table with the current txtIDDB text, but no INSERT or UPDATE is
                        ' done, so a new connection is not saved.
                        Call poruka_radim(True, "", "")

                        ' The second connection is closed only if it reached the Open state, since
                        ' QuickOpen did not report success here.
                        If myUdaljenaConnection2.State = ConnectionState.Open Then
                            myUdaljenaConnection2.Close()
                        End If

                        ' The message names the MT and kasa values and display texts, so the user
                        ' can see which location could not be reached.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & cboMT.SelectedValue & " - " & cboMT.Text & vbCrLf & ml_string(3669, "KASA: ") & cboKasa.SelectedValue & " - " & cboKasa.Text & vbCrLf & vbCrLf & ml_string(4913, "NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU"), ml_string(3142, "DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub

                    End If

                End If

            Else

                ' GoogleDisk mode makes no remote connection. The INSERT stores IDDB as an empty
                ' string and leaves out MTGlavnaDB and SmartCommRun, so those columns get whatever
                ' the table supplies for omitted columns. The UPDATE writes IDDB from txtIDDB and
                ' both flags.
                If nudID.Value = 0 Then
                    sString = "INSERT INTO UdaljeneKonekcije ( Naziv, Server, Baza, KorisnickoIme, Lozinka, Port, AzurirajMaticnePodatke, CitajZalihu, SlanjeDirektnaKomunikacija, MT, BrBrivovik, Centrala,GoogleDiskPath,Server2,Port2,IDDB) " & _
                              "Values ( '" & Replace(txtNaziv.Text, "'", "''") & "','" & Replace(txtServer.Text, "'", "''") & _
                              "','" & Replace(txtBaza.Text, "'", "''") & "','" & _
                              Replace(txtKorisnickoIme.Text, "'", "''") & "','" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                              nudPort.Value & "," & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & IIf(chkCitajZalihu.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, 1, 0) & "," & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & _
                              "," & IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & IIf(chkCentrala.Checked, 1, 0) & ",'" & Replace(txtGoogleDisk.Text, "'", "''") & "','" & Replace(txtServer2.Text, "'", "''") & "'," & nudPort2.Value & ",'');" & "SELECT ID FROM UdaljeneKonekcije WHERE (ID = SCOPE_IDENTITY())"
                    sComm.CommandText = sString
                    nudID.Value = sComm.ExecuteScalar
                Else
                    sString = "UPDATE UdaljeneKonekcije SET Naziv='" & Replace(txtNaziv.Text, "'", "''") & "'," & _
                                " Server = '" & Replace(txtServer.Text, "'", "''") & _
                                "'," & " Baza = '" & Replace(txtBaza.Text, "'", "''") & "'," & _
                                " KorisnickoIme = '" & Replace(txtKorisnickoIme.Text, "'", "''") & "'," & " Lozinka = '" & Replace(txtLozinka.Text, "'", "''") & "'," & _
                                " Port = " & nudPort.Value & "," & " AzurirajMaticnePodatke = " & IIf(chkAzurirajMaticnePodatke.Checked, 1, 0) & "," & _
                                " CitajZalihu = " & IIf(chkCitajZalihu.Checked, 1, 0) & "," & " SlanjeDirektnaKomunikacija = " & _
                                IIf(chkSlanjePodataka.Checked, 1, 0) & "," & " MT = " & IIf(chkSlanjePodataka.Checked, IIf(cboMT.Items.Count > 0, cboMT.SelectedValue, 0), 0) & "," & " BrBrivovik = " & _
                                IIf(chkSlanjePodataka.Checked, IIf(cboKasa.Items.Count > 0, cboKasa.SelectedValue, 0), 0) & "," & " Centrala = " & IIf(chkCentrala.Checked, 1, 0) & "," & " GoogleDiskPath='" & Replace(txtGoogleDisk.Text, "'", "''") & "'," & " Server2='" & Replace(txtServer2.Text, "'", "''") & "'," & " Port2=" & nudPort2.Value & "," & " IDDB='" & Replace(txtIDDB.Text, "'", "''") & "'," & " MTGlavnaDB = " & IIf(chkBazaMT.Checked, 1, 0) & "," & " SmartCommRun = " & IIf(chkSmartCommRun.Checked, 1, 0) & " where ID = " & nudID.Value
                    sComm.CommandText = sString
                    sComm.ExecuteNonQuery()
                End If

                'Postavljanje da li je MT glavna baza
                PostaviBazuMT(txtIDDB.Text, chkBazaMT.Checked, cboMT.SelectedValue)

                'Osvježavanje kolekcije postavki za selektirano MT
                RefreshKolekcijupostavkeMT(IIf(IsNothing(cboMT.SelectedValue), 0, cboMT.SelectedValue))

                ' In GoogleDisk mode, success is reported right after the local write; folder
                ' creation follows in the next block.
                Call poruka_radim(True, "", "")
                Poruka(ml_string(5797, "PODACI O KONEKCIJI USPJEŠNO AŽURIRANI"))
                Application.DoEvents()

            End If

        Catch ex As Exception

            ' The wait indicator is released before the error box on any failure in the save
            ' block.
            Call poruka_radim(True, "", "")
            ' Clearing txtIDDB keeps a generated or adopted identity from sticking to the form
            ' after a failed save.
            txtIDDB.Clear()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5799, "GREŠKA PRI DEFINIRANJU KONEKCIJE, NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU.") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try

        ' The row is already written when this block runs. A failure here, in folder creation,
        ' reload or selection, shows its own message and does not undo the save.
        Try

            'Kreiranje google disk foldera
            If txtGoogleDisk.Enabled Then
                ' Folders are created only for GoogleDisk rows, after the row is saved, using the
                ' path and kasa still shown in the form.
                KreirajGoogleDiskFoldere()
            End If

            'Osvijezavanje podataka
            UcitajKonekcije()

            'Selektiranje retka
            Dim i As Integer
            ' The reloaded grid is searched for nudID, which holds the new ID after an INSERT, so
            ' the saved row is selected and scrolled into view. Prazni later resets nudID but
            ' leaves that grid selection in place.
            For i = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Cells("ID").Value = nudID.Value Then
                    dgv.Rows(i).Selected = True
                    ' Reloading clears the selection through UcitajKonekcije and
                    ' dgv_DataBindingComplete, so SelectedRows(0) is the row selected on the line
                    ' above.
                    dgv.FirstDisplayedScrollingRowIndex = dgv.SelectedRows(0).Index
                    Exit For
                End If
            Next

            'Pražnjenje forme
            Prazni()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5800, "GREŠKA PRI SPREMANJU UDALJENE KONEKCIJE !") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Sets MTGlavnaDB on every local row that shares this IDDB and MT. Example: IDDB "x", checked,
    ''' MT 5 gives "Update UdaljeneKonekcije SET MTGlavnaDB = 1 where IDDB='x' and MT=5". A
    ''' SelectedValue of Nothing becomes 0 when passed to the Long parameter.
    ''' </summary>
    Private Sub PostaviBazuMT(ByVal IDDB As String, ByVal GlavnaDBMT As Boolean, ByVal MT As Long)

        ' Errors are shown and absorbed here, so the save that called this carries on to the
        ' refresh and success message.
        Try

            Dim sString As String = ""
            Dim sComm As SqlCommand = New SqlCommand("", myConnection)

            ' Quotes in IDDB are doubled because it is placed inside a string literal; MT and the
            ' flag are numeric and inserted directly.
            sString = "Update UdaljeneKonekcije SET MTGlavnaDB = " & IIf(GlavnaDBMT, 1, 0) & " where IDDB='" & Replace(IDDB, "'", "''") & "' and MT=" & MT

            sComm.CommandText = sString
            sComm.ExecuteNonQuery()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5801, "GREŠKA PRI POSTAVLJANU GLAVNE BAZE MT.") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the GoogleDisk layout under the chosen path: Cert, MaticniPodaci, and
    ''' MaticniPodaci\Kasa plus the kasa value. Example: path D:\GD with kasa 3 gives
    ''' D:\GD\MaticniPodaci\Kasa3. With no kasa selected, Nothing concatenates as an empty string,
    ''' giving MaticniPodaci\Kasa.
    ''' </summary>
    Private Sub KreirajGoogleDiskFoldere()

        Try

            ' Each Exists test skips folders already there, so saving the same row again creates
            ' nothing new.
            If Not System.IO.Directory.Exists(txtGoogleDisk.Text & "\Cert") Then
                System.IO.Directory.CreateDirectory(txtGoogleDisk.Text & "\Cert")
            End If

            If Not System.IO.Directory.Exists(txtGoogleDisk.Text & "\MaticniPodaci") Then
                System.IO.Directory.CreateDirectory(txtGoogleDisk.Text & "\MaticniPodaci")
            End If

            If Not System.IO.Directory.Exists(txtGoogleDisk.Text & "\MaticniPodaci\Kasa" & cboKasa.SelectedValue) Then
                System.IO.Directory.CreateDirectory(txtGoogleDisk.Text & "\MaticniPodaci\Kasa" & cboKasa.SelectedValue)
            End If

        Catch ex As Exception
            ' A folder error is reported and absorbed, so reload and re-selection in
            ' btnSpremi_Click still run.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5802, "GREŠKA PRI KREIRANJU GOOGLE DISK FOLDERA") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Reloads every UdaljeneKonekcije row ordered by ID as the grid's data source, then clears the
    ''' selection so no row appears chosen until the user clicks one. On failure the grid keeps its
    ''' previous source.
    ''' </summary>
    Private Sub UcitajKonekcije()

        Dim dtKonekcije As DataTable = Nothing
        Try

            ' Select * means the grid's columns follow the table, and dgv_Click and the other
            ' handlers read cells by these column names.
            dtKonekcije = SelectResult("Select * from UdaljeneKonekcije order by ID", Nothing, True)
            dgv.DataSource = dtKonekcije

            dgv.ClearSelection()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5803, "GREŠKA PRI UČITAVANJU UDALJENIH KONEKCIJA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Resets the editors to a blank new-row state. nudPort, nudPort2, chkSmartCommRun and the
    ''' combo selections keep their values, so a following new row inherits them unless they are
    ''' changed.
    ''' </summary>
    Private Sub Prazni()

        ' nudID 0 is what makes the next btnSpremi_Click insert instead of update.
        nudID.Value = 0
        txtNaziv.Clear()
        txtServer.Clear()
        txtBaza.Clear()
        txtKorisnickoIme.Clear()
        txtLozinka.Clear()
        chkAzurirajMaticnePodatke.Checked = False
        chkCitajZalihu.Checked = False
        ' Unchecking fires chkSlanjePodataka_CheckedChanged only if the box was checked, and that
        ' hides cboMT and cboKasa.
        chkSlanjePodataka.Checked = False
        chkCentrala.Checked = False
        chkBazaMT.Checked = False
        txtGoogleDisk.Clear()
        txtServer2.Clear()
        txtIDDB.Clear()
        ' Focus goes to the first connection field for entering a new row.
        txtServer.Focus()

    End Sub

    ''' <summary>
    ''' Order matters: the grid is loaded before ProvjeriDaliPostojiCentrala so the check sees the
    ''' rows, and Prazni runs first so the editors start blank.
    ''' </summary>
    Private Sub frmUdaljeneKonekcije_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Učitavanje udaljenih konekcija
        UcitajKonekcije()

        'Pražnjenje forme
        Prazni()

        'Postavlja se provjera da li postoji centrala
        ProvjeriDaliPostojiCentrala()

        ' With no main-database identity stored in OvaBaza, the button for frmGlavnaDB is shown;
        ' otherwise the stored identity is displayed in its text box instead.
        If OvaBaza.IDDB_GLAVNADB = "" Then
            btnGlavnaDB.Visible = True
            txtIDDB_GLAVNA.Visible = False
        Else
            btnGlavnaDB.Visible = False
            txtIDDB_GLAVNA.Visible = True
            txtIDDB_GLAVNA.Text = OvaBaza.IDDB_GLAVNADB
        End If

    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the editors after a Prazni. Any exception, such as a
    ''' DBNull cell or a missing column, is swallowed, so the form is left filled only up to the
    ''' cell that failed.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click

        ' An empty grid has no row to copy; otherwise SelectedRows(0) below would fail.
        If dgv.RowCount = 0 Then
            Exit Sub
        End If

        Try

            'Pražnjenje forme
            Prazni()

            'Prikaz selektiranih podataka
            nudID.Value = dgv.SelectedRows(0).Cells("ID").Value
            txtNaziv.Text = dgv.SelectedRows(0).Cells("Naziv").Value
            txtServer.Text = dgv.SelectedRows(0).Cells("Server").Value
            txtBaza.Text = dgv.SelectedRows(0).Cells("Baza").Value
            txtKorisnickoIme.Text = dgv.SelectedRows(0).Cells("KorisnickoIme").Value
            txtLozinka.Text = dgv.SelectedRows(0).Cells("Lozinka").Value
            nudPort.Value = dgv.SelectedRows(0).Cells("Port").Value
            chkAzurirajMaticnePodatke.Checked = dgv.SelectedRows(0).Cells("AzurirajMaticnePodatke").Value
            chkCitajZalihu.Checked = dgv.SelectedRows(0).Cells("CitajZalihu").Value
            ' Setting this to True, after Prazni set it False, fires
            ' chkSlanjePodataka_CheckedChanged, which binds cboMT and selects the default MT. The
            ' combo therefore has a data source before the row's MT is assigned below.
            chkSlanjePodataka.Checked = dgv.SelectedRows(0).Cells("SlanjeDirektnaKomunikacija").Value
            ' MT 0 is stored when direct sending was off at save time, so the combos are left on
            ' whatever the checkbox handler selected.
            If dgv.SelectedRows(0).Cells("MT").Value <> 0 Then
                ' Assigning the MT fires cboMT_SelectedValueChanged, which refills cboKasa for
                ' this MT. That refill must happen before the kasa value on the next line is set.
                cboMT.SelectedValue = dgv.SelectedRows(0).Cells("MT").Value
                ' Selecting the kasa fires cboKasa_SelectedIndexChanged, which may disable and
                ' clear the GoogleDisk box. GoogleDiskPath is therefore loaded only afterwards,
                ' below.
                cboKasa.SelectedValue = dgv.SelectedRows(0).Cells("BrBrivovik").Value
            End If
            chkCentrala.Checked = dgv.SelectedRows(0).Cells("Centrala").Value
            ' Read after the kasa selection so the stored path is not wiped by the FiscalPhone
            ' toggle.
            txtGoogleDisk.Text = dgv.SelectedRows(0).Cells("GoogleDiskPath").Value
            txtServer2.Text = dgv.SelectedRows(0).Cells("Server2").Value
            nudPort2.Value = dgv.SelectedRows(0).Cells("Port2").Value
            ' The stored IDDB is shown so that an UPDATE without a working remote connection, in
            ' GoogleDisk mode, writes it back unchanged.
            txtIDDB.Text = dgv.SelectedRows(0).Cells("IDDB").Value
            chkBazaMT.Checked = dgv.SelectedRows(0).Cells("BazaMT").Value
            chkSmartCommRun.Checked = dgv.SelectedRows(0).Cells("SmartCommRun").Value

            txtServer.Focus()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row whose ID is in nudID, then reloads and clears the form. When nothing was
    ''' loaded, nudID is 0 and the statement targets ID 0.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click

        Dim Response As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Response = DialogResult.No Then
            Exit Sub
        End If

        Dim sString As String = ""
        Dim sComm As SqlCommand = New SqlCommand("", myConnection)

        Try
            ' The ID is numeric from the spinner, so it is concatenated without quotes.
            sString = "DELETE from UdaljeneKonekcije where ID = " & nudID.Value
            sComm.CommandText = sString
            sComm.ExecuteNonQuery()

            'Učitavanje udaljenih konekcija
            UcitajKonekcije()

            'Pražnjenje forme
            Prazni()

            ' The GoogleDisk box is disabled after delete until a kasa with FiscalPhone set is
            ' chosen again.
            txtGoogleDisk.Enabled = False

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5804, "GREŠKA PRI BRISANJU UDALJENE KONEKCIJE !") & vbCrLf & vbCrLf & ex.Message, ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checking binds cboMT to all MT rows sorted by name and preselects a default MT from a stored
    ''' setting. Unchecking only hides both combos; their values stay, but btnSpremi_Click writes MT
    ''' and BrBrivovik as 0 while the box is unchecked.
    ''' </summary>
    Private Sub chkSlanjePodataka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSlanjePodataka.CheckedChanged

        If chkSlanjePodataka.Checked Then

            cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' The setting defaults to "0"; Val reads the leading number, so "7" gives MT 7 and
            ' non-numeric text gives 0, and CLng turns that into the combo value.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            ' Called explicitly so cboKasa is filled for the preselected MT even if assigning
            ' SelectedValue did not raise the change event.
            cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
            cboMT.Visible = True
            cboKasa.Visible = True

        Else

            cboMT.Visible = False
            cboKasa.Visible = False

        End If

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills cboKasa with the kasa rows of the current MT, ordered by BrBrivovik. Assigning the
    ''' new data source changes the kasa selection, which in turn runs cboKasa_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

        Try
            ' This also runs while cboMT is being bound, when SelectedValue may not yet be an MT
            ' number. A failure then is swallowed, and the explicit call in
            ' chkSlanjePodataka_CheckedChanged fills the list afterwards.
            cboKasa.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtServer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.GotFocus

    End Sub

    Private Sub txtServer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer.TextChanged
    End Sub

    Private Sub txtBaza_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaza.TextChanged
    End Sub

    ''' <summary>
    ''' Opens a folder picker rooted at the desktop and starting at the user's desktop path. The
    ''' GoogleDisk text changes only when the user confirms with OK.
    ''' </summary>
    Private Sub btnGoogleDrivePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoogleDiskPath.Click

        Dim fileBrowser As New FolderBrowserDialog
        fileBrowser.Description = "Odaberite GoogleDrive folder..."
        fileBrowser.ShowNewFolderButton = True
        fileBrowser.RootFolder = Environment.SpecialFolder.Desktop
        fileBrowser.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop

        If fileBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtGoogleDisk.Text = fileBrowser.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Looks up FiscalPhone for the selected MT and kasa. True enables the GoogleDisk box and
    ''' button; False disables both and clears the path. No matching row leaves them as they are,
    ''' and any lookup error is swallowed.
    ''' </summary>
    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged

        Dim Provjera As DataTable = Nothing

        Try

            Provjera = SelectResult("Select FiscalPhone from Brivovik where MT=" & cboMT.SelectedValue & " and BrBrivovik=" & cboKasa.SelectedValue, Nothing, True)

            If Provjera.Rows.Count > 0 Then
                ' The disabled state is what btnSpremi_Click reads to decide between the remote
                ' SQL handshake and the GoogleDisk path.
                If Provjera.Rows(0).Item("FiscalPhone") = True Then
                    txtGoogleDisk.Enabled = True
                    btnGoogleDiskPath.Enabled = True
                Else
                    txtGoogleDisk.Enabled = False
                    btnGoogleDiskPath.Enabled = False
                    txtGoogleDisk.Clear()

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the work-permission form for the MT of the selected grid row. The selected row must
    ''' not be the central one, and the MT must differ from -1.
    ''' </summary>
    Private Sub btnDozvole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDozvole.Click

        ' Kod prvenstvene instalacije programa prva engine edatabase nema connectionstring
        ' pa se ne mogu postavljati dozvole rada. Uglavnom prvo podešavanje pa onda dozvole rada.

        If dgv.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5805, "NEMA POSTAVLJENIH UDALJENIH LOKACIJA.") & vbNewLine & ml_string(5806, "DEFINIRAJTE UDALJENE KONEKCIJE TE NAKON TOGA POSTAVITE DOZVOLE RADA."), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The central row has no MT permissions of its own, so the user is told and nothing opens.
        If dgv.SelectedRows(0).Cells("Centrala").Value = True Then
            Poruka(ml_string(5807, "ODABRALI STE CENTRALNU BAZU PODATAKA."))
            Exit Sub
        End If

        ' A row saved with chkSlanjePodataka unchecked stores MT 0, which is not -1, so such a row
        ' reaches frmDozvoleradaMT with MT 0.
        If dgv.SelectedRows(0).Cells("MT").Value <> -1 Then
            Dim FormaDozaradeMT As frmDozvoleradaMT
            FormaDozaradeMT = New frmDozvoleradaMT(dgv.SelectedRows(0).Cells("MT").Value)
            ' Show is non-modal, so this form stays usable while the permission form is open.
            FormaDozaradeMT.Show()
        Else
            Poruka("Nije odabrano MT")
        End If

    End Sub

    ''' <summary>
    ''' When focus leaves a checked chkBazaMT, MTGlavnaDB_Postoji is asked about the current MT. A
    ''' True answer unchecks the box with a message. e.Cancel is not set, so focus moves on either
    ''' way.
    ''' </summary>
    Private Sub chkBazaMT_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkBazaMT.Validating

        If chkBazaMT.Checked Then
            If MTGlavnaDB_Postoji(cboMT.SelectedValue) Then
                Poruka("Za odabrano MT već postoji definirana glavna baza !!")
                chkBazaMT.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens frmGlavnaDB modally. The visibility of btnGlavnaDB and txtIDDB_GLAVNA is set only in
    ''' Load, so it does not change when that dialog closes.
    ''' </summary>
    Private Sub btnGlavnaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlavnaDB.Click

        Dim frmGlavnaDB As frmGlavnaDB
        frmGlavnaDB = New frmGlavnaDB
        frmGlavnaDB.ShowDialog()

    End Sub

    ''' <summary>
    ''' After a confirmation, runs AzurirajIDDB_UdaljeneKonekcije between the two poruka_radim
    ''' calls, then reloads the grid and clears the editors so they do not show IDDB values from
    ''' before the update.
    ''' </summary>
    Private Sub btnAzurirajIDDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzurirajIDDB.Click

        Dim Response As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5808, "ZA OVU PROCEDURU OBAVEZNO MORATE BITI SPOJENI NA CENTRALNU BAZU PODATAKA.") & vbCrLf & vbCrLf & ml_string(5809, "NAKON AŽURIRANJA DIREKTNOM KOMUNIKACIJOM POSLATI MT NA UDALJENE LOKACIJE") & vbCrLf & vbCrLf & ml_string(5810, "DA LI STE SPOJENI NA CENTRALNU BAZU PODATAKA ?"), ml_string(4202, "VAŽNO !"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Response = DialogResult.No Then
            Exit Sub
        End If

        ' DoEvents lets the indicator paint before the update call blocks the UI thread.
        poruka_radim(False, "", "")
        Application.DoEvents()

        AzurirajIDDB_UdaljeneKonekcije()

        UcitajKonekcije()
        Prazni()

        poruka_radim(True, "", "")

    End Sub

    ''' <summary>
    ''' Clears the selection after every binding, so a reloaded grid never shows a leftover row as
    ''' selected. For this reason btnSpremi_Click selects the saved row explicitly.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before postavi_boje receives the
    ''' form. Localizer.Active is DevExpress's global localizer, so setting MsgBoxLocalizer here
    ''' affects every XtraMessageBox in the application from this point on.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer


        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
