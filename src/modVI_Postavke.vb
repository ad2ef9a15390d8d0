' Holds per-MT work settings and external-interface lookups for a setup that spans several
' databases. Several functions build the same comma-separated MT list from OvaBaza.MTOveBaze, fall
' back to the DefMT registry setting when that table is missing or empty, and splice the list into
' SQL IN clauses. DictPostavkeRadaMT is shared state: KreirajKolekcijuPostavkeMT rebuilds it,
' RefreshKolekcijupostavkeMT patches it per MT, and SmijeDOK_NaBazi and KreirajIDDBCentrala read
' it, so it must be filled before they run. IDDB identifiers are read from each database's Config
' table and copied into the local UdaljeneKonekcije and DBGLAVNA tables. Incoming document headers
' and items come from stored procedures that take a proxy database name, and a linked server is
' created before the header query runs.
Imports SmartOffice
Imports System.Data.SqlClient

Module modVI_Postavke
    ''' <summary>
    ''' Module-level settings holder; my_app below is the single shared instance, and nothing in
    ''' this module reads or writes it.
    ''' </summary>
    Public Structure app_postavke
        Public upozori_na_promjenu_nc_posto As Integer
    End Structure
    Public my_app As app_postavke


    Public Function ProvjeriVI() As Boolean
        ProvjeriVI = True

        ' Registry reads use GetSetting with a default, so a missing key behaves like the default
        ' value ("0" here, "1" for Aplikacija).
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then ProvjeriVI = False
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then ProvjeriVI = False
        ' Collects MT codes as ",a,b,c". For example, rows with MT 5 and 12 give ",5,12", which
        ' TrimStart turns into "5,12" for the IN clause below.
        Dim ubaci_me As String = ""
        If OvaBaza.MTOveBaze IsNot Nothing Then
            If OvaBaza.MTOveBaze.Rows.Count > 0 Then
                For i As Integer = 0 To OvaBaza.MTOveBaze.Rows.Count - 1
                    ubaci_me = ubaci_me & "," & OvaBaza.MTOveBaze.Rows(i).Item("MT").ToString()
                Next
            Else
                ' With no MT rows, the single DefMT registry value, or "0" if it is unset, becomes
                ' the whole IN list.
                ubaci_me = GetSetting("Bratenex", "OM", "DefMT", "0")
            End If
        Else
            ubaci_me = GetSetting("Bratenex", "OM", "DefMT", "0")
        End If
        ' The MT list is concatenated straight into the SQL, so it only works while MT values are
        ' numeric or otherwise valid SQL literals.
        Dim dt_VI As DataTable = SelectResult("Select * from MT_VanjskiInterface where MT in (" & ubaci_me.TrimStart(","c) & ")")
        If dt_VI IsNot Nothing Then
            ' Any MT_VanjskiInterface row for one of these MTs sets the result to True, and an
            ' empty table sets it to False. A Nothing result from SelectResult leaves the earlier
            ' registry-based value in place.
            If dt_VI.Rows.Count < 1 Then ProvjeriVI = False Else ProvjeriVI = True

        End If

    End Function
    ''' <summary>
    ''' Returns the interfaces that can import, keyed by NazivVI. The MT list is built the same way
    ''' as in ProvjeriVI.
    ''' </summary>
    Public Function DohvatiVIImport() As Dictionary(Of String, clsVanjskiInterface)
        Dim t As String = ""
        Dim dict_VanjskiInterface As New Dictionary(Of String, clsVanjskiInterface)
        ' When the registry flag is "1", a fixed key with a Nothing value goes in first, so
        ' callers must allow for entries without an object.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            dict_VanjskiInterface.Add("LORRAREN", Nothing)

        End If
        Dim MT_in As String = ""
        If OvaBaza.MTOveBaze IsNot Nothing Then
            If OvaBaza.MTOveBaze.Rows.Count > 0 Then
                For j = 0 To OvaBaza.MTOveBaze.Rows.Count - 1
                    MT_in = MT_in & "," & OvaBaza.MTOveBaze.Rows(j).Item("MT").ToString()
                Next
            Else
                MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
            End If
        Else
            MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
        End If

        ' Keeps only templates whose smjer is 1 or 3. Because the WHERE clause filters on the
        ' joined table, MT_VanjskiInterface rows with no matching template are dropped, even
        ' though the join is a LEFT JOIN.
        Dim dt_VI As DataTable = SelectResult("SELECT MT,idpartner,mt_vi.id_vi_templ id_vi_templ FROM dbo.MT_VanjskiInterface mt_vi LEFT JOIN dbo.VanjskiInterface_Templ vi ON mt_vi.id_vi_templ = vi.id_vi_templ WHERE vi.smjer IN (1,3) and  mt_vi.MT in (" & MT_in.TrimStart(","c) & ")")
        If dt_VI IsNot Nothing Then
            If dt_VI.Rows.Count > 0 Then
                Dim clVI As clsVanjskiInterface
                For i = 0 To dt_VI.Rows.Count - 1
                    clVI = New clsVanjskiInterface(dt_VI.Rows(i).Item("MT"), dt_VI.Rows(i).Item("idpartner"), dt_VI.Rows(i).Item("id_vi_templ"))
                    ' Dictionary.Add throws ArgumentException on a duplicate key. Two rows whose
                    ' objects share a NazivVI, or a NazivVI equal to the placeholder key, will
                    ' stop the whole call.
                    If Not IsNothing(clVI) Then dict_VanjskiInterface.Add(clVI.NazivVI, clVI)

                Next
            End If
        End If

        Return dict_VanjskiInterface
    End Function
    ''' <summary>
    ''' Mirror of DohvatiVIImport for exporting interfaces. The only difference in the query is the
    ''' smjer filter, so a template with smjer 3 appears in both dictionaries.
    ''' </summary>
    Public Function DohvatiVIExport() As Dictionary(Of String, clsVanjskiInterface)
        Dim t As String = ""
        Dim dict_VanjskiInterface As New Dictionary(Of String, clsVanjskiInterface)

        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            dict_VanjskiInterface.Add("LORRAREN", Nothing)

        End If
        Dim MT_in As String = ""
        If OvaBaza.MTOveBaze IsNot Nothing Then
            If OvaBaza.MTOveBaze.Rows.Count > 0 Then
                For j = 0 To OvaBaza.MTOveBaze.Rows.Count - 1
                    MT_in = MT_in & "," & OvaBaza.MTOveBaze.Rows(j).Item("MT").ToString()
                Next
            Else
                MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
            End If
        Else
            MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
        End If

        Dim dt_VI As DataTable = SelectResult("SELECT MT,idpartner,mt_vi.id_vi_templ id_vi_templ FROM dbo.MT_VanjskiInterface mt_vi LEFT JOIN dbo.VanjskiInterface_Templ vi ON mt_vi.id_vi_templ = vi.id_vi_templ WHERE vi.smjer IN (2,3) and  mt_vi.MT in (" & MT_in.TrimStart(","c) & ")")
        If dt_VI IsNot Nothing Then
            If dt_VI.Rows.Count > 0 Then
                Dim clVI As clsVanjskiInterface
                For i = 0 To dt_VI.Rows.Count - 1
                    clVI = New clsVanjskiInterface(dt_VI.Rows(i).Item("MT"), dt_VI.Rows(i).Item("idpartner"), dt_VI.Rows(i).Item("id_vi_templ"))
                    ' Duplicate NazivVI values throw here, just as in the import version.
                    dict_VanjskiInterface.Add(clVI.NazivVI, clVI)

                Next
            End If
        End If

        Return dict_VanjskiInterface
    End Function

    ''' <summary>
    ''' Returns True only when NapuniPristigleVI_glave(0) gives back a non-empty table. Nothing or
    ''' zero rows both give False.
    ''' </summary>
    Public Function VI_Dohvati_Jupiter_H(ByVal MT As Long, ByVal clVI As clsVanjskiInterface) As Boolean
        VI_Dohvati_Jupiter_H = False
        Dim fv_connection As New SqlClient.SqlConnection

        Dim dt_Template As New DataTable
        Dim dt_stat As New DataTable
        '1. Popunjavam header
        dt_Template = NapuniPristigleVI_glave(0)
        If dt_Template IsNot Nothing AndAlso dt_Template.Rows.Count > 0 Then VI_Dohvati_Jupiter_H = True
    End Function
    ''' <summary>
    ''' Same test as VI_Dohvati_Jupiter_H: True when the header query for status 0 returns at least
    ''' one row.
    ''' </summary>
    Public Function VI_Dohvati_proxy_H(ByVal clVI As clsVanjskiInterface) As Boolean
        VI_Dohvati_proxy_H = False
        Dim fv_connection As New SqlClient.SqlConnection

        Dim dt_Template As New DataTable
        Dim dt_stat As New DataTable
        '1. Popunjavam header
        dt_Template = NapuniPristigleVI_glave(0)
        If dt_Template IsNot Nothing AndAlso dt_Template.Rows.Count > 0 Then VI_Dohvati_proxy_H = True
        Return VI_Dohvati_proxy_H
    End Function
    Public Sub VI_Dohvat_SmartB2B(ByVal clVI As clsVanjskiInterface)


    End Sub

    ''' <summary>
    ''' Rebuilds DictPostavkeRadaMT from scratch. The MT list comes from UdaljeneKonekcije when that
    ''' table has any rows, and otherwise from the active MTs in the MT table.
    ''' </summary>
    Public Sub KreirajKolekcijuPostavkeMT()
        ' DISTINCT on IDDB still yields a row whenever the table has any rows, because NULLs
        ' become '', so this acts as an "is the table non-empty" check.
        Dim dt_MT As DataTable = SelectResult("Select distinct isnull(IDDB,'') from UdaljeneKonekcije")
        Dim clPmt As clsPostavkeRadaMT
        If dt_MT.Rows.Count > 0 Then
            ' The right join keeps every distinct MT from UdaljeneKonekcije. An MT that has
            ' several Dozvole_dok_MT rows comes back more than once, which the ContainsKey guard
            ' below absorbs.
            dt_MT = SelectResult("SELECT isnull(dmt.MT,uk.MT) mt FROM dbo.Dozvole_dok_MT dmt right join (select distinct mt from UdaljeneKonekcije) uk on dmt.MT=uk.MT ")
        Else
            ' Without remote connections, every MT with aktivan=1 gets a settings object.
            dt_MT = SelectResult("SELECT MT FROM dbo.MT where aktivan=1")
        End If


        ' Cleared before filling, so MTs that are no longer returned disappear from the
        ' collection.
        DictPostavkeRadaMT.Clear()
        If dt_MT IsNot Nothing Then
            If dt_MT.Rows.Count > 0 Then

                For i As Integer = 0 To dt_MT.Rows.Count - 1

                    clPmt = New clsPostavkeRadaMT(dt_MT.Rows(i).Item("MT"))
                    ' The first occurrence of a duplicated MT wins. Later rows still build a
                    ' clsPostavkeRadaMT object, which is then discarded.
                    If DictPostavkeRadaMT.ContainsKey(clPmt.MT) = False Then

                        DictPostavkeRadaMT.Add(clPmt.MT, clPmt)
                    End If

                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Re-reads settings for one MT, or for all MTs when _MT is -1, and replaces the existing
    ''' entries with freshly built clsPostavkeRadaMT objects.
    ''' </summary>
    Public Sub RefreshKolekcijupostavkeMT(ByVal _MT As Long)

        Dim dt_MT As DataTable

        ' Only MTs present in Dozvole_dok_MT are refreshed. An MT with no row there, or a failed
        ' query, causes its entry to be removed below.
        If Not _MT = -1 Then
            'dohvatim podatke za samo odredjeni MT i ako ga nema u tablici dozvole_dok_MT u slucaju ako smo ga mozda obrisali tada ga brisemo iz kolekcije DictPostavkeRadaMT.
            dt_MT = SelectResult("SELECT MT FROM dbo.Dozvole_dok_MT where mt=" & _MT)
        Else
            ' In the -1 case the existing entries are updated or added in place. An entry whose MT
            ' is absent from the result stays in the dictionary unless the result is empty.
            dt_MT = SelectResult("SELECT MT FROM dbo.Dozvole_dok_MT")
        End If
        Dim clPmt As clsPostavkeRadaMT
        If dt_MT IsNot Nothing Then
            If dt_MT.Rows.Count > 0 Then

                For i As Integer = 0 To dt_MT.Rows.Count - 1

                    clPmt = New clsPostavkeRadaMT(dt_MT.Rows(i).Item("MT"))

                    ' Assigning through the indexer replaces the old object, so values cached in
                    ' it before the call are lost.
                    If DictPostavkeRadaMT.ContainsKey(clPmt.MT) Then
                        DictPostavkeRadaMT(clPmt.MT) = clPmt
                    Else
                        DictPostavkeRadaMT.Add(clPmt.MT, clPmt)
                    End If


                Next

            Else
                ' An empty result for a single MT removes only that MT. An empty result for -1
                ' clears everything.
                If Not _MT = -1 Then
                    If DictPostavkeRadaMT.ContainsKey(_MT) Then
                        DictPostavkeRadaMT.Remove(_MT)
                    End If
                Else
                    DictPostavkeRadaMT.Clear()
                End If

            End If
        Else
            If Not _MT = -1 Then
                If DictPostavkeRadaMT.ContainsKey(_MT) Then
                    DictPostavkeRadaMT.Remove(_MT)
                End If
            Else
                DictPostavkeRadaMT.Clear()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Decides whether a document of type _TipDok for _MT may be created on the current database.
    ''' Unknown type strings, and MTs missing from DictPostavkeRadaMT, give False.
    ''' </summary>
    Public Function SmijeDOK_NaBazi(ByVal _MT As Long, ByVal _TipDok As String) As Boolean
        SmijeDOK_NaBazi = False
        Dim clPMT As clsPostavkeRadaMT
        ' Without remote connections, or when this is the only main database without a separate MT
        ' database, every document type is allowed and the collection is not consulted.
        If OvaBaza.ImaUdaljeneKonekcije = False Then
            'nije multitenant pa je po default-u dozvoljeno
            Return True
        ElseIf OvaBaza.ImaDrugaDBMT = False And OvaBaza.IsGlavna = True Then
            'nije multitenant sa dodatnom DBMT podlogom nego samo jedna baza pa je dozoljeno
            Return True

        Else
            ' The collection must be filled beforehand, by KreirajKolekcijuPostavkeMT or
            ' RefreshKolekcijupostavkeMT, or every MT lands in the missing-settings branch.
            If DictPostavkeRadaMT.ContainsKey(_MT) Then
                clPMT = DictPostavkeRadaMT(_MT)

                ' Each type follows the same rule. When the type's flag is set, the document
                ' belongs to the MT's own database, so IDDB_MTDB must equal IDDB_OVEBAZE. When the
                ' flag is clear, it belongs to the main database, so IDDB_GLAVNEDB must match. For
                ' example, MT_ULDOK True with IDDB_MTDB "A" allows ULAZ only on the database whose
                ' IDDB is "A".
                If _TipDok = "ULAZ" Then
                    ' And is not short-circuiting in VB, so both sides are evaluated. They are
                    ' plain property reads, so this only affects cost.
                    If clPMT.MT_ULDOK And clPMT.IDDB_MTDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    ElseIf Not clPMT.MT_ULDOK And clPMT.IDDB_GLAVNEDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    End If
                ElseIf _TipDok = "IZLAZ" Then
                    If clPMT.MT_IZL_DOK And clPMT.IDDB_MTDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    ElseIf Not clPMT.MT_IZL_DOK And clPMT.IDDB_GLAVNEDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    End If
                ElseIf _TipDok = "KALK_TRG" Then
                    If clPMT.MT_KALKTRG And clPMT.IDDB_MTDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    ElseIf Not clPMT.MT_KALKTRG And clPMT.IDDB_GLAVNEDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    End If
                ElseIf _TipDok = "KALK_PRO" Then
                    If clPMT.MT_KALKPRO And clPMT.IDDB_MTDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    ElseIf Not clPMT.MT_KALKPRO And clPMT.IDDB_GLAVNEDB = clPMT.IDDB_OVEBAZE Then
                        SmijeDOK_NaBazi = True
                    End If
                End If
            Else
                ' The user is shown a message, DoEvents lets the UI paint it, and the function
                ' then returns False.
                Poruka(ml_string(6342, "NEDOSTAJU POSTAVKE RADA ZA ODABRANO MT !"))
                System.Windows.Forms.Application.DoEvents()
            End If
            Return SmijeDOK_NaBazi
        End If

    End Function
    ''' <summary>
    ''' Returns Dozvole_dok_MT rows for one MT, or for all MTs when _MT is -1, plus an IDDB column.
    ''' That column holds the IDDB of the MT's own main database (MTGlavnaDB=1) when one exists,
    ''' otherwise the IDDB of one central (Centrala=1) connection, otherwise ''.
    ''' </summary>
    Public Function DajMTDozvole(ByVal _MT As Long) As DataTable
        Dim dt_Dozvole As DataTable
        If Not _MT = -1 Then
            ' The central subquery is joined with ON 1=1, so its single row, if present, is
            ' attached to every permission row as the fallback IDDB.
            dt_Dozvole = SelectResult("SELECT distinct dmt.*,ISNULL(ukmt.IDDB,ISNULL(ukc.IDDB,'')) IDDB " & _
                                       "FROM dbo.Dozvole_dok_MT dmt  LEFT JOIN (SELECT TOP 1 * FROM dbo.UdaljeneKonekcije WHERE Centrala=1) ukc on 1=1 " & _
                                       "LEFT JOIN (SELECT * FROM dbo.UdaljeneKonekcije WHERE MTGlavnaDB=1) ukmt ON dmt.mt=ukmt.mt WHERE dmt.MT = " & _MT)
        Else
            dt_Dozvole = SelectResult("SELECT distinct dmt.*,ISNULL(ukmt.IDDB,ISNULL(ukc.IDDB,'')) IDDB FROM dbo.Dozvole_dok_MT dmt  LEFT JOIN (SELECT TOP 1 * FROM dbo.UdaljeneKonekcije WHERE Centrala=1) ukc on 1=1 LEFT JOIN (SELECT * FROM dbo.UdaljeneKonekcije WHERE MTGlavnaDB=1) ukmt ON dmt.mt=ukmt.mt ")
        End If
        Return dt_Dozvole
    End Function
    ''' <summary>
    ''' True when UdaljeneKonekcije has a row marking this MT as having its own main database
    ''' (MTGlavnaDB=1).
    ''' </summary>
    Public Function MTGlavnaDB_Postoji(ByVal _MT As Long) As Boolean
        Dim dt_MTDB As DataTable
        Dim retVal As Boolean = False
        dt_MTDB = SelectResult("Select MT from UdaljeneKonekcije where MTGlavnaDB=1 and MT=" & _MT)
        If dt_MTDB.Rows.Count > 0 Then retVal = True
        Return retVal


    End Function

    ''' <summary>
    ''' Generates a new GUID, writes it as IDDB into every Config row (the UPDATE has no WHERE), and
    ''' returns it. If the update fails, it shows an error and returns "".
    ''' </summary>
    Public Function PostaviMojIDDB() As String


        Dim podatak As String = ""
        Dim kms As New SqlClient.SqlCommand("", myConnection)
        kms.CommandTimeout = 0
        Dim dbreader As DataTable
        Dim kmdr As SqlClient.SqlDataReader
        Dim cmd As String = ""
        Dim dt As DataTable
        Dim mi_stari_iddb As String = ""
        Dim upis As String = ""

        Try
            Dim newIDDB As Guid = Guid.NewGuid()
            ' The GUID string contains only hex digits and hyphens, so quoting it into the SQL
            ' text cannot break the statement.
            cmd = "UPDATE Config set IDDB='" & newIDDB.ToString() & "'"
            kms.CommandText = cmd
            kms.ExecuteNonQuery()

            podatak = newIDDB.ToString()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6346, "GREŠKA PRI SPREMANJU IDDB U CONFIG.") & vbCrLf & vbCrLf & ex.Message, ml_string(3885, "GLAVNA DB"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        End Try

        Return podatak

    End Function
    ''' <summary>
    ''' Works out this database's IDDB as the main database and returns it, or "" when none is
    ''' found. It prefers the central UdaljeneKonekcije row; with no central row, it takes
    ''' Config.IDDB and records it in DBGLAVNA.
    ''' </summary>
    Public Function PostaviGlavnaDB() As String

        Dim podatak As String = ""
        Dim kms As New SqlClient.SqlCommand("", myConnection)
        kms.CommandTimeout = 0
        Dim dbreader As DataTable
        Dim kmdr As SqlClient.SqlDataReader
        Dim cmd As String = ""
        Dim dt As DataTable
        Dim mi_stari_iddb As String = ""
        Dim upis As String = ""

        '*************************************************************
        '*************************************************************
        '*** AKO SMO GLAVNA DB U PRAVILU CE IMATI IDDB
        '*** PRIJE SAMO IDDB NEKAKO GLAVNIH DB JE BIO 999999999
        '*************************************************************
        '*************************************************************


        'dohvatim config tablicu kako bih vidio Id DB postojiu u tablici

        Dim dtConfig As DataTable = SelectResult("SELECT ISNULL(IDDB,'') IDDB FROM dbo.Config")
        mi_stari_iddb = ""
        Try

            ' Only the first central row is used if several exist.
            Dim dt_UdKo As DataTable = SelectResult("SELECT MT,ISNULL(IDDB,'') IDDB FROM dbo.UdaljeneKonekcije WHERE Centrala=1")

            If dt_UdKo.Rows.Count > 0 Then
                ' A central row with an empty IDDB triggers KreirajIDDBCentrala, which reads the
                ' IDDB from that MT's database and writes it back locally. It returns "" if the
                ' dictionary has no settings for that MT key.
                If dt_UdKo.Rows(0).Item("IDDB") <> "" Then
                    mi_stari_iddb = dt_UdKo.Rows(0).Item("IDDB")
                Else
                    ' This fixed MT key must exist in DictPostavkeRadaMT for anything to happen;
                    ' otherwise the result stays "".
                    mi_stari_iddb = KreirajIDDBCentrala(99999999)
                End If
            Else
                ' With no central row, Config's IDDB is the fallback. ISNULL in the query
                ' guarantees a string, possibly empty.
                If dtConfig.Rows.Count > 0 Then
                    mi_stari_iddb = dtConfig.Rows(0).Item("IDDB")
                End If
                'ako smo centrala i nismo nikad startali F15 tada uzimamo IDDB iz tablice config i pisemo ga u tablicu GLAVNADB
                If Not mi_stari_iddb = "" Then
                    ' Inserted without deleting first, so repeated calls on a database with no
                    ' central row add one DBGLAVNA row per call.
                    cmd = "Insert DBGLAVNA (IDDB_GLAVNA) values(@IDDB)"
                    kms.CommandText = cmd
                    kms.Parameters.AddWithValue("@IDDB", mi_stari_iddb)
                    kms.ExecuteNonQuery()

                End If


            End If


        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6347, "GREŠKA PRI SPREMANJU GLAVNE DB.") & vbCrLf & vbCrLf & ex.Message, ml_string(3885, "GLAVNA DB"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        End Try

        Return mi_stari_iddb

    End Function

    ''' <summary>
    ''' True only when UdaljeneKonekcije has at least one row and this database is flagged as the
    ''' main one.
    ''' </summary>
    Public Function TrebamDozvoleMT() As Boolean
        Dim retVal As Boolean = False
        Dim dtMT As DataTable = SelectResult("Select distinct IDDB from UdaljeneKonekcije")

        If dtMT.Rows.Count > 0 Then

            If OvaBaza.IsGlavna Then retVal = True
        End If
        Return retVal
    End Function


    ''' <summary>
    ''' Reads the IDDB from the Config table of _MT's own database and writes it to the local
    ''' central UdaljeneKonekcije rows and to DBGLAVNA. It tries MTDBConn1 first and falls back to
    ''' MTDBConn2 when anything in that attempt throws. It returns the IDDB read, or "".
    ''' </summary>
    Public Function KreirajIDDBCentrala(ByVal _MT As Long) As String
        '_Tip ce biti Glavna - tada se sa ove baze samo dohvaca IDDB koji se pise u tablicu UdaljeneKonekcije
        Dim MIIDDB As String = ""
        Dim cmsql As String = ""
        Dim clp As clsPostavkeRadaMT
        ' Nothing is attempted when the MT has no settings entry or no primary connection;
        ' MTDBConn2 is only tried after MTDBConn1 throws.
        If DictPostavkeRadaMT.ContainsKey(_MT) Then
            clp = DictPostavkeRadaMT(_MT)
            If Not clp.MTDBConn1 Is Nothing Then
                Try
                    Dim cm As SqlClient.SqlCommand = New SqlClient.SqlCommand("", clp.MTDBConn1)
                    If Not clp.MTDBConn1.State = ConnectionState.Open Then clp.MTDBConn1.Open()
                    cm.CommandText = "Select IDDB from Config"

                    Dim dt As New DataTable
                    Dim dtr As SqlClient.SqlDataReader = cm.ExecuteReader

                    dt.Load(dtr)
                    dtr.Close()
                    dtr = Nothing

                    'IDDB SE UZIMA S DB ODABRANOG MT
                    If dt.Rows.Count > 0 Then
                        ' Only the first Config row counts. The two local writes then run on
                        ' myConnection, not on the MT connection.
                        MIIDDB = dt.Rows(0).Item("IDDB")
                        cm = New SqlClient.SqlCommand("", myConnection)
                        cm.Parameters.AddWithValue("@IDDB", MIIDDB)
                        cmsql = "UPDATE UdaljeneKonekcije SET IDDB=@IDDB where Centrala=1"
                        cm.CommandText = cmsql
                        cm.ExecuteNonQuery()

                        ' Both statements run in one batch, so DBGLAVNA is left holding exactly
                        ' one row with this IDDB.
                        cmsql = "DELETE FROM DBGLAVNA; INSERT INTO DBGLAVNA (IDDB_GLAVNA) VALUES (@IDDB)"
                        cm.CommandText = cmsql
                        cm.ExecuteNonQuery()

                    End If
                    If Not clp.MTDBConn1.State = ConnectionState.Closed Then clp.MTDBConn1.Close()

                Catch ex As Exception
                    ' This catch also runs when the local writes fail after a successful read, so
                    ' MIIDDB may already hold the value. If MTDBConn2 is Nothing, that value is
                    ' returned even though the writes did not finish.
                    If Not clp.MTDBConn1.State = ConnectionState.Closed Then clp.MTDBConn1.Close()
                    If Not clp.MTDBConn2 Is Nothing Then
                        Try
                            Dim cm As SqlClient.SqlCommand = New SqlClient.SqlCommand("", clp.MTDBConn2)
                            If Not clp.MTDBConn2.State = ConnectionState.Open Then clp.MTDBConn2.Open()
                            cm.CommandText = "Select IDDB from Config"

                            Dim dt As New DataTable
                            Dim dtr As SqlClient.SqlDataReader = cm.ExecuteReader

                            dt.Load(dtr)
                            dtr.Close()
                            dtr = Nothing

                            If dt.Rows.Count > 0 Then
                                MIIDDB = dt.Rows(0).Item("IDDB")
                                cm = New SqlClient.SqlCommand("", myConnection)
                                cm.Parameters.AddWithValue("@IDDB", MIIDDB)
                                cmsql = "UPDATE UdaljeneKonekcije SET IDDB=@IDDB where Centrala=1"
                                cm.CommandText = cmsql
                                cm.ExecuteNonQuery()
                                cmsql = "DELETE FROM DBGLAVNA; INSERT INTO DBGLAVNA (IDDB_GLAVNA) VALUES (@IDDB)"
                                cm.CommandText = cmsql
                                cm.ExecuteNonQuery()

                            End If
                            If Not clp.MTDBConn2.State = ConnectionState.Closed Then clp.MTDBConn2.Close()

                        Catch ex2 As Exception
                            ' When the fallback connection fails too, the result is reset to ""
                            ' whatever was read earlier.
                            MIIDDB = ""
                            If Not clp.MTDBConn2.State = ConnectionState.Closed Then clp.MTDBConn2.Close()

                        End Try
                    End If
                End Try


            End If

        End If

        Return MIIDDB


    End Function

    ''' <summary>
    ''' For each non-central UdaljeneKonekcije row in ID order, this connects to that remote
    ''' database, reads its Config.IDDB, stores it in the row's IDDB column, and refreshes the MT's
    ''' entry in DictPostavkeRadaMT. Rows that cannot be reached are reported and skipped, but any
    ''' exception stops the remaining rows.
    ''' </summary>
    Public Sub AzurirajIDDB_UdaljeneKonekcije()
        Dim kms As SqlClient.SqlCommand
        Dim kmsVI As SqlClient.SqlCommand
        Dim cmd As String
        Dim dt As DataTable
        Dim dbreader As DataTable
        Dim kmdr As SqlClient.SqlDataReader
        Dim zastavica As Boolean
        Dim provjeri_int As Integer
        Dim IDDB_stari_mt As Long = 0
        Try
            ' Only Centrala=0 rows are processed; the central row's IDDB is handled by
            ' KreirajIDDBCentrala.
            dt = SelectResult("Select * from UdaljeneKonekcije where Centrala=0 order by ID")
            If dt.Rows.Count = 0 Then Exit Sub

            kms = New SqlClient.SqlCommand("", myConnection)
            Dim fv_connection As SqlClient.SqlConnection
            Dim fv_connection2 As SqlClient.SqlConnection
            Dim cnString As String = ""
            zastavica = False
            provjeri_int = 0
            Dim i As Integer
            For i = 0 To dt.Rows.Count - 1
                fv_connection = New SqlClient.SqlConnection
                fv_connection2 = New SqlClient.SqlConnection
                IDDB_stari_mt = dt.Rows(i).Item("ID")
                ' A Port of 0 is left out of the data source. For example, server "srv" with port
                ' 1433 gives "Data Source=srv,1433", and port 0 gives "Data Source=srv".
                cnString = "Data Source=" & dt.Rows(i).Item("Server") & IIf(dt.Rows(i).Item("Port") = 0, "", "," & dt.Rows(i).Item("Port")) & ";Initial Catalog=" & dt.Rows(i).Item("Baza") & _
                ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
                fv_connection.ConnectionString = cnString
                provjeri_int = 0
                If clsTrySQLConnect.QuickOpen(fv_connection, 5) = True Then
                    zastavica = True
                    provjeri_int = 1
                Else
                    ' The fallback uses Server2/Port2 with the same database name and credentials
                    ' as the primary.
                    cnString = "Data Source=" & dt.Rows(i).Item("Server2") & IIf(dt.Rows(i).Item("Port2") = 0, "", "," & dt.Rows(i).Item("Port2")) & ";Initial Catalog=" & dt.Rows(i).Item("Baza") & _
                    ";Persist Security Info=True;User ID=" & dt.Rows(i).Item("KorisnickoIme") & ";Password=" & dt.Rows(i).Item("Lozinka") & ";Connect Timeout=10"
                    fv_connection2.ConnectionString = cnString
                    If clsTrySQLConnect.QuickOpen(fv_connection2, 5) = True Then
                        zastavica = True
                        provjeri_int = 2
                    Else
                        zastavica = False
                        If fv_connection.State = ConnectionState.Open Then fv_connection.Close()
                        If fv_connection2.State = ConnectionState.Open Then fv_connection2.Close()
                        ' The failure is reported per row and the loop continues; zastavica is
                        ' False, so the update below is skipped.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & dt.Rows(i).Item("MT") & vbCrLf & ml_string(3669, "KASA: ") & dt.Rows(i).Item("BrBrivovik"), ml_string(6348, "AŽURIRANJE IDDB UDALJENE KONEKCIJE"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

                    End If

                End If


                If zastavica = True Then

                    ' provjeri_int picks whichever connection opened. IIf evaluates both branches,
                    ' which is harmless here because both are plain variables.
                    kmsVI = New SqlClient.SqlCommand("", IIf(provjeri_int = 1, fv_connection, fv_connection2))

                    cmd = ""
                    cmd = "Select IDDB from Config"
                    kmsVI.CommandText = cmd
                    Dim dtIDDB_DB As New DataTable
                    kmdr = kmsVI.ExecuteReader
                    dtIDDB_DB.Load(kmdr)
                    kmdr.Close()
                    kmdr = Nothing
                    If dtIDDB_DB.Rows.Count > 0 Then
                        ' IDDB_stari_mt holds the row's ID, not an IDDB, so only this connection
                        ' row is updated. The ID is concatenated into the SQL, while the IDDB
                        ' value goes in as a parameter.
                        cmd = "UPDATE UdaljeneKonekcije SET IDDB=@IDDB where ID=" & IDDB_stari_mt

                        kms.CommandText = cmd
                        kms.Parameters.Clear()
                        kms.Parameters.AddWithValue("@IDDB", dtIDDB_DB.Rows(0).Item("IDDB").ToString())
                        kms.ExecuteNonQuery()

                    End If
                End If

                If fv_connection.State = ConnectionState.Open Then fv_connection.Close()
                If fv_connection2.State = ConnectionState.Open Then fv_connection2.Close()
                ' The refresh runs for every row, reachable or not, so an MT whose Dozvole_dok_MT
                ' row is gone is also dropped from the collection.
                RefreshKolekcijupostavkeMT(CType(dt.Rows(i).Item("MT"), Long))


            Next


        Catch ex As Exception
            ' poruka_radim(True) runs before the error box, and the loop is not resumed
            ' afterwards.
            poruka_radim(True)
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6349, "GREŠKA PRI AŽURIRANJU IDDB U TABLICI UDELJANE KONEKCIJE") & vbCrLf & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Returns incoming external-interface document headers for status Stat, from the get_VI_glave
    ''' stored procedure. It returns Nothing when the MT list is empty or when the procedure call
    ''' throws, because the exception is swallowed.
    ''' </summary>
    Public Function NapuniPristigleVI_glave(ByVal Stat As Integer) As DataTable
        Dim dt_Template As DataTable = Nothing
        Dim an_param As System.Data.SqlClient.SqlParameter()
        Dim kms As SqlClient.SqlCommand
        Dim MT_in As String = ""
        If OvaBaza.MTOveBaze IsNot Nothing Then
            If OvaBaza.MTOveBaze.Rows.Count > 0 Then
                For j = 0 To OvaBaza.MTOveBaze.Rows.Count - 1
                    MT_in = MT_in & "," & OvaBaza.MTOveBaze.Rows(j).Item("MT").ToString()
                Next
            Else
                MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
            End If
        Else
            MT_in = GetSetting("Bratenex", "OM", "DefMT", "0")
        End If

        ' With the DefMT fallback defaulting to "0", this only returns early when the registry
        ' holds an empty DefMT and no MT rows are available.
        If MT_in = "" Then Return dt_Template
        Dim MT As String = ""
        MT = Split(MT_in, " ")(0)
        Dim proxy_baza As String = mod_b2b.proxy_database
        ' The proxy database name defaults to mod_b2b.proxy_database, but the Baza of the matching
        ' import interface overrides it when that key exists in mVIIMPORT.
        If mVIIMPORT.ContainsKey("JUPITER - UVOZ") Then proxy_baza = mVIIMPORT("JUPITER - UVOZ").Baza
        ReDim an_param(2)
        kms = New SqlClient.SqlCommand
        ' Makes sure the linked server exists before the stored procedure runs. Failures there are
        ' swallowed, so a missing link only shows up as an exception in the call below.
        Call linkaj_b2b_server()
        Try
            an_param(0) = New SqlParameter("@proxy_baza", SqlDbType.NVarChar)
            an_param(0).Value = proxy_baza
            an_param(1) = New SqlParameter("@DefMT", SqlDbType.NVarChar)
            ' @DefMT is always sent as 0, whatever MT list was built above.
            an_param(1).Value = 0
            an_param(2) = New SqlParameter("@Stat", SqlDbType.Int)
            an_param(2).Value = Stat
            ' Because this catch is empty, a Nothing result can mean either "no MT" or "query
            ' failed".
            dt_Template = SelectFromSP("get_VI_glave", an_param)

        Catch ex As Exception

        End Try
        Return dt_Template
    End Function

    ''' <summary>
    ''' Creates the linked server and its login mapping on myConnection's server, unless
    ''' master.sys.servers already lists it. Any error is swallowed, so callers cannot tell whether
    ''' the link exists.
    ''' </summary>
    Public Sub linkaj_b2b_server()
        Try
            ' The batch passes the same Decrypt result as the server name to the existence check,
            ' to sp_addlinkedserver and to sp_addlinkedsrvlogin. The login is set with useself
            ' 'FALSE' and a NULL local login, so every local login uses the remote credentials
            ' produced by the other Decrypt calls.
            Dim kms As New SqlCommand("IF NOT EXISTS (SELECT * FROM master.sys.servers WHERE name = '" & Decrypt("7YLcXN]1150VUG8V6109DS?RCGc397VTMa^>V1148>:GJZ9116:EPJ1BW3464IC7Zdd103chXPX@N397N_cf]@P115H7\^<[`1166BYgYJh114HFeQdUY111<Yf_:7P398hJA=J\3105K=Hb\CE1160FLUI3=346=<A[b1R104``8<?6R114bZI57N43449HE2A\]352AKX>T=X3492O2?8L:352SAMSO\5351ENOZ;5U351") & "' ) " & vbLf & "BEGIN " & vbLf & "EXEC master.dbo.sp_addlinkedserver '" & Decrypt("7YLcXN]1150VUG8V6109DS?RCGc397VTMa^>V1148>:GJZ9116:EPJ1BW3464IC7Zdd103chXPX@N397N_cf]@P115H7\^<[`1166BYgYJh114HFeQdUY111<Yf_:7P398hJA=J\3105K=Hb\CE1160FLUI3=346=<A[b1R104``8<?6R114bZI57N43449HE2A\]352AKX>T=X3492O2?8L:352SAMSO\5351ENOZ;5U351") & "',@srvproduct=N'SQL Server'; " & vbLf & "exec sp_addlinkedsrvlogin '" & Decrypt("7YLcXN]1150VUG8V6109DS?RCGc397VTMa^>V1148>:GJZ9116:EPJ1BW3464IC7Zdd103chXPX@N397N_cf]@P115H7\^<[`1166BYgYJh114HFeQdUY111<Yf_:7P398hJA=J\3105K=Hb\CE1160FLUI3=346=<A[b1R104``8<?6R114bZI57N43449HE2A\]352AKX>T=X3492O2?8L:352SAMSO\5351ENOZ;5U351") & "', 'FALSE', NULL, '" & Decrypt("VE9OE;J398UBB4^C[3500@d?h4P398C@9NJcB346]d_37G^117`1<6WhC115Z6h]FPQ101OUD=Df;114") & "', '" & Decrypt("") & "' " & vbLf & "End ", myConnection)
            kms.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the items of the incoming document with header id IdDOK, from the get_VI_stakve
    ''' stored procedure. It uses the same proxy database choice as the header query and returns
    ''' Nothing on any exception.
    ''' </summary>
    Public Function NapuniPristigleVI_stavke(ByVal IdDOK As Integer, ByVal MT As Long) As DataTable
        Dim dt_Template As DataTable = Nothing
        Dim an_param As System.Data.SqlClient.SqlParameter()
        Dim kms As SqlClient.SqlCommand
        Dim proxy_baza As String = mod_b2b.proxy_database
        If mVIIMPORT.ContainsKey("JUPITER - UVOZ") Then proxy_baza = mVIIMPORT("JUPITER - UVOZ").Baza
        ReDim an_param(1)
        kms = New SqlClient.SqlCommand
        Try
            an_param(0) = New SqlParameter("@proxy_baza", SqlDbType.NVarChar)
            an_param(0).Value = proxy_baza
            an_param(1) = New SqlParameter("@IdDokGL", SqlDbType.Int)
            an_param(1).Value = IdDOK
            ' The second parameter carries the header id as @IdDokGL; MT plays no part in the
            ' call.
            dt_Template = SelectFromSP("get_VI_stavke", an_param)

        Catch ex As Exception

        End Try
        Return dt_Template
    End Function


End Module
