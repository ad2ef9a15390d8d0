' Brings the Config table of SmartOffice.mdb, found in the folder held in mSmartOfficeTalvenor, up
' to the current set of setting columns, with one procedure per column and UpdateBazeAccess
' running them in a fixed sequence. Each procedure opens its own ADODB connection and issues a
' single ALTER TABLE on Config. Only when that succeeds does it run an UPDATE with no WHERE clause
' to seed the new column in every row, then close the connection. ALTER TABLE raises when the
' column already exists, and every procedure swallows its exceptions. So rerunning the sequence
' leaves existing columns and their stored values as they are, and it can be called repeatedly.
Imports ADODB

Module modUpdateBazeAccess
    ''' <summary>
    ''' Calls every schema step in turn. Each step catches its own exceptions, so one failing step
    ''' never stops the steps after it and the caller never sees an error. A new setting is added by
    ''' writing another procedure of the same shape and appending its call to this list.
    ''' </summary>
    Public Sub UpdateBazeAccess()
        AutoKreiranjeZapisnika()
        DozvoljenUnosVPCOtpremnica()
        AutoGeneriranjeMedjuskladisniceTRG()
        PretvorbaPristigliPodaci()
        ZakljucavanjePoslovanja()
        ZalihaInvLista()
        ZapisnikMPCNC()
        KonekcijaAuth()
        TrenutnaZalihaDok()
        UvijekZapisnik()
        Lorraren()
        RT_Model()
        NeStavljajUKnjiguPopisa()
        Drzava_Access()
        KopirajMaticnePodatke()
        Konsignacija()
        PretrazivanjePoSifri()
        PretrazivanjePoIdentGrupe()
        IdentGrupe()
        DirektnaKomunikacija()
        Iban()
        Swift()
        MSRPrefix()
        MSRSufix()
        MSRPrefix2()
        MSRSufix2()
        MSRPrefix3()
        MSRSufix3()
        ZbrojiKolicinuNaDokumentima()
        ' Here a column is dropped rather than added. The two NedozvoljenOdlazakUMinus variants
        ' called last take their seed from a registry value instead of a constant.
        BrisiOdlazakUMinus()
        NedozvoljenOdlazakUMinus()
        RFIDCitac()
        PitajZaPotvrduCjenika()
        IspisiNazivFirmeNaA4()
        IspisNaMemorandum()
        VisinaMemoranduma()
        VisinaMemorandumaFooter()
        LogoDokPlusTekst()
        UnosBrutoCijeneUGOPrimka()
        FinStanjeNaSklKartici()
        NedozvoljenOdlazakUMinusUGO()
        NedozvoljenOdlazakUMinusTRG()

    End Sub

    ''' <summary>
    ''' Adds FinStanjeNaSklKartici as an integer flag and sets it to 0 in every Config row. If the
    ''' column already exists, the ALTER raises, the catch exits, and the UPDATE is skipped, so a
    ''' value saved later is never reset by a rerun.
    ''' </summary>
    Sub FinStanjeNaSklKartici()
        Try
            ' Each procedure opens a fresh connection, which keeps the step independent of the
            ' others at the cost of one open and close of the .mdb per setting.
            Dim cn As New ADODB.Connection
            ' The Jet 4.0 OLE DB provider is 32-bit only, so this open succeeds only when the
            ' process runs as x86. The file is SmartOffice.mdb inside the mSmartOfficeTalvenor folder.
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            ' The NOT NULL column has to exist before it can be filled, so the UPDATE must follow
            ' this ALTER and run only after it succeeds.
            cn.Execute("ALTER TABLE [Config] ADD COLUMN FinStanjeNaSklKartici int NOT NULL")
            ' There is no WHERE clause, so every Config row gets 0 whether the table holds one row
            ' or several. On an empty table the statement changes nothing.
            cn.Execute("Update Config SET FinStanjeNaSklKartici = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Adds UnosBrutoCijeneUGOPrimka in the same add-then-seed pattern, starting at 0 for all rows.
    ''' </summary>
    Sub UnosBrutoCijeneUGOPrimka()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN UnosBrutoCijeneUGOPrimka int NOT NULL")
            cn.Execute("Update Config SET UnosBrutoCijeneUGOPrimka = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Seeds 1 rather than 0, so on a freshly upgraded database this option starts switched on in
    ''' every Config row.
    ''' </summary>
    Sub IspisiNazivFirmeNaA4()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN IspisiNazivFirmeNaA4 int NOT NULL")
            cn.Execute("Update Config SET IspisiNazivFirmeNaA4 = 1")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds IspisNaMemorandum with a starting value of 0. As with the rest, the seed is written
    ''' only at the moment the column is created.
    ''' </summary>
    Sub IspisNaMemorandum()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN IspisNaMemorandum int NOT NULL")
            cn.Execute("Update Config SET IspisNaMemorandum = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' VisinaMemoranduma is the only setting seeded with 2. Like the others, it is written once,
    ''' when the column is first added.
    ''' </summary>
    Sub VisinaMemoranduma()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN VisinaMemoranduma int NOT NULL")
            cn.Execute("Update Config SET VisinaMemoranduma = 2")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds VisinaMemorandumaFooter with 0 for all rows, independently of VisinaMemoranduma above
    ''' it.
    ''' </summary>
    Sub VisinaMemorandumaFooter()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN VisinaMemorandumaFooter int NOT NULL")
            cn.Execute("Update Config SET VisinaMemorandumaFooter = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds LogoDokPlusTekst as an integer column starting at 0.
    ''' </summary>
    Sub LogoDokPlusTekst()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN LogoDokPlusTekst int NOT NULL")
            cn.Execute("Update Config SET LogoDokPlusTekst = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Like IspisiNazivFirmeNaA4, this flag is seeded with 1, so it starts switched on after the
    ''' upgrade.
    ''' </summary>
    Sub PitajZaPotvrduCjenika()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN PitajZaPotvrduCjenika int NOT NULL")
            cn.Execute("Update Config SET PitajZaPotvrduCjenika = 1")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Adds NedozvoljenOdlazakUMinus with a constant 0. The UGO and TRG variants below seed from
    ''' the registry instead.
    ''' </summary>
    Sub NedozvoljenOdlazakUMinus()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN NedozvoljenOdlazakUMinus int NOT NULL")
            cn.Execute("Update Config SET NedozvoljenOdlazakUMinus = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The seed comes from the per-user VB registry setting in section OM, key
    ''' NedozvoljenOdlazakUminus. The string "0" is used when that key is absent, so a user without
    ''' the setting gets 0.
    ''' </summary>
    Sub NedozvoljenOdlazakUMinusUGO()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN NedozvoljenOdlazakUMinusUGO int NOT NULL")
            ' Val reads the leading number of the string and CInt rounds it to Integer. For
            ' example, "1" gives 1, "" or "abc" gives 0, "2.5" gives 2 and "3.5" gives 4, because
            ' CInt rounds halves to even. A number outside Integer range makes CInt throw after
            ' the ALTER has already succeeded, so the column is left without this seed and later
            ' runs skip it.
            cn.Execute("Update Config SET NedozvoljenOdlazakUMinusUGO = " & CInt(Val(GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0"))))
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same registry key as the UGO variant, so both columns start with the same value.
    ''' </summary>
    Sub NedozvoljenOdlazakUMinusTRG()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN NedozvoljenOdlazakUMinusTRG int NOT NULL")
            ' The conversion follows the same Val and CInt steps as in the UGO variant. Any change
            ' to the key or its parsing should be made in both places to keep the two columns in
            ' step.
            cn.Execute("Update Config SET NedozvoljenOdlazakUMinusTRG = " & CInt(Val(GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0"))))
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds RFIDCitac as an integer flag starting at 0.
    ''' </summary>
    Sub RFIDCitac()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN RFIDCitac int NOT NULL")
            cn.Execute("Update Config SET RFIDCitac = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Drops OdlazakUMinus from Config, discarding the values stored in it. Once the column is
    ''' gone, the DROP raises on every later run and the catch ignores it.
    ''' </summary>
    Sub BrisiOdlazakUMinus()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] DROP COLUMN OdlazakUMinus")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds ZbrojiKolicinuNaDokumentima as an integer flag starting at 0.
    ''' </summary>
    Sub ZbrojiKolicinuNaDokumentima()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN ZbrojiKolicinuNaDokumentima int NOT NULL")
            cn.Execute("Update Config SET ZbrojiKolicinuNaDokumentima = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The MSR prefix and suffix settings are text columns, not integers. Each is seeded with an
    ''' empty string, so existing rows hold a non-null value in the NOT NULL column.
    ''' </summary>
    Sub MSRPrefix3()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRPrefix3 text NOT NULL")
            cn.Execute("Update Config SET MSRPrefix3 = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Third suffix column, text, seeded empty in every row.
    ''' </summary>
    Sub MSRSufix3()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRSufix3 text NOT NULL")
            cn.Execute("Update Config SET MSRSufix3 = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Second prefix column, added and seeded like the third.
    ''' </summary>
    Sub MSRPrefix2()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRPrefix2 text NOT NULL")
            cn.Execute("Update Config SET MSRPrefix2 = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Second suffix column. Each prefix and suffix column is added on its own, so one of them
    ''' failing does not block the others.
    ''' </summary>
    Sub MSRSufix2()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRSufix2 text NOT NULL")
            cn.Execute("Update Config SET MSRSufix2 = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' First prefix column. UpdateBazeAccess calls the unnumbered pair before the numbered ones,
    ''' but none of them depends on another.
    ''' </summary>
    Sub MSRPrefix()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRPrefix text NOT NULL")
            cn.Execute("Update Config SET MSRPrefix = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' First suffix column, text, seeded empty.
    ''' </summary>
    Sub MSRSufix()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN MSRSufix text NOT NULL")
            cn.Execute("Update Config SET MSRSufix = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds Iban as a text column with an empty string in every row.
    ''' </summary>
    Sub Iban()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN Iban text NOT NULL")
            cn.Execute("Update Config SET Iban = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds Swift as a text column, seeded empty like Iban.
    ''' </summary>
    Sub Swift()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN Swift text NOT NULL")
            cn.Execute("Update Config SET Swift = ''")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds DirektnaKomunikacija as an integer flag starting at 0.
    ''' </summary>
    Sub DirektnaKomunikacija()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN DirektnaKomunikacija int NOT NULL")
            cn.Execute("Update Config SET DirektnaKomunikacija = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds IdentGrupe as an integer column starting at 0.
    ''' </summary>
    Sub IdentGrupe()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN IdentGrupe int NOT NULL")
            cn.Execute("Update Config SET IdentGrupe = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Adds PretrazivanjePoIdentGrupe as an integer flag starting at 0.
    ''' </summary>
    Sub PretrazivanjePoIdentGrupe()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN PretrazivanjePoIdentGrupe int NOT NULL")
            cn.Execute("Update Config SET PretrazivanjePoIdentGrupe = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds PretrazivanjePoSifri as an integer flag starting at 0.
    ''' </summary>
    Sub PretrazivanjePoSifri()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN PretrazivanjePoSifri int NOT NULL")
            cn.Execute("Update Config SET PretrazivanjePoSifri = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds Konsignacija as an integer flag starting at 0.
    ''' </summary>
    Sub Konsignacija()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN Konsignacija int NOT NULL")
            cn.Execute("Update Config SET Konsignacija = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds KopirajMaticnePodatke as an integer flag starting at 0.
    ''' </summary>
    Sub KopirajMaticnePodatke()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN KopirajMaticnePodatke int NOT NULL")
            cn.Execute("Update Config SET KopirajMaticnePodatke = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The procedure name differs from the column it creates. The column is called Drzava, so code
    ''' that reads this setting must use that name.
    ''' </summary>
    Sub Drzava_Access()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN Drzava int NOT NULL")
            cn.Execute("Update Config SET Drzava = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds NeStavljajUKnjiguPopisa as an integer flag starting at 0.
    ''' </summary>
    Sub NeStavljajUKnjiguPopisa()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN NeStavljajUKnjiguPopisa int NOT NULL")
            cn.Execute("Update Config SET NeStavljajUKnjiguPopisa = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The column created is RTModel, without the underscore in the procedure name.
    ''' </summary>
    Sub RT_Model()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN RTModel int NOT NULL")
            cn.Execute("Update Config SET RTModel = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Adds Lorraren as an integer column starting at 0.
    ''' </summary>
    Sub Lorraren()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN Lorraren int NOT NULL")
            cn.Execute("Update Config SET Lorraren = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds UvijekZapisnik as an integer flag starting at 0.
    ''' </summary>
    Sub UvijekZapisnik()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN UvijekZapisnik int NOT NULL")
            cn.Execute("Update Config SET UvijekZapisnik = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds TrenutnaZalihaDok as an integer flag starting at 0.
    ''' </summary>
    Sub TrenutnaZalihaDok()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN TrenutnaZalihaDok int NOT NULL")
            cn.Execute("Update Config SET TrenutnaZalihaDok = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds KonekcijaAuth as an integer column starting at 0.
    ''' </summary>
    Sub KonekcijaAuth()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN KonekcijaAuth int NOT NULL")
            cn.Execute("Update Config SET KonekcijaAuth = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds ZalihaInvLista as an integer flag starting at 0.
    ''' </summary>
    Sub ZalihaInvLista()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN ZalihaInvLista int NOT NULL")
            cn.Execute("Update Config SET ZalihaInvLista = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds ZapisnikMPCNC as an integer flag starting at 0.
    ''' </summary>
    Sub ZapisnikMPCNC()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN ZapisnikMPCNC int NOT NULL")
            cn.Execute("Update Config SET ZapisnikMPCNC = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds ZakljucavanjePoslovanja as an integer column starting at 0.
    ''' </summary>
    Sub ZakljucavanjePoslovanja()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN ZakljucavanjePoslovanja int NOT NULL")
            cn.Execute("Update Config SET ZakljucavanjePoslovanja = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds PretvorbaPristigliPodaci as an integer flag starting at 0.
    ''' </summary>
    Sub PretvorbaPristigliPodaci()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN PretvorbaPristigliPodaci int NOT NULL")
            cn.Execute("Update Config SET PretvorbaPristigliPodaci = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Called first by UpdateBazeAccess. It seeds 1, so this flag starts switched on in every
    ''' Config row of an upgraded database.
    ''' </summary>
    Sub AutoKreiranjeZapisnika()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN AutoKreiranjeZapisnika int NOT NULL")
            cn.Execute("Update Config SET AutoKreiranjeZapisnika = 1")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds AutoGeneriranjeMedjuskladisniceTRG as an integer flag starting at 0.
    ''' </summary>
    Sub AutoGeneriranjeMedjuskladisniceTRG()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN AutoGeneriranjeMedjuskladisniceTRG int NOT NULL")
            cn.Execute("Update Config SET AutoGeneriranjeMedjuskladisniceTRG = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Adds DozvoljenUnosVPCOtpremnica as an integer flag starting at 0. Like every step here, it
    ''' does nothing on a database that already has the column.
    ''' </summary>
    Sub DozvoljenUnosVPCOtpremnica()
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            cn.Execute("ALTER TABLE [Config] ADD COLUMN DozvoljenUnosVPCOtpremnica int NOT NULL")
            cn.Execute("Update Config SET DozvoljenUnosVPCOtpremnica = 0")
            cn.Close()
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


End Module
