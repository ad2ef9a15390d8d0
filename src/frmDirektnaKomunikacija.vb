' Copies master data from the local database on myConnection into the remote databases of
' UdaljeneKonekcije. btnPosalji goes through the ticked rows, opens each remote with
' OtvoriUdaljenuKonekciju and runs the Slanje_* function of each ticked group, collecting OK or
' NOK into the row's Status. Each Slanje_* reaches Posalji either through SlanjeTablice, which
' reads the local rows with Citaj, or with a table it has built and altered itself. The location
' travels as @MT into both the local read and the remote delete, with -1 meaning every location.
' myConnection must already be open, and one remote connection serves all groups until btnPosalji
' closes it.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Direct communication: pushes the master data ticked on the left from this (main) database to
''' the remote databases of UdaljeneKonekcije with SlanjeDirektnaKomunikacija=1 ticked in the grid.
''' Each table goes in its own transaction at the remote: the rows in scope are deleted and the
''' local rows written again, column by column as far as the remote table has the column. The
''' public Slanje_* functions are also called by frmAzuriranjeMaticnihDrugeDrzave for linked
''' companies of other countries (drzava: the names and taxes of Artikli_Drzave/PoreziPDV_Drzave).
''' </summary>
Public Class frmDirektnaKomunikacija

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Only connections flagged for direct communication are listed. A Nothing result becomes an
    ''' empty table, so the columns below can still be added and the grid bound.
    ''' </summary>
    Private Sub frmDirektnaKomunikacija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = SelectResult("Select ID, Naziv, MT, BrBrivovik, Server, Baza from UdaljeneKonekcije where SlanjeDirektnaKomunikacija=1 order by ID", Nothing, True)
        If dt Is Nothing Then dt = New DataTable
        ' Odabir leads the grid and starts as the select-all box stands; Status receives the
        ' progress text while sending.
        dt.Columns.Add("Odabir", GetType(Boolean)).SetOrdinal(0)
        dt.Columns.Add("Status", GetType(String))
        For Each r As DataRow In dt.Rows
            r("Odabir") = chkOdaberiSveBrivovik.Checked
        Next
        dgv.DataSource = dt
        For Each c As DataGridViewColumn In dgv.Columns
            c.ReadOnly = c.Name <> "Odabir"
        Next
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5724, "NEMA DEFINIRANIH UDALJENIH LOKACIJA"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub chkOdaberiSveBrivovik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOdaberiSveBrivovik.CheckedChanged
        If TypeOf dgv.DataSource Is DataTable Then
            For Each r As DataRow In CType(dgv.DataSource, DataTable).Rows
                r("Odabir") = chkOdaberiSveBrivovik.Checked
            Next
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPosalji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosalji.Click
        If DozvolaOK(195, gUserID, True) = False Then Exit Sub
        ' Ends a pending cell edit, so a box ticked just before the click is not left open in the
        ' editor when Odabir is read.
        dgv.EndEdit()
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            If IsDBNull(r("Odabir")) OrElse CBool(r("Odabir")) = False Then Continue For
            ' The whole UdaljeneKonekcije row is read again because the grid lacks the port, user,
            ' password and second server that OtvoriUdaljenuKonekciju needs.
            Dim kon As DataTable = SelectResult("Select * from UdaljeneKonekcije where ID=" & CLng(r("ID")), Nothing, True)
            r("Status") = ml_string(3584, "Spajam se na udaljenu konekciju...")
            Application.DoEvents()
            Dim conn As SqlConnection = OtvoriUdaljenuKonekciju(kon.Rows(0))
            If conn Is Nothing Then
                r("Status") = ml_string(3585, "Nemogu se spojiti na udaljenu konekciju, konekcija nije moguća.")
                Continue For
            End If
            ' MT 0 becomes -1, which the (MT=@MT or @MT=-1) filters treat as every location. For
            ' MT 0 all Cjenik rows are sent and all remote ones deleted; for MT 5 only those of
            ' location 5 are.
            Dim mMT As Long = If(CLng(r("MT")) = 0, -1, CLng(r("MT")))
            Dim status As String = ""
            ' Each ticked group appends its name and OK or NOK. All groups run without messages
            ' and replace the remote rows in their scope.
            If chkJMJ.Checked Then status &= "JMJ " & OkNok(Slanje_JMJ(conn, mMT, True, True))
            If chkOdjeli.Checked Then status &= "Odjeli " & OkNok(Slanje_Odjeli(conn, mMT, True, 0L, 0L, True))
            If chkIdentifikatori.Checked Then status &= "Identifikatori " & OkNok(Slanje_Identifikatora(conn, mMT, True, True))
            If chkPOSPrinteri.Checked Then status &= "POSPrinteri " & OkNok(Slanje_POSPrinteri(conn, mMT, True, True))
            If chkPregledi.Checked Then status &= "Pregledi " & OkNok(Slanje_Pregledi(conn, mMT, True, True))
            If chkPorezi.Checked Then status &= "Porezi " & OkNok(Slanje_Porezi(conn, mMT, True, True, 0))
            If chkArtikli.Checked Then status &= "Artikli " & OkNok(Slanje_Artikli(conn, mMT, True, True, 0, 0))
            ' The same filter reads the local prices and deletes the remote ones, so remote prices
            ' of other locations stay.
            If chkCjenik.Checked Then status &= "Cjenik " & OkNok(SlanjeTablice(conn, "Cjenik", "Select * from Cjenik where (MT=@MT or @MT=-1)", mMT, "(MT=@MT or @MT=-1)", "", True))
            If chkNormativi.Checked Then status &= "Normativi " & OkNok(SlanjeTablice(conn, "Normativi", "Select * from Normativi", mMT, "", "", True))
            If chkAdresar.Checked Then status &= "Adresar " & OkNok(SlanjeTablice(conn, "Adresar", "Select * from Adresar", mMT, "", "ID", True))
            If chkMT.Checked Then status &= "MT " & OkNok(SlanjeTablice(conn, "MT", "Select * from MT", mMT, "", "MT", True))
            If chkBrivovik.Checked Then status &= "Kase " & OkNok(SlanjeTablice(conn, "Brivovik", "Select * from Brivovik where (MT=@MT or @MT=-1)", mMT, "(MT=@MT or @MT=-1)", "", True))
            If chkOperateri.Checked Then
                ' VB And evaluates both sides, so MTOper is sent even when Operateri fails, and
                ' the group reads OK only when both succeed.
                status &= "Operateri " & OkNok(SlanjeTablice(conn, "Operateri", "Select * from Operateri", mMT, "", "ID", True) _
                    And SlanjeTablice(conn, "MTOper", "Select * from MTOper where (MT=@MT or @MT=-1)", mMT, "(MT=@MT or @MT=-1)", "", True))
            End If
            If chkVrstePlacanja.Checked Then status &= "Vrste plaćanja " & OkNok(SlanjeTablice(conn, "VrstePlacanja", "Select * from VrstePlacanja", mMT, "", "ID", True))
            conn.Close()
            r("Status") = status.Trim()
            Application.DoEvents()
        Next
        LOG(0, 0, "Direktna komunikacija - slanje podataka")
        XtraMessageBox.Show(ml_string(5344, "Prijenos podataka je uspješno završen !"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The trailing space separates the appended groups; btnPosalji trims the last one.
    ''' </summary>
    Private Shared Function OkNok(ByVal ok As Boolean) As String
        Return If(ok, "OK. ", "NOK. ")
    End Function

    ''' <summary>
    ''' Opens the database of one UdaljeneKonekcije row: Server/Port first, Server2/Port2 when that
    ''' fails, with the row's Baza, KorisnickoIme and Lozinka. Nothing when neither opens.
    ''' </summary>
    Friend Shared Function OtvoriUdaljenuKonekciju(ByVal kon As DataRow) As SqlConnection
        ' Tries Server and Port first, then Server2 and Port2; a pair whose server column is
        ' missing, null or empty is skipped.
        For Each s As String In New String() {"", "2"}
            If Not kon.Table.Columns.Contains("Server" & s) OrElse IsDBNull(kon("Server" & s)) OrElse CStr(kon("Server" & s)) = "" Then Continue For
            ' A null or 0 port adds nothing to Data Source, while port 1433 gives server,1433.
            Dim port As Integer = If(IsDBNull(kon("Port" & s)), 0, CInt(kon("Port" & s)))
            Dim conn As New SqlConnection("Data Source=" & kon("Server" & s) & If(port = 0, "", "," & port) & _
                ";Initial Catalog=" & kon("Baza") & ";Persist Security Info=True;User ID=" & kon("KorisnickoIme") & _
                ";Password=" & kon("Lozinka") & ";Connect Timeout=10")
            ' An opened connection is returned at once. When opening fails the second server is
            ' tried, and after both Nothing is returned; btnPosalji closes the connection after
            ' sending.
            If clsTrySQLConnect.QuickOpen(conn, 5) Then Return conn
        Next
        Return Nothing
    End Function

    Public Function Slanje_JMJ(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean) As Boolean
        Return SlanjeTablice(conn, "JMJ", "Select * from JMJ", mMT, "", "IDJMJ", ObrisiPostojece, BezPoruka)
    End Function

    ''' <summary>OdID and DoID 0 send every department, else those with ID from OdID to DoID.</summary>
    Public Function Slanje_Odjeli(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal OdID As Long, ByVal DoID As Long, ByVal ObrisiPostojece As Boolean) As Boolean
        ' With both bounds 0 the whole table is sent and, with ObrisiPostojece, the whole remote
        ' table is deleted.
        If OdID = 0 And DoID = 0 Then
            Return SlanjeTablice(conn, "Odjeli", "Select * from Odjeli", mMT, "", "ID", ObrisiPostojece, BezPoruka)
        End If
        ' The range serves both the local read and the remote delete: OdID 3 and DoID 7 give ID
        ' between 3 and 7, so remote departments outside it stay.
        Dim uvjet As String = "ID between " & OdID & " and " & DoID
        Return SlanjeTablice(conn, "Odjeli", "Select * from Odjeli where " & uvjet, mMT, uvjet, "ID", ObrisiPostojece, BezPoruka)
    End Function

    Public Function Slanje_Identifikatora(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean) As Boolean
        ' Sends the groups, then the identifiers, then their links. The link table has no key and
        ' is always replaced whatever ObrisiPostojece says, and And runs all three even when one
        ' fails.
        Return SlanjeTablice(conn, "IdentifikatoriGrupe", "Select * from IdentifikatoriGrupe", mMT, "", "IDGrupe", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "Identifikatori", "Select * from Identifikatori", mMT, "", "IdentID", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "Artikli_Identifikatori", "Select * from Artikli_Identifikatori", mMT, "", "", True, BezPoruka)
    End Function

    Public Function Slanje_POSPrinteri(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean) As Boolean
        Return SlanjeTablice(conn, "POSPrinteri", "Select * from POSPrinteri", mMT, "", "IDPrintera", ObrisiPostojece, BezPoruka)
    End Function

    Public Function Slanje_Pregledi(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean) As Boolean
        Return SlanjeTablice(conn, "Pregledi", "Select * from Pregledi", mMT, "", "ID", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "PreglediGrupe", "Select * from PreglediGrupe", mMT, "", "ID", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "PreglediGrupePregledi", "Select * from PreglediGrupePregledi", mMT, "", "", True, BezPoruka)
    End Function

    ''' <summary>drzava other than 0 sends the VAT rates and names of that country (PoreziPDV_Drzave).</summary>
    Public Function Slanje_Porezi(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean, ByVal drzava As Integer) As Boolean
        ' PoreziPDV is read into memory so the country overlay can change it before Posalji sends
        ' it.
        Dim dtPDV As DataTable = Citaj("Select * from PoreziPDV", mMT)
        If drzava <> 0 Then PrepisiDrzavu(dtPDV, "ID", Citaj("Select * from PoreziPDV_Drzave where IDDrzave=" & drzava, mMT), "PDVID")
        ' The table is already built, so Posalji is called directly; a failure there does not stop
        ' PoreziPP from being sent.
        Return Posalji(conn, "PoreziPDV", dtPDV, mMT, "", "ID", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "PoreziPP", "Select * from PoreziPP", mMT, "", "ID", ObrisiPostojece, BezPoruka)
    End Function

    ''' <summary>
    ''' Articles with their EAN codes, extra data and suppliers; IDArtikla 0 sends all. drzava other
    ''' than 0 takes the names and VAT of that country from Artikli_Drzave.
    ''' </summary>
    Public Function Slanje_Artikli(ByVal conn As SqlConnection, ByVal mMT As Long, ByVal BezPoruka As Boolean, ByVal ObrisiPostojece As Boolean, ByVal drzava As Integer, ByVal IDArtikla As Long) As Boolean
        ' uvjetA filters Artikli, and uvjetS filters the tables linked by IDArtikla. IDArtikla 42
        ' gives ID=42 and IDArtikla=42, so only that article's remote rows are deleted and
        ' written; 0 leaves both empty and covers every article.
        Dim uvjetA As String = If(IDArtikla = 0, "", "ID=" & IDArtikla)
        Dim uvjetS As String = If(IDArtikla = 0, "", "IDArtikla=" & IDArtikla)
        Dim dtArt As DataTable = Citaj("Select * from Artikli" & If(uvjetA = "", "", " where " & uvjetA), mMT)
        ' The country names and VAT overwrite the local article columns only in memory, before
        ' sending.
        If drzava <> 0 Then PrepisiDrzavu(dtArt, "ID", Citaj("Select * from Artikli_Drzave where IDDrzave=" & drzava, mMT), "IDArtikla")
        ' The EAN, extra data and supplier rows have no key, so they are always deleted and
        ' rewritten for the scope.
        Return Posalji(conn, "Artikli", dtArt, mMT, uvjetA, "ID", ObrisiPostojece, BezPoruka) _
            And SlanjeTablice(conn, "EAN", "Select * from EAN" & If(uvjetS = "", "", " where " & uvjetS), mMT, uvjetS, "", True, BezPoruka) _
            And SlanjeTablice(conn, "Artikli_Dodatno", "Select * from Artikli_Dodatno" & If(uvjetS = "", "", " where " & uvjetS), mMT, uvjetS, "", True, BezPoruka) _
            And SlanjeTablice(conn, "Artikli_Dobavljaci", "Select * from Artikli_Dobavljaci" & If(uvjetS = "", "", " where " & uvjetS), mMT, uvjetS, "", True, BezPoruka)
    End Function

    ''' <summary>Overwrites the columns a country table shares with the base table, row by row on the key.</summary>
    Private Shared Sub PrepisiDrzavu(ByVal dt As DataTable, ByVal kljuc As String, ByVal dtDrz As DataTable, ByVal kljucDrz As String)
        ' For each country row, the base rows with the same key take every shared column except
        ' the key and IDDrzave. A null country value keeps the base value, so a country row with a
        ' name and a null VAT changes only the name.
        For Each d As DataRow In dtDrz.Rows
            For Each r As DataRow In dt.Select(kljuc & "=" & CLng(d(kljucDrz)))
                For Each c As DataColumn In dtDrz.Columns
                    If c.ColumnName <> kljucDrz AndAlso c.ColumnName <> "IDDrzave" AndAlso dt.Columns.Contains(c.ColumnName) AndAlso Not IsDBNull(d(c)) Then r(c.ColumnName) = d(c)
                Next
            Next
        Next
    End Sub

    Private Shared Function Citaj(ByVal sql As String, ByVal mMT As Long) As DataTable
        Dim cmd As New SqlCommand(sql, myConnection)
        ' @MT is added to every local query; those with the (MT=@MT or @MT=-1) filter use it, and
        ' the others do not refer to it.
        cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = mMT
        Dim dt As New DataTable
        ' Closing the reader before returning frees myConnection for the next command.
        Using rd As SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Catches failures of the local read. Posalji handles remote failures itself, and both return
    ''' False instead of throwing.
    ''' </summary>
    Private Function SlanjeTablice(ByVal conn As SqlConnection, ByVal tablica As String, ByVal sqlLokalno As String, ByVal mMT As Long, ByVal uvjetBrisanja As String, ByVal kljuc As String, ByVal ObrisiPostojece As Boolean, Optional ByVal BezPoruka As Boolean = True) As Boolean
        Try
            Return Posalji(conn, tablica, Citaj(sqlLokalno, mMT), mMT, uvjetBrisanja, kljuc, ObrisiPostojece, BezPoruka)
        Catch ex As Exception
            If Not BezPoruka Then XtraMessageBox.Show(tablica & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the local rows into the remote table in one transaction. ObrisiPostojece deletes the
    ''' remote rows in scope first (all, or those of uvjetBrisanja); without it only rows whose key
    ''' the remote lacks are added. Columns the remote table lacks are left out.
    ''' </summary>
    Private Function Posalji(ByVal conn As SqlConnection, ByVal tablica As String, ByVal dt As DataTable, ByVal mMT As Long, ByVal uvjetBrisanja As String, ByVal kljuc As String, ByVal ObrisiPostojece As Boolean, ByVal BezPoruka As Boolean) As Boolean
        Dim trans As SqlTransaction = Nothing
        Try
            ' TOP 0 returns no rows, only the remote table's columns.
            Dim cmd As New SqlCommand("Select TOP 0 * from " & tablica, conn)
            Dim dtUdaljeno As New DataTable
            Using rd As SqlDataReader = cmd.ExecuteReader()
                dtUdaljeno.Load(rd)
            End Using
            ' Only columns present on both sides are written, in local order, so a local column
            ' missing on the remote is left out of the insert.
            Dim stupci As New List(Of String)
            For Each c As DataColumn In dt.Columns
                If dtUdaljeno.Columns.Contains(c.ColumnName) Then stupci.Add(c.ColumnName)
            Next
            ' The remote keys are read only when nothing is deleted and a key is given; keys are
            ' compared as text via ToString.
            Dim postojeci As New HashSet(Of String)
            If Not ObrisiPostojece AndAlso kljuc <> "" Then
                cmd.CommandText = "Select " & kljuc & " from " & tablica
                Using rd As SqlDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        postojeci.Add(rd(0).ToString)
                    End While
                End Using
            End If

            ' The transaction starts after the schema and key reads. The command must carry it to
            ' run on a connection that has an open transaction.
            trans = conn.BeginTransaction
            cmd.Transaction = trans
            cmd.Parameters.Clear()
            ' @MT feeds a delete condition such as (MT=@MT or @MT=-1); an empty uvjetBrisanja
            ' deletes every remote row.
            cmd.Parameters.Add("@MT", SqlDbType.BigInt).Value = mMT
            If ObrisiPostojece Then
                cmd.CommandText = "DELETE FROM " & tablica & If(uvjetBrisanja = "", "", " where " & uvjetBrisanja)
                cmd.ExecuteNonQuery()
            End If
            Dim identity As Boolean = False
            ' A table without an identity column rejects IDENTITY_INSERT. The error is swallowed
            ' and identity stays False, so OFF is never sent for that table.
            Try
                cmd.CommandText = "SET IDENTITY_INSERT " & tablica & " ON"
                cmd.ExecuteNonQuery()
                identity = True
            Catch
            End Try
            ' Parameters are numbered by position in stupci: ID and Naziv give INSERT INTO JMJ
            ' ([ID],[Naziv]) VALUES (@p0,@p1).
            cmd.CommandText = "INSERT INTO " & tablica & " ([" & String.Join("],[", stupci.ToArray) & "]) VALUES (@p" & String.Join(",@p", Enumerable.Range(0, stupci.Count).Select(Function(i) i.ToString).ToArray) & ")"
            For Each r As DataRow In dt.Rows
                ' After a delete postojeci is empty, so every local row is inserted. Otherwise
                ' rows whose key the remote already has are skipped, not updated.
                If kljuc <> "" AndAlso postojeci.Contains(r(kljuc).ToString) Then Continue For
                cmd.Parameters.Clear()
                For i As Integer = 0 To stupci.Count - 1
                    cmd.Parameters.AddWithValue("@p" & i, r(stupci(i)))
                Next
                cmd.ExecuteNonQuery()
            Next
            cmd.Parameters.Clear()
            ' SQL Server allows IDENTITY_INSERT ON for only one table per session, so it is turned
            ' off before the next table goes over this connection.
            If identity Then
                cmd.CommandText = "SET IDENTITY_INSERT " & tablica & " OFF"
                cmd.ExecuteNonQuery()
            End If
            trans.Commit()
            Return True
        Catch ex As Exception
            Try
                If trans IsNot Nothing Then trans.Rollback()
            Catch
            End Try
            If Not BezPoruka Then XtraMessageBox.Show(tablica & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
