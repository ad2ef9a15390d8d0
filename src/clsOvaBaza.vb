' Reads this database's settings once, in the constructor, from dbo.Config, dbo.DBGLAVNA and
' dbo.UdaljeneKonekcije, and keeps the results in fields that the properties expose. mIDDB is
' settled first because every later comparison and filter uses it. mIsGlavna comes from comparing
' mIDDB with the IDDB_GLAVNA value, and mIsMTbaza and mMTOveBaze come from the MTGlavnaDB=1 rows
' for mIDDB. The last two flags record whether MTGlavnaDB=1 rows exist for other IDDB values and
' whether UdaljeneKonekcije has any rows at all.
Imports System.Data.SqlClient

Public Class clsOvaBaza
  Private mIDDB As String
  Private mIsGlavna As Boolean
  Private mIsMTbaza As Boolean
  Private mGlavnaDB_IDDB As String
  Private mMTOveBaze As DataTable
  Private mImaDrugaDBMT As Boolean
  Private mImaUdaljeneKonekcije As Boolean

  Public Sub New()

    Dim dt As DataTable
    Dim dtConfig As DataTable
    Dim dtDBGlavna As DataTable
    ' ISNULL turns a null IDDB into '' so the single empty-string test below covers both a null
    ' and an empty value; only the first row is read.
    dtConfig = SelectResult("SELECT ISNULL(IDDB,'') IDDB_BAZE FROM dbo.Config", Nothing, True)
    mIDDB = ""
    mGlavnaDB_IDDB = ""
    mIsGlavna = False
    mIsMTbaza = False
    If Not dtConfig Is Nothing Then
      If dtConfig.Rows.Count > 0 Then
        mIDDB = dtConfig.Rows(0).Item("IDDB_BAZE")
      End If
      ' Reached when Config has no row or its IDDB is empty; then PostaviMojIDDB supplies the
      ' value, but only when SelectResult returned a table at all.
      If mIDDB = "" Then
        mIDDB = PostaviMojIDDB()
      End If
    End If
    dtDBGlavna = SelectResult("SELECT ISNULL(IDDB_GLAVNA,'') IDDB_GLAVNA FROM dbo.DBGLAVNA", Nothing, True)
    If Not dtDBGlavna Is Nothing Then
      If dtDBGlavna.Rows.Count > 0 Then
        mGlavnaDB_IDDB = dtDBGlavna.Rows(0).Item("IDDB_GLAVNA")
        ' mIsGlavna is set only on an exact string match between this IDDB and IDDB_GLAVNA.
        If mIDDB = dtDBGlavna.Rows(0).Item("IDDB_GLAVNA") Then
          mIsGlavna = True
        End If
      Else 'stara relacija pa je na vrijednosti glavne db
        ' An empty DBGLAVNA table falls back to PostaviGlavnaDB, and the same equality test then
        ' decides mIsGlavna.
        mGlavnaDB_IDDB = PostaviGlavnaDB()
        If mIDDB = mGlavnaDB_IDDB Then
          mIsGlavna = True
        End If
      End If
    End If
    ' Replace doubles each single quote so the IDDB stays one literal inside the quoted SQL, e.g.
    ' A'B becomes A''B.
    dt = SelectResult("SELECT top 1 mt FROM dbo.UdaljeneKonekcije WHERE MTGlavnaDB=1 AND IDDB='" & Replace(mIDDB, "'", "''") & "'", Nothing, True)
    If Not dt Is Nothing Then
      If dt.Rows.Count > 0 Then
        mIsMTbaza = True
      End If
    End If
    ' The inner join drops UdaljeneKonekcije rows whose MT has no row in MT; if SelectResult
    ' returns Nothing, mMTOveBaze keeps its previous value.
    dt = SelectResult("SELECT distinct UdaljeneKonekcije.MT,MT.NazivMT FROM dbo.UdaljeneKonekcije inner join MT on UdaljeneKonekcije.MT = MT.MT WHERE MTGlavnaDB=1 AND IDDB='" & Replace(mIDDB, "'", "''") & "'", Nothing, True)
    If Not dt Is Nothing Then
      mMTOveBaze = dt
    End If
    ' True when at least one MTGlavnaDB=1 row belongs to an IDDB other than this one.
    dt = SelectResult("SELECT ID from UdaljeneKonekcije where MTGlavnaDB=1 AND IDDB<>'" & Replace(mIDDB, "'", "''") & "'", Nothing, True)
    If dt.Rows.Count = 0 Then
      'nema MT koje imaju svoju bazu
      mImaDrugaDBMT = False
    Else
      mImaDrugaDBMT = True
    End If

    ' Counts every row regardless of MTGlavnaDB, so one row of any kind makes the flag True.
    dt = SelectResult("SELECT ID from UdaljeneKonekcije", Nothing, True)
    If dt.Rows.Count = 0 Then
      'nema udaljenih konekcija
      mImaUdaljeneKonekcije = False
    Else
      mImaUdaljeneKonekcije = True
    End If

  End Sub
  ''' <summary>
  ''' Each property only reads or overwrites the cached field; setting one does not write to the
  ''' database or change the other flags.
  ''' </summary>
  Public Property ImaUdaljeneKonekcije() As Boolean
    Get
      Return mImaUdaljeneKonekcije
    End Get
    Set(ByVal value As Boolean)
      mImaUdaljeneKonekcije = value
    End Set
  End Property

  Public Property ImaDrugaDBMT() As Boolean
    Get
      Return mImaDrugaDBMT
    End Get
    Set(ByVal value As Boolean)
      mImaDrugaDBMT = value
    End Set
  End Property
  Public Property MTOveBaze() As DataTable
    Get
      Return mMTOveBaze
    End Get
    Set(ByVal value As DataTable)
      mMTOveBaze = value
    End Set
  End Property

  Public Property IDDB() As String
    Get
      Return mIDDB
    End Get
    Set(ByVal value As String)
      mIDDB = value
    End Set
  End Property
  Public Property IsGlavna() As Boolean
    Get
      Return mIsGlavna
    End Get
    Set(ByVal value As Boolean)
      mIsGlavna = value
    End Set
  End Property

  Public Property IsMTBaza() As Boolean
    Get
      Return mIsMTbaza
    End Get
    Set(ByVal value As Boolean)
      mIsMTbaza = value
    End Set
  End Property

  Public Property IDDB_GLAVNADB() As String
    Get
      Return mGlavnaDB_IDDB
    End Get
    Set(ByVal value As String)
      mGlavnaDB_IDDB = value
    End Set
  End Property


End Class
