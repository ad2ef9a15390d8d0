' Manages a local SQL Server Compact database file in the folder held by mSmartOfficeTalvenor.
' CreateCompactDatabase creates that file with a Config table when it is absent, then copies every
' Config row from an Access database in the same folder, building INSERT text with SqlText and
' SqlNumber. A second group works on a CoolPeople table: CreateTable creates it on a given
' connection string, LoadTable inserts fixed rows through LoadARow, and ReadRecords reads them
' back. LoadARow and ReadRecords connect through ConnectString, so CreateTable must have run
' against that same file first. Each routine opens its own connection, closes it in Finally, and
' shows failures in a message box instead of rethrowing.
Imports System.Data.SqlServerCe

Module mod_sqlCompact

    'CREATES A SQL COMPACT DATABASE IF IT DOES NOT EXIST
    Public Sub CreateCompactDatabase()

        Dim ConnectString As String = ""
        ' The Access source is read from this same folder further down, so both files must sit
        ' side by side.
        Dim szName As String = mSmartOfficeTalvenor & "\SmartOffice.sdf"
        Dim szPassword As String = "<db-password>"
        ' The doubled quotes wrap the path, so a folder name with spaces or semicolons stays one
        ' DataSource value.
        ConnectString = String.Format _
            ("DataSource=""{0}""; Password='{1}'", szName, szPassword)

        ' The create step and the copy step share cn and cm, and cm's text is replaced before each
        ' execution.
        Dim cn As New SqlCeConnection(ConnectString)
        Dim cm As New SqlCeCommand("", cn)

        ' Shows the engine version in a blocking message box on every call, before the file check.
        MsgBox(cn.ServerVersion)
        'Only create if it doesn't exist
        If Not System.IO.File.Exists(szName) Then
            'This has to be done from a local path and not from a network path.
            Dim eng As SqlCeEngine = New SqlCeEngine(ConnectString)
            ' SqlCeEngine.CreateDatabase requires that the file not exist, which is why it sits
            ' inside the existence check; it uses the same password, so the connection below can
            ' open it.
            eng.CreateDatabase()
            ' The same guard is repeated after the block, so the connection is open whether or not
            ' this branch ran.
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim sql As String
            ' This column list must match the INSERT in the copy loop name for name; a column
            ' added here must also be added there and must exist in the Access source.
            sql = "create table Config (id int not null, naziv nvarchar (100), server nvarchar (100), baza nvarchar (100), username nvarchar (100), password nvarchar (100), app int, defMT int, aplikacija int, defAPP int, vagavrsta nvarchar (100), vagabroj nvarchar (100), vagaport nvarchar (100), rtVerzija int, rtProgram nvarchar (100), rtUlaz nvarchar (100), rtIzlaz nvarchar (100), xmlPath nvarchar (100), TSDC int, prijenosVage int, KalkVidNaDok int, radniDir nvarchar (100), AutoGenGastroPLU int, ObavezanIDartiklaVanjski int, ObavezanIDodjelaVanjski int, ObavezanIDpartneraVanjski int, ObavezanIDMTVanjski int, ObavezanIDplacanjaVanjski int, Orderman int, HotelTuristSoft int, DeviznaKalkulacija int, ArtiklUCjenik int, FiskalniDan int, AutoBrojDok int, PrimkaKalkulacija int, ArtikliDobavDok int, LogoNaDok int, VrstaNC int, AutoKreiranjeZapisnika int, DozvoljenUnosVPCOtpremnica int, AutoGeneriranjeMedjuskladisniceTRG int, PretvorbaPristigliPodaci int, ZakljucavanjePoslovanja int, ZalihaInvLista int, ZapisnikMPCNC int, KonekcijaAuth int, TrenutnaZalihaDok int, UvijekZapisnik int, Lorraren int, RTModel int, NeStavljajUKnjiguPopisa int, Drzava int, KopirajMaticnePodatke int, Konsignacija int, PretrazivanjePoSifri int, PretrazivanjePoIdentGrupe int, IdentGrupe int, DirektnaKomunikacija int, Iban nvarchar(100), Swift nvarchar(100), MSRPrefix nvarchar(100), MSRSufix nvarchar(100), MSRPrefix2 nvarchar(100), MSRSufix2 nvarchar(100), MSRPrefix3 nvarchar(100), MSRSufix3 nvarchar(100), ZbrojiKolicinuNaDokumentima int, NedozvoljenOdlazakUMinus int, RFIDCitac int, PitajZaPotvrduCjenika int, IspisiNazivFirmeNaA4 int, IspisNaMemorandum int, VisinaMemoranduma int, VisinaMemorandumaFooter int, LogoDokPlusTekst int, UnosBrutoCijeneUGOPrimka int, FinStanjeNaSklKartici int, NedozvoljenOdlazakUMinusUGO int, NedozvoljenOdlazakUMinusTRG int, cjenik_podbroj int ) "
            cm.CommandText = sql
            ' This runs only when the file was just created, so an existing .sdf keeps its older
            ' Config layout, and INSERTs naming a column it lacks will fail.
            cm.ExecuteNonQuery()
        End If
        If cn.State = ConnectionState.Closed Then cn.Open()

        ' The copy below runs on every call, not only when the database was just created. Config
        ' has no key on id, so the copy first empties it and a repeated run leaves one copy of each row.
        Dim myCat As ADODB.Connection
        myCat = New ADODB.Connection
        Dim tbl_userInfo As ADODB.Recordset
        tbl_userInfo = New ADODB.Recordset
        Dim oRs As New ADODB.Recordset
        Try
            ' Opens SmartOffice.mdb through the ACE OLE DB provider; if this open fails, control
            ' goes to the general Catch before the DELETE, so existing Config rows are kept.
            myCat.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;" & "Jet OLEDB:Database Password=<db-password>;")
            tbl_userInfo = myCat.OpenSchema(ADODB.SchemaEnum.adSchemaColumns, New Object() {Nothing, Nothing, "Config", Nothing})

            ' Cursor type 3 and lock type 1 are the ADO static and read-only values, enough for a
            ' single forward pass.
            oRs.Open("Select * from Config ", myCat, 3, 1)
            ' There is no transaction, so an error partway through the loop leaves Config holding
            ' only the rows inserted before it.
            cm.CommandText = "DELETE FROM Config"
            cm.ExecuteNonQuery()
            Dim my_SQL As String = ""
            While Not oRs.EOF
                ' The source column "user" fills the target column "username". Text values go
                ' through SqlText, numeric values through SqlNumber, which writes a Null field as
                ' NULL.
                my_SQL = "INSERT INTO Config (id,naziv,server,baza,username,password,app,defMT,aplikacija,defAPP,vagavrsta,vagabroj,vagaport,rtVerzija,rtProgram,rtUlaz,rtIzlaz,xmlPath,TSDC,prijenosVage,KalkVidNaDok,radniDir,AutoGenGastroPLU,ObavezanIDartiklaVanjski,ObavezanIDodjelaVanjski,ObavezanIDpartneraVanjski,ObavezanIDMTVanjski,ObavezanIDplacanjaVanjski,Orderman,HotelTuristSoft,DeviznaKalkulacija,ArtiklUCjenik,FiskalniDan,AutoBrojDok,PrimkaKalkulacija,ArtikliDobavDok,LogoNaDok,VrstaNC,AutoKreiranjeZapisnika,DozvoljenUnosVPCOtpremnica,AutoGeneriranjeMedjuskladisniceTRG,PretvorbaPristigliPodaci,ZakljucavanjePoslovanja,ZalihaInvLista,ZapisnikMPCNC,KonekcijaAuth,TrenutnaZalihaDok,UvijekZapisnik,Lorraren,RTModel,NeStavljajUKnjiguPopisa,Drzava,KopirajMaticnePodatke,Konsignacija,PretrazivanjePoSifri,PretrazivanjePoIdentGrupe,IdentGrupe,DirektnaKomunikacija,Iban,Swift,MSRPrefix,MSRSufix,MSRPrefix2,MSRSufix2,MSRPrefix3,MSRSufix3,ZbrojiKolicinuNaDokumentima,NedozvoljenOdlazakUMinus,RFIDCitac,PitajZaPotvrduCjenika,IspisiNazivFirmeNaA4,IspisNaMemorandum,VisinaMemoranduma,VisinaMemorandumaFooter,LogoDokPlusTekst,UnosBrutoCijeneUGOPrimka,FinStanjeNaSklKartici,NedozvoljenOdlazakUMinusUGO,NedozvoljenOdlazakUMinusTRG,cjenik_podbroj) VALUES (" & oRs.Fields("id").Value & ",'" & SqlText(oRs.Fields("naziv").Value) & "','" & SqlText(oRs.Fields("server").Value) & "','" & SqlText(oRs.Fields("baza").Value) & "','" & SqlText(oRs.Fields("user").Value) & "','" & SqlText(oRs.Fields("password").Value) & "'," & SqlNumber(oRs.Fields("app").Value) & "," & SqlNumber(oRs.Fields("defMT").Value) & "," & SqlNumber(oRs.Fields("aplikacija").Value) & "," & SqlNumber(oRs.Fields("defAPP").Value) & ",'" & SqlText(oRs.Fields("vagavrsta").Value) & "','" & SqlText(oRs.Fields("vagabroj").Value) & "','" & SqlText(oRs.Fields("vagaport").Value) & "'," & SqlNumber(oRs.Fields("rtVerzija").Value) & ",'" & SqlText(oRs.Fields("rtProgram").Value) & "','" & SqlText(oRs.Fields("rtUlaz").Value) & "','" & SqlText(oRs.Fields("rtIzlaz").Value) & "','" & SqlText(oRs.Fields("xmlPath").Value) & "'," & SqlNumber(oRs.Fields("TSDC").Value) & "," & SqlNumber(oRs.Fields("prijenosVage").Value) & "," & SqlNumber(oRs.Fields("KalkVidNaDok").Value) & ",'" & SqlText(oRs.Fields("radniDir").Value) & "'," & SqlNumber(oRs.Fields("AutoGenGastroPLU").Value) & "," & SqlNumber(oRs.Fields("ObavezanIDartiklaVanjski").Value) & "," & SqlNumber(oRs.Fields("ObavezanIDodjelaVanjski").Value) & "," & SqlNumber(oRs.Fields("ObavezanIDpartneraVanjski").Value) & "," & SqlNumber(oRs.Fields("ObavezanIDMTVanjski").Value) & "," & SqlNumber(oRs.Fields("ObavezanIDplacanjaVanjski").Value) & "," & SqlNumber(oRs.Fields("Orderman").Value) & "," & SqlNumber(oRs.Fields("HotelTuristSoft").Value) & "," & SqlNumber(oRs.Fields("DeviznaKalkulacija").Value) & "," & SqlNumber(oRs.Fields("ArtiklUCjenik").Value) & "," & SqlNumber(oRs.Fields("FiskalniDan").Value) & "," & SqlNumber(oRs.Fields("AutoBrojDok").Value) & "," & SqlNumber(oRs.Fields("PrimkaKalkulacija").Value) & "," & SqlNumber(oRs.Fields("ArtikliDobavDok").Value) & "," & SqlNumber(oRs.Fields("LogoNaDok").Value) & "," & SqlNumber(oRs.Fields("VrstaNC").Value) & "," & SqlNumber(oRs.Fields("AutoKreiranjeZapisnika").Value) & "," & SqlNumber(oRs.Fields("DozvoljenUnosVPCOtpremnica").Value) & "," & SqlNumber(oRs.Fields("AutoGeneriranjeMedjuskladisniceTRG").Value) & "," & SqlNumber(oRs.Fields("PretvorbaPristigliPodaci").Value) & "," & SqlNumber(oRs.Fields("ZakljucavanjePoslovanja").Value) & "," & SqlNumber(oRs.Fields("ZalihaInvLista").Value) & "," & SqlNumber(oRs.Fields("ZapisnikMPCNC").Value) & "," & SqlNumber(oRs.Fields("KonekcijaAuth").Value) & "," & SqlNumber(oRs.Fields("TrenutnaZalihaDok").Value) & "," & SqlNumber(oRs.Fields("UvijekZapisnik").Value) & "," & SqlNumber(oRs.Fields("Lorraren").Value) & "," & SqlNumber(oRs.Fields("RTModel").Value) & "," & SqlNumber(oRs.Fields("NeStavljajUKnjiguPopisa").Value) & "," & SqlNumber(oRs.Fields("Drzava").Value) & "," & SqlNumber(oRs.Fields("KopirajMaticnePodatke").Value) & "," & SqlNumber(oRs.Fields("Konsignacija").Value) & "," & SqlNumber(oRs.Fields("PretrazivanjePoSifri").Value) & "," & SqlNumber(oRs.Fields("PretrazivanjePoIdentGrupe").Value) & "," & SqlNumber(oRs.Fields("IdentGrupe").Value) & "," & SqlNumber(oRs.Fields("DirektnaKomunikacija").Value) & ",'" & SqlText(oRs.Fields("Iban").Value) & "','" & SqlText(oRs.Fields("Swift").Value) & "','" & SqlText(oRs.Fields("MSRPrefix").Value) & "','" & SqlText(oRs.Fields("MSRSufix").Value) & "','" & SqlText(oRs.Fields("MSRPrefix2").Value) & "','" & SqlText(oRs.Fields("MSRSufix2").Value) & "','" & SqlText(oRs.Fields("MSRPrefix3").Value) & "','" & SqlText(oRs.Fields("MSRSufix3").Value) & "'," & SqlNumber(oRs.Fields("ZbrojiKolicinuNaDokumentima").Value) & "," & SqlNumber(oRs.Fields("NedozvoljenOdlazakUMinus").Value) & "," & SqlNumber(oRs.Fields("RFIDCitac").Value) & "," & SqlNumber(oRs.Fields("PitajZaPotvrduCjenika").Value) & "," & SqlNumber(oRs.Fields("IspisiNazivFirmeNaA4").Value) & "," & SqlNumber(oRs.Fields("IspisNaMemorandum").Value) & "," & SqlNumber(oRs.Fields("VisinaMemoranduma").Value) & "," & SqlNumber(oRs.Fields("VisinaMemorandumaFooter").Value) & "," & SqlNumber(oRs.Fields("LogoDokPlusTekst").Value) & "," & SqlNumber(oRs.Fields("UnosBrutoCijeneUGOPrimka").Value) & "," & SqlNumber(oRs.Fields("FinStanjeNaSklKartici").Value) & "," & SqlNumber(oRs.Fields("NedozvoljenOdlazakUMinusUGO").Value) & "," & SqlNumber(oRs.Fields("NedozvoljenOdlazakUMinusTRG").Value) & "," & SqlNumber(oRs.Fields("cjenik_podbroj").Value) & ")"
                cm.CommandText = my_SQL
                cm.ExecuteNonQuery()
                ' Without this step EOF never turns true and the loop repeats the same row.
                oRs.MoveNext()
            End While
        Catch excptSQL As SqlCeException
            ' Engine errors land here; ADO and other errors fall to the next Catch. In both cases
            ' the message is shown and the Sub returns normally.
            MessageBox.Show(excptSQL.Message, "Uppppss...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Uppppss..", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            ' Only the Compact connection is closed here; the ADO objects are closed after the
            ' Try, so that happens on both the normal and the error path.
            cn.Close()
        End Try
        ' The state checks skip objects that never opened, such as when the Access open failed.
        If oRs.State <> ADODB.ObjectStateEnum.adStateClosed Then oRs.Close()
        If tbl_userInfo.State <> ADODB.ObjectStateEnum.adStateClosed Then tbl_userInfo.Close()
        If myCat.State <> ADODB.ObjectStateEnum.adStateClosed Then myCat.Close()

    End Sub

    'DOUBLES SINGLE QUOTES SO A VALUE CAN STAND INSIDE A SQL TEXT LITERAL
    Private Function SqlText(ByVal value As Object) As String

        ' Concatenating with "" turns a Null or Nothing value into an empty string, so a Null text
        ' field is stored as '' rather than NULL; every ' becomes '', so a value such as a'b is
        ' written as a''b.
        Return Replace(CStr(value & ""), "'", "''")

    End Function

    'WRITES A NUMERIC FIELD UNQUOTED, OR NULL WHERE THE FIELD IS NULL
    Private Function SqlNumber(ByVal value As Object) As String

        ' ADO returns DBNull for a Null field, and DBNull is not Nothing, so both tests are needed
        ' to cover a null field and a missing object.
        If IsDBNull(value) OrElse value Is Nothing Then Return "NULL"
        Return CStr(value)

    End Function

    'CREATES A TABLE IF IT DOES NOT EXIST
    Public Sub CreateTable(ByVal ConnectString As String)

        ' The caller supplies the connection string here, unlike the other CoolPeople routines,
        ' which use ConnectString.
        Dim cn As New SqlCeConnection(ConnectString)
        ' The open happens before the Try, so a failed open propagates to the caller instead of
        ' showing a message.
        If cn.State = ConnectionState.Closed Then cn.Open()

        Dim sql As String = "create table CoolPeople (LastName nvarchar (40) not null, FirstName nvarchar (40), URL nvarchar (256) )"
        Dim cm As New SqlCeCommand(sql, cn)
        Try
            ' When CoolPeople already exists, the engine raises a SqlCeException that is shown in
            ' the message box; that error path is how the routine avoids creating the table twice.
            cm.ExecuteNonQuery()
        Catch excptSQL As SqlCeException
            MessageBox.Show(excptSQL.Message, "Uppppss...", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Uppppss..", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            cn.Close()
        End Try

    End Sub

    'FILLS THE TABLE WITH SOME DATA
    Public Sub LoadTable()

        Try
            ' LoadARow catches its own insert errors, so a failing row shows a message and the
            ' later rows still run. Only a failure outside its Try, such as the open, reaches this
            ' Catch and skips the remaining rows.
            LoadARow("Scott", "Hanselman", "http:\\www.hanselminutes.com")
            LoadARow("Wally", "McClure", "http:\\aspnetpodcast.com/CS11/Default.aspx")
            LoadARow("John", "Dvorak", "http:\\www.crankygeeks.com")
            LoadARow("Arcane", "Code", "http:\\arcanecode.wordpress.com")

        Catch excpt As Exception
            '' Something blew up, display the message to the user
            MessageBox.Show(excpt.Message, "Oh Crap.", MessageBoxButtons.OK, MessageBoxIcon.Stop)

        End Try

    End Sub

    ''' <summary>
    ''' The file name carries no folder, so it resolves against the process's current directory, not
    ''' the mSmartOfficeTalvenor folder used by CreateCompactDatabase.
    ''' </summary>
    Private Function ConnectString() As String

        Dim szName As String = "SmartOffice.sdf"
        Dim szPassword As String = "<db-password>"
        Dim str As String

        ' This uses the same DataSource and Password layout as CreateCompactDatabase, quoting the
        ' path the same way.
        str = String.Format("DataSource=""{0}""; Password='{1}'", szName, szPassword)

        Return str

    End Function

    'PUTS A NEW RECORD IN THE TABLE
    Private Sub LoadARow(ByVal first As String, ByVal last As String, ByVal url As String)

        Dim cn As New SqlCeConnection(ConnectString)
        ' The open sits outside the Try, so a failed open propagates to LoadTable's Catch.
        If cn.State = ConnectionState.Closed Then cn.Open()

        ' Named parameters carry the values outside the SQL text, so quotes in a name or URL need
        ' no doubling, unlike the SqlText path.
        Dim sql As String = "insert into CoolPeople (LastName, FirstName, URL) values (@lastname, @firstname, @url)"

        Try
            Dim cm As New SqlCeCommand(sql, cn)
            cm.Parameters.AddWithValue("@lastname", last)
            cm.Parameters.AddWithValue("@firstname", first)
            cm.Parameters.AddWithValue("@url", url)
            cm.ExecuteNonQuery()

        Catch excptSQL As SqlCeException
            MessageBox.Show(excptSQL.Message, "Oh Crap.", _
                MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Oh Crap.", _
                MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Finally
            cn.Close()

        End Try

    End Sub

    'GETS ALL THE RECORDS FROM THE TABLE
    Public Sub ReadRecords()

        ' This resolves the same relative file name as LoadARow, so it reads the rows that
        ' LoadARow wrote.
        Dim cn As New SqlCeConnection(ConnectString)

        If cn.State = ConnectionState.Closed Then cn.Open()

        Dim sql As String = "select * from CoolPeople"

        Try

            Dim cmd As New SqlCeCommand(sql, cn)
            cmd.CommandType = CommandType.Text

            Dim results As SqlCeResultSet
            ' A scrollable result set is what allows ReadFirst below to position on the first row.
            results = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)

            ' With an empty table nothing is read and the Sub only closes the connection.
            If results.HasRows Then
                Dim idxFirstName As Integer = results.GetOrdinal("LastName")
                Dim idxLastName As Integer = results.GetOrdinal("FirstName")
                Dim sb As New System.Text.StringBuilder

                ' Loop through the results, formatting the information
                results.ReadFirst()
                ' ReadFirst positions on the first row, which is taken here; each Read then
                ' advances one row. With three rows, ReadFirst gives row 1, Read gives rows 2 and
                ' 3, and then returns False, so each row is appended once.
                sb.AppendLine(results.GetString(idxLastName) & " " & results.GetString(idxFirstName))

                While results.Read()
                    ' FirstName allows Null, and GetString on a Null value throws, which ends the
                    ' loop through the general Catch.
                    sb.AppendLine(results.GetString(idxLastName) & " " & results.GetString(idxFirstName))

                End While

            End If

        Catch excptSQL As SqlCeException
            MessageBox.Show(excptSQL.Message, "Oh Crap.", _
                MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Oh Crap.", _
                MessageBoxButtons.OK, MessageBoxIcon.Stop)

        Finally
            ' Runs whether or not reading succeeded, so the file's connection is released on every
            ' path after a successful open.
            cn.Close()

        End Try

    End Sub

End Module
