' Resolves, for one MT number, the flags and up to two SqlConnection objects that the rest of the
' program uses for that MT, all computed once in the constructor. The constructor counts distinct
' IDDB values in UdaljeneKonekcije and reads the Dozvole_dok_MT row for pMT. In that row the
' MTGlavnaDB=1 connection row for the MT overrides the first Centrala=1 row, column by column.
' Three branches follow: a row with more than one distinct IDDB takes flags and connections from
' the joined row; a row with at most one IDDB gets fixed defaults and myConnection; with no row,
' mMT becomes 99999999 and the connections come from the Centrala row or myConnection. Connections
' are only constructed here, never opened.
Imports System.Data.SqlClient

Public Class clsPostavkeRadaMT
  Private mMT As Long
  Private mBrkase As Long
  Private mIDDB_glavnedb As String
  Private mIDDB_mtdb As String
  Private mMT_uldok As Boolean
  Private mMT_izldok As Boolean
  Private mMT_kalkTrg As Boolean
  Private mMT_kalkPro As Boolean
  Private mSyncIzvorIzlDok As Boolean
  Private mSyncUlDok As Boolean
  Private mMT_primkakalkulacija As Boolean
  Private mIDDB_ovebaze As String
  Private mMTDBConn1 As SqlConnection
  Private mMTDBConn2 As SqlConnection
  Private mAzurirajMaticnePodatke As Boolean
  Private mCitajZalihu As Boolean
  Private mSlanjeDirektnaKom As Boolean
  Private mSmartComm As Boolean
  ''' <summary>
  ''' pMT is concatenated into the SQL as a number, so the queries depend on its numeric text form.
  ''' </summary>
  Public Sub New(ByVal pMT As Long)
    Dim dt As DataTable
    Dim dtoveBaze As DataTable
    Dim dtGlavnaDB As DataTable
    Dim dtConfig As DataTable
    Dim dtIDDB_MT As DataTable
    Dim dtUK1 As DataTable
    Dim vBrOveBaze As Integer

    ' vBrOveBaze counts the distinct IDDB values; 0 or 1 sends a found MT into the fixed-defaults
    ' branch below.
    dt = SelectResult("select distinct IDDB from UdaljeneKonekcije", Nothing, True)
    vBrOveBaze = dt.Rows.Count

    ' Each connection column takes the MTGlavnaDB=1 row for this MT (ukmt) first, then the single
    ' Centrala=1 row (ukc, attached to every row by ON 1=1), then '' or 0. For example, a null
    ' ukmt.Server with ukc.Server 'S1' gives 'S1'. Because the fallback is per column, Server and
    ' Lozinka can come from different rows. Several MTGlavnaDB=1 rows for the same MT produce
    ' several result rows, and only row 0 is read below.
    dt = SelectResult("SELECT dmt.*" & _
                            ",ISNULL(ukmt.BrBrivovik,ISNULL(ukc.BrBrivovik,0)) BrBrivovik" & _
                            ",ISNULL(ukmt.[Server],ISNULL(ukc.[Server],'')) [Server] " & _
                            ",ISNULL(ukmt.Baza,ISNULL(ukc.Baza,'')) Baza " & _
                            ", ISNULL(ukmt.KorisnickoIme,ISNULL(ukc.KorisnickoIme,'')) KorisnickoIme " & _
                            ",ISNULL(ukmt.Lozinka,ISNULL(ukc.Lozinka,'')) Lozinka " & _
                            ",ISNULL(ukmt.Port,ISNULL(ukc.Port,0)) Port " & _
                            ", ISNULL(ukmt.AzurirajMaticnePodatke,ISNULL(ukc.AzurirajMaticnePodatke,0)) AzurirajMaticnePodatke " & _
                            ",ISNULL(ukmt.CitajZalihu,ISNULL(ukc.CitajZalihu,0)) CitajZalihu " & _
                            ", ISNULL(ukmt.SlanjeDirektnaKomunikacija,ISNULL(ukc.SlanjeDirektnaKomunikacija,0)) SlanjeDirektnaKomunikacija " & _
                            ",ISNULL(ukmt.SmartComm,ISNULL(ukc.SmartComm,0)) SmartComm " & _
                            ", ISNULL(ukmt.GoogleDiskPath,ISNULL(ukc.GoogleDiskPath,'')) GoogleDiskPath " & _
                            ",ISNULL(ukmt.Server2,ISNULL(ukc.Server2,'')) Server2 " & _
                            ",ISNULL(ukmt.Port2,ISNULL(ukc.Port2,0)) Port2 " & _
                            ", ISNULL(ukmt.IDDB,ISNULL(ukc.IDDB,'')) IDDB " & _
                            ",ISNULL(ukmt.Naziv,ISNULL(ukc.Naziv,'')) Naziv " & _
                            ",ISNULL(ukmt.MTGlavnaDB,0) " & _
                    "FROM dbo.Dozvole_dok_MT dmt " & _
                    " LEFT JOIN (SELECT TOP 1 * FROM dbo.UdaljeneKonekcije WHERE Centrala=1) ukc on 1=1" & _
                    " LEFT JOIN (SELECT * FROM dbo.UdaljeneKonekcije WHERE MTGlavnaDB=1) ukmt ON dmt.mt=ukmt.mt " & _
                    "WHERE dmt.MT = " & pMT, Nothing, True)

    dtGlavnaDB = SelectResult("SELECT ISNULL(IDDB_GLAVNA,'') IDDB_GLAVNA FROM dbo.DBGLAVNA", Nothing, True)
    dtConfig = SelectResult("SELECT ISNULL(IDDB,'') IDDB_BAZE FROM dbo.Config", Nothing, True)
    ' Yields the IDDB of this MT's MTGlavnaDB=1 row, or '' when that IDDB is null; it is used only
    ' in the multi-IDDB branch.
    dtIDDB_MT = SelectResult("SELECT isnull(IDDB,'') IDDB_MT FROM  dbo.UdaljeneKonekcije where MTGlavnaDB=1 and MT=" & pMT, Nothing, True)

    ' Used only when pMT has no Dozvole_dok_MT row, and then only its first row.
    dtUK1 = SelectResult("SELECT * FROM  dbo.UdaljeneKonekcije where Centrala=1", Nothing, True)
    ' When SelectResult returns Nothing, no field is assigned, so all of them keep their type
    ' defaults: 0, False, Nothing.
    If Not dt Is Nothing Then
      If dt.Rows.Count > 0 Then
        mMT = dt.Rows(0).Item("MT")

        ' An empty Config table leaves this database's IDDB as ''.
        If dtConfig.Rows.Count > 0 Then
          mIDDB_ovebaze = dtConfig.Rows(0).Item("IDDB_BAZE")
        Else
          mIDDB_ovebaze = ""
        End If

        If dtGlavnaDB.Rows.Count > 0 Then
          mIDDB_glavnedb = dtGlavnaDB.Rows(0).Item("IDDB_GLAVNA")
        Else
          mIDDB_glavnedb = ""
        End If

        ' BrBrivovik is already 0 when both joined rows lack it, so this conversion never sees a
        ' null from the query.
        mBrkase = dt.Rows(0).Item("BrBrivovik")

        If vBrOveBaze > 1 Then
          If dtIDDB_MT.Rows.Count > 0 Then
            ' An empty IDDB_MT, or no MTGlavnaDB=1 row for the MT, falls back to mIDDB_glavnedb.
            mIDDB_mtdb = If(dtIDDB_MT.Rows(0).Item("IDDB_MT") <> "", dtIDDB_MT.Rows(0).Item("IDDB_MT"), mIDDB_glavnedb)
          Else
            mIDDB_mtdb = mIDDB_glavnedb
          End If
          ' These document and sync flags come straight from Dozvole_dok_MT columns selected by
          ' dmt.*, without a null check.
          mMT_uldok = dt.Rows(0).Item("UlDok")
          mMT_izldok = dt.Rows(0).Item("IzlDok")
          mMT_kalkTrg = dt.Rows(0).Item("KalkTrg")
          mMT_kalkPro = dt.Rows(0).Item("KalkPro")
          mSyncIzvorIzlDok = dt.Rows(0).Item("SyncIzvor_IzlDok")
          mSyncUlDok = dt.Rows(0).Item("SyncUlDok")
          mMT_primkakalkulacija = dt.Rows(0).Item("PrimkaKalkulacija")

          ' A connection is built only when Server, KorisnickoIme, Lozinka and Baza are all
          ' non-empty; otherwise mMTDBConn1 stays Nothing.
          If ("" + dt.Rows(0).Item("Server") <> "" And "" + dt.Rows(0).Item("KorisnickoIme") <> "" And "" + dt.Rows(0).Item("Lozinka") <> "" And "" + dt.Rows(0).Item("Baza") <> "") Then
            ' The port is appended after a comma only when it is non-zero: Server srv with Port
            ' 1433 gives Data Source=srv,1433, while Port 0 gives Data Source=srv. Connect Timeout
            ' is 10 seconds.
            mMTDBConn1 = New System.Data.SqlClient.SqlConnection("Data Source=" & dt.Rows(0).Item("Server") & (If(dt.Rows(0).Item("Port") <> 0, "," + dt.Rows(0).Item("Port").ToString(), "")) & ";Initial Catalog=" & dt.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & dt.Rows(0).Item("KorisnickoIme") & ";Password=" & dt.Rows(0).Item("Lozinka") & ";Connect Timeout=10")
          End If
          ' The second connection differs only in Server2 and Port2; it reuses the same Baza and
          ' credentials as the first.
          If ("" + dt.Rows(0).Item("Server2") <> "" And "" + dt.Rows(0).Item("KorisnickoIme") <> "" And "" + dt.Rows(0).Item("Lozinka") <> "" And "" + dt.Rows(0).Item("Baza") <> "") Then
            mMTDBConn2 = New System.Data.SqlClient.SqlConnection("Data Source=" & dt.Rows(0).Item("Server2") & (If(dt.Rows(0).Item("Port2") <> 0, "," + dt.Rows(0).Item("Port2").ToString(), "")) & ";Initial Catalog=" & dt.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & dt.Rows(0).Item("KorisnickoIme") & ";Password=" & dt.Rows(0).Item("Lozinka") & ";Connect Timeout=10")
          End If
          ' The query already maps nulls in these four columns to 0, and IsDBNull additionally
          ' maps any DBNull to False.
          mAzurirajMaticnePodatke = If(IsDBNull(dt.Rows(0).Item("AzurirajMaticnePodatke")), False, dt.Rows(0).Item("AzurirajMaticnePodatke"))
          mCitajZalihu = If(IsDBNull(dt.Rows(0).Item("CitajZalihu")), False, dt.Rows(0).Item("CitajZalihu"))
          mSlanjeDirektnaKom = If(IsDBNull(dt.Rows(0).Item("SlanjeDirektnaKomunikacija")), False, dt.Rows(0).Item("SlanjeDirektnaKomunikacija"))
          mSmartComm = If(IsDBNull(dt.Rows(0).Item("SmartComm")), False, dt.Rows(0).Item("SmartComm"))

        Else    'za jednu bazu, index 0
          ' With one distinct IDDB, the MT's IDDB is taken as this database's own when Config has
          ' a row, else the IDDB_GLAVNA value.
          If dtConfig.Rows.Count > 0 Then
            mIDDB_mtdb = mIDDB_ovebaze
          Else
            mIDDB_mtdb = mIDDB_glavnedb
          End If
          mMT_uldok = True
          mMT_izldok = True
          mMT_kalkTrg = True
          mMT_kalkPro = True
          mSyncIzvorIzlDok = False
          mSyncUlDok = False
          ' In this branch PrimkaKalkulacija is the only value read from the row; every other flag
          ' is fixed.
          mMT_primkakalkulacija = dt.Rows(0).Item("PrimkaKalkulacija")
          ' Both fields hold the same myConnection reference, so anything done to the object
          ' through one is seen through the other.
          mMTDBConn1 = myConnection
          mMTDBConn2 = myConnection
          mAzurirajMaticnePodatke = False
          mCitajZalihu = True
          mSlanjeDirektnaKom = False
          mSmartComm = False
        End If
      Else    'za jednu bazu, index -1 ne radi se o MT-u, nego jedinoj glavnoj bazi

        ' 99999999 replaces pMT in this branch, whatever pMT was.
        mMT = 99999999
        If dtConfig.Rows.Count > 0 Then
          mIDDB_ovebaze = dtConfig.Rows(0).Item("IDDB_BAZE")
        Else
          mIDDB_ovebaze = ""
        End If
        If dtGlavnaDB.Rows.Count > 0 Then
          mIDDB_glavnedb = dtGlavnaDB.Rows(0).Item("IDDB_GLAVNA")
        Else
          mIDDB_glavnedb = ""
        End If
        mBrkase = 0
        ' Equals this database's IDDB, which is '' when Config is empty.
        mIDDB_mtdb = mIDDB_ovebaze
        mMT_uldok = True
        mMT_izldok = True
        mMT_kalkTrg = True
        mMT_kalkPro = True
        mSyncIzvorIzlDok = False
        mSyncUlDok = False
        ' No Dozvole_dok_MT row exists for pMT, so this flag cannot be read and is set False.
        mMT_primkakalkulacija = False
        ' The Centrala row, when present, goes through the same non-empty and port rules as above;
        ' a field whose condition fails stays Nothing rather than falling back to myConnection.
        If dtUK1.Rows.Count > 0 Then
          If ("" + dtUK1.Rows(0).Item("Server") <> "" And "" + dtUK1.Rows(0).Item("KorisnickoIme") <> "" And "" + dtUK1.Rows(0).Item("Lozinka") <> "" And "" + dtUK1.Rows(0).Item("Baza") <> "") Then
            mMTDBConn1 = New System.Data.SqlClient.SqlConnection("Data Source=" & dtUK1.Rows(0).Item("Server") & (If(dtUK1.Rows(0).Item("Port") <> 0, "," + dtUK1.Rows(0).Item("Port").ToString(), "")) & ";Initial Catalog=" & dtUK1.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & dtUK1.Rows(0).Item("KorisnickoIme") & ";Password=" & dtUK1.Rows(0).Item("Lozinka") & ";Connect Timeout=10")
          End If
          If ("" + dtUK1.Rows(0).Item("Server2") <> "" And "" + dtUK1.Rows(0).Item("KorisnickoIme") <> "" And "" + dtUK1.Rows(0).Item("Lozinka") <> "" And "" + dtUK1.Rows(0).Item("Baza") <> "") Then
            mMTDBConn2 = New System.Data.SqlClient.SqlConnection("Data Source=" & dtUK1.Rows(0).Item("Server2") & (If(dtUK1.Rows(0).Item("Port2") <> 0, "," + dtUK1.Rows(0).Item("Port2").ToString(), "")) & ";Initial Catalog=" & dtUK1.Rows(0).Item("Baza") & ";Persist Security Info=True;User ID=" & dtUK1.Rows(0).Item("KorisnickoIme") & ";Password=" & dtUK1.Rows(0).Item("Lozinka") & ";Connect Timeout=10")
          End If
        Else
          ' Used only when no Centrala=1 row exists; both fields then share myConnection.
          mMTDBConn1 = myConnection
          mMTDBConn2 = myConnection
        End If
        mAzurirajMaticnePodatke = False
        mCitajZalihu = True
        mSlanjeDirektnaKom = False
        mSmartComm = False
      End If
    End If
  End Sub

  ''' <summary>
  ''' Properties only read or overwrite cached fields; assigning MTDBConn1 leaves MTDBConn2
  ''' unchanged, even when both held the same object.
  ''' </summary>
  Public Property SlanjeDirektnaKom() As Boolean
    Get
      Return mSlanjeDirektnaKom
    End Get
    Set(ByVal value As Boolean)
      mSlanjeDirektnaKom = value
    End Set
  End Property
  Public Property CitajZalihu() As Boolean
    Get
      Return mCitajZalihu
    End Get
    Set(ByVal value As Boolean)
      mCitajZalihu = value
    End Set
  End Property

  Public Property AzurirajMaticnePodatke() As Boolean
    Get
      Return mAzurirajMaticnePodatke
    End Get
    Set(ByVal value As Boolean)
      mAzurirajMaticnePodatke = value
    End Set
  End Property

  Public Property MTDBConn2() As SqlConnection
    Get
      Return mMTDBConn2
    End Get
    Set(ByVal value As SqlConnection)
      mMTDBConn2 = value
    End Set
  End Property

  Public Property MTDBConn1() As SqlConnection
    Get
      Return mMTDBConn1
    End Get
    Set(ByVal value As SqlConnection)
      mMTDBConn1 = value
    End Set
  End Property
  Public Property MT() As Long
    Get
      Return mMT
    End Get
    Set(ByVal value As Long)
      mMT = value
    End Set
  End Property
  ''' <summary>
  ''' Exposes the value stored in mBrkase, which the constructor fills from the BrBrivovik column or
  ''' with 0.
  ''' </summary>
  Public Property BrBrivovik() As Long
    Get
      Return mBrkase
    End Get
    Set(ByVal value As Long)
      mBrkase = value
    End Set
  End Property

  Public Property IDDB_GLAVNEDB() As String
    Get
      Return mIDDB_glavnedb
    End Get
    Set(ByVal value As String)
      mIDDB_glavnedb = value
    End Set
  End Property
  Public Property IDDB_MTDB() As String
    Get
      Return mIDDB_mtdb
    End Get
    Set(ByVal value As String)
      mIDDB_mtdb = value
    End Set
  End Property
  Public Property MT_ULDOK() As Boolean
    Get
      Return mMT_uldok
    End Get
    Set(ByVal value As Boolean)
      mMT_uldok = value
    End Set
  End Property
  Public Property MT_IZL_DOK() As Boolean
    Get
      Return mMT_izldok
    End Get
    Set(ByVal value As Boolean)
      mMT_izldok = value
    End Set
  End Property
  Public Property MT_KALKTRG() As Boolean
    Get
      Return mMT_kalkTrg
    End Get
    Set(ByVal value As Boolean)
      mMT_kalkTrg = value
    End Set
  End Property

  Public Property MT_KALKPRO() As Boolean
    Get
      Return mMT_kalkPro
    End Get
    Set(ByVal value As Boolean)
      mMT_kalkPro = value
    End Set
  End Property


  Public Property MT_SyncIzvor_IZLDOK() As Boolean
    Get
      Return mSyncIzvorIzlDok
    End Get
    Set(ByVal value As Boolean)
      mSyncIzvorIzlDok = value
    End Set
  End Property

  Public Property MT_SYNCULDOK() As Boolean
    Get
      Return mSyncUlDok
    End Get
    Set(ByVal value As Boolean)
      mSyncUlDok = value
    End Set
  End Property

  Public Property MT_PRIMKAKALKULACIJA() As Boolean
    Get
      Return mMT_primkakalkulacija
    End Get
    Set(ByVal value As Boolean)
      mMT_primkakalkulacija = value
    End Set
  End Property


  Public Property IDDB_OVEBAZE() As String
    Get
      Return mIDDB_ovebaze
    End Get
    Set(ByVal value As String)
      mIDDB_ovebaze = value
    End Set
  End Property

  Public Property Is_SmartComm() As Boolean
    Get
      Return mSmartComm
    End Get
    Set(ByVal value As Boolean)
      mSmartComm = value
    End Set
  End Property

End Class
