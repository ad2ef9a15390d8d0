''' <summary>
''' Holds one external-interface configuration, found by MT, partner id and template id and joined
''' with template attributes (name, kind, file type, direction) and partner details. The loading
''' constructor runs one query through modSmartOffice.SelectResult and copies the first row's
''' columns into backing fields, each exposed by a read/write property. The parameterless
''' constructor sets every field to zero, an empty string or Nothing. When the kind is 1 and server,
''' user, password and database are all non-empty, the loading constructor also creates an
''' SqlConnection to that database without opening it. No member reloads the fields after
''' construction.
''' </summary>
Public Class clsVanjskiInterface

    ''' <summary>
    ''' If the query returns Nothing or no rows, no field is assigned, so numbers stay 0 and strings
    ''' stay Nothing, not the empty strings the parameterless constructor sets.
    ''' </summary>
    Public Sub New(ByVal MT As Long, ByVal IdPartnera As Long, ByVal IdVITempl As Integer)
        Try
            ' All three joins are LEFT joins, so a configuration row with no matching template,
            ' mapping or partner still comes back, with those columns DBNull. The query wraps
            ' OIBPartner and OznakaKodPartnera in isnull so they return '' instead. The three
            ' numeric keys are concatenated directly into the WHERE clause.
            Dim ldt As DataTable = modSmartOffice.SelectResult("SELECT mt_vi.*,vi.naziv_vi_templ,vi.vrsta,vi.file_tip,vi.smjer,a.NazivTvrtke NazivPartnera,a.IDPartneraVanjski VanjskiID,isnull(a.PB,'') OIBPartner,isnull(mt_map.id_MTDobavljac,'') OznakaKodPartnera " & _
                                                               "FROM dbo.MT_VanjskiInterface mt_vi " & _
                                                               "LEFT JOIN dbo.VanjskiInterface_Templ vi ON mt_vi.id_vi_templ = vi.id_vi_templ " & _
                                                               "left join MT_DobavljacMAP mt_map on mt_vi.mt=mt_map.mt and mt_vi.idpartner=mt_map.iddobavljac " & _
                                                               "LEFT JOIN adresar a ON mt_vi.idpartner=a.id " & _
                                                               "where mt_vi.MT=" & MT & " and mt_vi.idpartner=" & IdPartnera & " and mt_vi.id_vi_templ=" & IdVITempl, Nothing, True)

            If Not ldt Is Nothing Then
                If ldt.Rows.Count > 0 Then
                    ' Only row 0 is read, so any further rows matching the same three keys are
                    ' ignored.
                    m_id_config_vi = ldt.Rows(0)("id_config_vi")
                    mMT = ldt.Rows(0)("MT")
                    mIDPartner = ldt.Rows(0)("idpartner")
                    ' Only VanjskiID and NazivPartnera get a DBNull fallback here, 0 and "". A
                    ' DBNull in any other non-isnull column fails its conversion and jumps to the
                    ' Catch, leaving the later fields unassigned.
                    mvanjskiID = If(IsDBNull(ldt.Rows(0)("VanjskiID")), 0, ldt.Rows(0)("VanjskiID"))
                    midVItempl = ldt.Rows(0)("id_vi_templ")
                    mServer = ldt.Rows(0)("server")
                    mkorisnik = ldt.Rows(0)("korisnik")
                    mpassword = ldt.Rows(0)("password")
                    mbaza = ldt.Rows(0)("baza")
                    mputanja = ldt.Rows(0)("putanja")
                    mport = ldt.Rows(0)("port")
                    mURL = ldt.Rows(0)("url")
                    mmetoda = ldt.Rows(0)("metoda")
                    mNazivVI = ldt.Rows(0)("naziv_vi_templ")
                    mvrstaVI = ldt.Rows(0)("vrsta")
                    mSmjerVI = ldt.Rows(0)("smjer")
                    mFileTipVI = ldt.Rows(0)("file_tip")
                    mNazivPartner = If(IsDBNull(ldt.Rows(0)("NazivPartnera")), "", ldt.Rows(0)("NazivPartnera"))
                    mOznakaKodPartnera = ldt.Rows(0)("OznakaKodPartnera")
                    mOIBPartner = ldt.Rows(0)("OIBPartner")
                    ' Because And does not short-circuit, every comparison is evaluated. A
                    ' connection is built only when the kind is 1 and all four credential fields
                    ' are non-empty.
                    If mvrstaVI = 1 And mServer <> "" And mkorisnik <> "" And mpassword <> "" And mbaza <> "" Then
                        ' A port of 0 means none, so the server name is used alone. Any other port
                        ' is appended after a comma, so a port of 1433 gives Data Source=srv,1433.
                        ' Either form sets a 10-second connect timeout.
                        If mport = 0 Then
                            mDBConnVI = New SqlClient.SqlConnection(("Data Source=" + mServer + ";Initial Catalog=" + mbaza + ";Persist Security Info=True" + ";User ID=" + mkorisnik + ";Password=" + mpassword + ";Connect Timeout=10"))
                        Else
                            mDBConnVI = New SqlClient.SqlConnection(("Data Source=" + mServer + "," + mport.ToString + ";Initial Catalog=" + mbaza + ";Persist Security Info=True" + ";User ID=" + mkorisnik + ";Password=" + mpassword + ";Connect Timeout=10"))
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception from the query or a column conversion is shown in a message box and
            ' not rethrown. The object is still created, keeping whatever fields were assigned
            ' before the failure.
            MsgBox(ex)
        End Try
    End Sub

    Public Sub New()
        m_id_config_vi = 0
        mMT = 0
        mIDPartner = 0
        mvanjskiID = 0
        mOIBPartner = ""
        midVItempl = 0
        mServer = ""
        mkorisnik = ""
        mpassword = ""
        mbaza = ""
        mputanja = ""
        mport = 0
        mURL = ""
        mmetoda = ""
        mNazivVI = ""
        mvrstaVI = 0
        mSmjerVI = 0
        mFileTipVI = 0
        mNazivPartner = ""
        mOznakaKodPartnera = ""
        mDBConnVI = Nothing
    End Sub

    Private m_id_config_vi As Integer
    Public Property IdConfigVI() As Integer
        Get
            Return m_id_config_vi
        End Get
        Set(ByVal value As Integer)
            m_id_config_vi = value
        End Set
    End Property

    Private mMT As Long
    Public Property MT() As Long
        Get
            Return mMT
        End Get
        Set(ByVal value As Long)
            mMT = value
        End Set
    End Property

    Private mIDPartner As Long
    Public Property IDPartner() As Long
        Get
            Return mIDPartner
        End Get
        Set(ByVal value As Long)
            mIDPartner = value
        End Set
    End Property

    ''' <summary>
    ''' Set to "" when the partner name is null or no adresar row matches.
    ''' </summary>
    Private mNazivPartner As String
    Public Property NazivPartner() As String
        Get
            Return mNazivPartner
        End Get
        Set(ByVal value As String)
            mNazivPartner = value
        End Set
    End Property

    Private midVItempl As Integer
    Public Property IDVItempl() As Integer
        Get
            Return midVItempl
        End Get
        Set(ByVal value As Integer)
            midVItempl = value
        End Set
    End Property

    Private mServer As String
    Public Property Server() As String
        Get
            Return mServer
        End Get
        Set(ByVal value As String)
            mServer = value
        End Set
    End Property

    Private mkorisnik As String
    Public Property Korisnik() As String
        Get
            Return mkorisnik
        End Get
        Set(ByVal value As String)
            mkorisnik = value
        End Set
    End Property

    Private mpassword As String
    Public Property Password() As String
        Get
            Return mpassword
        End Get
        Set(ByVal value As String)
            mpassword = value
        End Set
    End Property

    Private mbaza As String
    Public Property Baza() As String
        Get
            Return mbaza
        End Get
        Set(ByVal value As String)
            mbaza = value
        End Set
    End Property

    Private mputanja As String
    Public Property Putanja() As String
        Get
            Return mputanja
        End Get
        Set(ByVal value As String)
            mputanja = value
        End Set
    End Property

    ''' <summary>
    ''' The loading constructor treats 0 as no explicit port in the data source.
    ''' </summary>
    Private mport As Integer
    Public Property Port() As Integer
        Get
            Return mport
        End Get
        Set(ByVal value As Integer)
            mport = value
        End Set
    End Property

    Private mURL As String
    Public Property URL() As String
        Get
            Return mURL
        End Get
        Set(ByVal value As String)
            mURL = value
        End Set
    End Property

    Private mmetoda As String
    Public Property Metoda() As String
        Get
            Return mmetoda
        End Get
        Set(ByVal value As String)
            mmetoda = value
        End Set
    End Property

    Private mNazivVI As String
    Public Property NazivVI() As String
        Get
            Return mNazivVI
        End Get
        Set(ByVal value As String)
            mNazivVI = value
        End Set
    End Property

    ''' <summary>
    ''' The value 1 is the only kind for which the loading constructor builds DBConnVI.
    ''' </summary>
    Private mvrstaVI As Integer
    Public Property VrstaVI() As Integer
        Get
            Return mvrstaVI
        End Get
        Set(ByVal value As Integer)
            mvrstaVI = value
        End Set
    End Property

    Private mSmjerVI As Integer
    Public Property SmjerVI() As Integer
        Get
            Return mSmjerVI
        End Get
        Set(ByVal value As Integer)
            mSmjerVI = value
        End Set
    End Property

    Private mFileTipVI As Integer
    Public Property FileTipVI() As Integer
        Get
            Return mFileTipVI
        End Get
        Set(ByVal value As Integer)
            mFileTipVI = value
        End Set
    End Property

    ''' <summary>
    ''' Loaded from the partner's IDPartneraVanjski column, or 0 when that column is null or no
    ''' partner row matches.
    ''' </summary>
    Private mvanjskiID As Long
    Public Property VanjskiID() As Long
        Get
            Return mvanjskiID
        End Get
        Set(ByVal value As Long)
            mvanjskiID = value
        End Set
    End Property

    ''' <summary>
    ''' Assigned only by the loading constructor, when the kind is 1 with full credentials, or
    ''' through the setter. Otherwise it is Nothing. The constructor creates the connection but
    ''' never opens it.
    ''' </summary>
    Private mDBConnVI As SqlClient.SqlConnection
    Public Property DBConnVI() As SqlClient.SqlConnection
        Get
            Return mDBConnVI
        End Get
        Set(ByVal value As SqlClient.SqlConnection)
            mDBConnVI = value
        End Set
    End Property
    ''' <summary>
    ''' Loaded from id_MTDobavljac in the MT/partner mapping, or "" when no mapping row matches. It
    ''' is exposed through the property OznakKodPartnera.
    ''' </summary>
    Private mOznakaKodPartnera As String
    Public Property OznakKodPartnera() As String
        Get
            Return mOznakaKodPartnera
        End Get
        Set(ByVal value As String)
            mOznakaKodPartnera = value
        End Set
    End Property
    ''' <summary>
    ''' Loaded from the partner's PB column, or "" when that column is null or no partner row
    ''' matches.
    ''' </summary>
    Private mOIBPartner As String
    Public Property OIBPartner() As String
        Get
            Return mOIBPartner
        End Get
        Set(ByVal value As String)
            mOIBPartner = value
        End Set
    End Property
End Class
