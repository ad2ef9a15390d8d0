' Brings an existing SQL Server database up to date through independent public routines. Each
' routine builds one SqlCommand on the caller's connection and reuses it for all of its
' statements, so the connection must already be open. Most routines add a missing column behind an
' INFORMATION_SCHEMA check, which lets them run again without error. One rewrites empty strings,
' one drops a table, and RacuniIDOrg reads two whole tables and writes a composed numeric IDOrg
' and a Z value back to each row. Errors are caught per Try block and discarded, so a failing
' statement skips only the statements after it in the same block.
Imports ADODB
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Recomputes IDOrg and Z for every row of RacuniG, then of H_Glava, one UPDATE per row. The
    ''' two tables are in separate Try blocks, so a failure on RacuniG does not stop the H_Glava
    ''' pass. Running it again recomputes both values from whatever Zadnji_ZE returns at that time.
    ''' </summary>
    Public Sub RacuniIDOrg(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        ' A CommandTimeout of 0 means SqlClient waits without limit, so long updates over large
        ' tables are not cut off.
        SQLCm.CommandTimeout = 0

        Try
            ' SelectResult is not given myConnection, so the rows are read outside this command
            ' and only the UPDATEs go through SQLCm.
            Dim DtRacuniG As DataTable = SelectResult("Select * from RacuniG")
            For x As Integer = 0 To DtRacuniG.Rows.Count - 1
                ' Builds five digit groups. Right keeps the last digits and PadLeft fills the left
                ' with zeros, but PadLeft never shortens a value. For MT 12, Godina 2023, Kasa 5,
                ' Zadnji_ZE result 3 and BrRacuna 1234, the groups are "012", "23" (Mid takes
                ' characters 3 and 4), "005", "004" and "0001234".
                Dim stIDOrg As String() = New String() {Strings.Right(DtRacuniG.Rows(x)("MT"), 3).ToString.PadLeft(3, "0"), Strings.Mid(DtRacuniG.Rows(x)("Godina"), 3, 2).ToString.PadLeft(2, "0"), Strings.Right(DtRacuniG.Rows(x)("Kasa"), 3).ToString.PadLeft(3, "0"), (Zadnji_ZE(DtRacuniG.Rows(x)("MT"), DtRacuniG.Rows(x)("Kasa"), DtRacuniG.Rows(x)("Godina")) + 1).ToString.PadLeft(3, "0"), Strings.Right(DtRacuniG.Rows(x)("BrRacuna"), 7).ToString.PadLeft(7, "0")}
                ' With the example above, the joined string is "012230050040001234" and CLng gives
                ' 12230050040001234. If Zadnji_ZE+1 reaches 1000, that group has four digits,
                ' which shifts the later groups and lengthens the number. If CLng throws, the
                ' Catch ends the loop and the remaining rows are left unchanged.
                Dim RacuniGIDOrg As Long = CLng(String.Concat(stIDOrg))
                ' Z is set to the same Zadnji_ZE+1 that forms the fourth group of IDOrg. Zadnji_ZE
                ' is evaluated a second time here with the same MT, Kasa and Godina. Values are
                ' concatenated directly into the SQL text.
                SQLUpdateTabele = " UPDATE RacuniG SET IDOrg=" & RacuniGIDOrg & ", Z=" & Zadnji_ZE(DtRacuniG.Rows(x)("MT"), DtRacuniG.Rows(x)("Kasa"), DtRacuniG.Rows(x)("Godina")) + 1 & " where ID=" & DtRacuniG.Rows(x)("ID")
                SQLCm.CommandText = SQLUpdateTabele
                ' Each row is its own statement with no surrounding transaction. An exception
                ' partway through leaves the earlier rows already updated.
                SQLCm.ExecuteNonQuery()
            Next
        Catch ex As Exception

        End Try

        ' Same pass for H_Glava, using the same column names and the same IDOrg layout as RacuniG.
        Try
            Dim DtHGlava As DataTable = SelectResult("Select * from H_Glava")
            For x As Integer = 0 To DtHGlava.Rows.Count - 1
                ' Digit groups are built exactly as in the RacuniG loop above.
                Dim stIDOrg As String() = New String() {Strings.Right(DtHGlava.Rows(x)("MT"), 3).ToString.PadLeft(3, "0"), Strings.Mid(DtHGlava.Rows(x)("Godina"), 3, 2).ToString.PadLeft(2, "0"), Strings.Right(DtHGlava.Rows(x)("Kasa"), 3).ToString.PadLeft(3, "0"), (Zadnji_ZE(DtHGlava.Rows(x)("MT"), DtHGlava.Rows(x)("Kasa"), DtHGlava.Rows(x)("Godina")) + 1).ToString.PadLeft(3, "0"), Strings.Right(DtHGlava.Rows(x)("BrRacuna"), 7).ToString.PadLeft(7, "0")}
                Dim RacuniGIDOrg As Long = CLng(String.Concat(stIDOrg))
                SQLUpdateTabele = " UPDATE H_Glava SET IDOrg=" & RacuniGIDOrg & ", Z=" & Zadnji_ZE(DtHGlava.Rows(x)("MT"), DtHGlava.Rows(x)("Kasa"), DtHGlava.Rows(x)("Godina")) + 1 & " where ID=" & DtHGlava.Rows(x)("ID")
                SQLCm.CommandText = SQLUpdateTabele
                SQLCm.ExecuteNonQuery()
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub TekstUmjestoDetaljnihStavakaNaRacunu(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Because the new column is NOT NULL with a named default, SQL Server fills existing
            ' rows with an empty string. The IF NOT EXISTS guard makes a second run do nothing.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Tekst') ALTER TABLE RacuniG ADD Tekst [nvarchar](220) NOT NULL CONSTRAINT DF_RacuniG_Tekst DEFAULT ('')"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            ' Runs only if the RacuniG statement did not throw, since both statements share one
            ' Try.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Tekst') ALTER TABLE MPRGlava ADD Tekst [nvarchar](220) NOT NULL CONSTRAINT DF_MPRGlava_Tekst DEFAULT ('')"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Zapisnik(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' The three statements share one Try, so if one throws, the statements after it do not
            ' run.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikS' AND COLUMN_NAME = 'Marza') ALTER TABLE ZapisnikS ADD Marza [numeric](18, 5) NOT NULL CONSTRAINT DF_ZapisnikS_Marza DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()

            ' A datetime default of 0 is stored by SQL Server as 1900-01-01, and existing rows
            ' receive that value.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE ZapisnikG ADD RealDatumZaklj [datetime] NOT NULL CONSTRAINT DF_ZapisnikG_RealDatumZaklj DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()

            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE ZapisnikG ADD RealDatumStorno [datetime] NOT NULL CONSTRAINT DF_ZapisnikG_RealDatumStorno DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Hak(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Existing rows get 0 (false) in the new bit column.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'DozvoljenPopustHAK') ALTER TABLE Artikli_Dodatno ADD DozvoljenPopustHAK bit NOT NULL CONSTRAINT DF_Artikli_Dodatno_DozvoljenPopustHAK DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Operatori(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Two columns are added to Operateri in order. If the first statement fails,
            ' BrBrivovik is not added either.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'PrebaciMTKasa') ALTER TABLE Operateri ADD PrebaciMTKasa bit NOT NULL CONSTRAINT DF_Operateri_PrebaciMTKasa  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()

            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'BrBrivovik') ALTER TABLE Operateri ADD BrBrivovik int NOT NULL CONSTRAINT DF_Operateri_BrBrivovik  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Skladistenje(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Existing articles receive 0 in the new int column.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Skladistenje') ALTER TABLE Artikli ADD Skladistenje int NOT NULL CONSTRAINT DF_Artikli_Skladistenje  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub MTAktivan(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' The default here is 1, unlike the other bit columns in this module, so every
            ' existing MT row gets 1.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Aktivan') ALTER TABLE MT ADD Aktivan bit NOT NULL CONSTRAINT DF_MT_Aktivan  DEFAULT ((1))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub AdresarMB_PB(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Only exact empty strings are replaced with '0'. NULL values do not match = '' and
            ' stay NULL. After one run, neither UPDATE matches any rows.
            SQLUpdateTabele = "UPDATE Adresar SET MB='0' WHERE MB=''"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            ' Runs only if the MB update succeeded.
            SQLUpdateTabele = "UPDATE Adresar SET PB='0' WHERE PB=''"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub PorukaRacun(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Existing MT rows get an empty string, within the 200-character nvarchar limit.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'PorukaRacun') ALTER TABLE MT ADD PorukaRacun nvarchar(200) NOT NULL CONSTRAINT DF_MT_PorukaRacun  DEFAULT ('')"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Artikli_dodatno_Keub(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Adds the same three columns (Keub, GrupaKeub, PodgrupaKeub) to Artikli_Dodatno,
            ' ProizvodnjaS and ProizvodnjaN, in that order. Nine guarded statements share one Try,
            ' so the first failure stops the rest of them.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Keub') ALTER TABLE Artikli_Dodatno ADD Keub bit NOT NULL CONSTRAINT DF_Artikli_Dodatno_Keub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'GrupaKeub') ALTER TABLE Artikli_Dodatno ADD GrupaKeub int NOT NULL CONSTRAINT DF_Artikli_Dodatno_GrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'PodgrupaKeub') ALTER TABLE Artikli_Dodatno ADD PodgrupaKeub int NOT NULL CONSTRAINT DF_Artikli_Dodatno_PodgrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()

            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'Keub') ALTER TABLE ProizvodnjaS ADD Keub bit NOT NULL CONSTRAINT DF_ProizvodnjaS_Keub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'GrupaKeub') ALTER TABLE ProizvodnjaS ADD GrupaKeub int NOT NULL CONSTRAINT DF_ProizvodnjaS_GrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'PodgrupaKeub') ALTER TABLE ProizvodnjaS ADD PodgrupaKeub int NOT NULL CONSTRAINT DF_ProizvodnjaS_PodgrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()

            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaN' AND COLUMN_NAME = 'Keub') ALTER TABLE ProizvodnjaN ADD Keub bit NOT NULL CONSTRAINT DF_ProizvodnjaN_Keub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaN' AND COLUMN_NAME = 'GrupaKeub') ALTER TABLE ProizvodnjaN ADD GrupaKeub int NOT NULL CONSTRAINT DF_ProizvodnjaN_GrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaN' AND COLUMN_NAME = 'PodgrupaKeub') ALTER TABLE ProizvodnjaN ADD PodgrupaKeub int NOT NULL CONSTRAINT DF_ProizvodnjaN_PodgrupaKeub  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub TSDCU_Lokacije(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' The new MT column is bigint with default 0, which fills existing location rows.
            SQLUpdateTabele = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' AND COLUMN_NAME = 'MT') ALTER TABLE TSDCU_Lokacije ADD MT bigint NOT NULL CONSTRAINT DF_TSDCU_Lokacije_MT  DEFAULT ((0))"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    Public Sub MtVPMtMP(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLUpdateTabele As String = ""

        Dim SQLCm As New SqlCommand("", myConnection)
        SQLCm.CommandTimeout = 0

        Try
            ' Drops the table only when INFORMATION_SCHEMA lists it, so repeated runs do not raise
            ' an error once it is gone.
            SQLUpdateTabele = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MtVPMtMP' ) DROP TABLE [dbo].[MtVPMtMP]"
            SQLCm.CommandText = SQLUpdateTabele
            SQLCm.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
