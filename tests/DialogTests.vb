' Each test calls a dialog's public method directly and then checks the database with Popis, not
' the form. Baza runs the given DDL and inserts in order and installs the connection and user name
' as program globals, and the forms use those for their own queries. Finder tests must call
' Odgovori before the finder method, because that method returns only after its dialog closes.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports SmartOffice
Imports Xunit

''' <summary>
''' The small dialogs whose result feeds a rule: the copies (article conversions, operator rights,
''' quick keys), the fiscal day opened and closed, and the return formats the finders' callers
''' split. Each test runs on a fresh catalog of the SQL Server stand-in holding only the tables
''' the dialog reads and writes; a finder is answered from its Shown event as a user would.
''' </summary>
<RestoresProgramGlobals>
Public Class DialogTests

    ''' <summary>
    ''' Returns an open connection that the caller's Using closes. The statements run in the order
    ''' given, so each CREATE must come before the INSERT into its table.
    ''' </summary>
    Private Shared Function Baza(ParamArray ddl() As String) As SqlConnection
        ' The program opens its own connections from myConnection.ConnectionString
        ' (SelectResultThread), so the password has to stay in it.
        Dim cn As New SqlConnection(TestDatabase.Start() & ";Persist Security Info=True")
        cn.Open()
        For Each naredba In ddl
            Izvrsi(cn, naredba)
        Next
        ' The forms under test read these globals, so each test needs this assignment to reach its
        ' catalog; the user name "tester" shows up in the UserOtvaranja and UserZatvaranja checks.
        modSmartOffice.myConnection = cn
        modSmartOffice.gUserName = "tester"
        Return cn
    End Function

    Private Shared Sub Izvrsi(cn As SqlConnection, sql As String)
        Using cmd As New SqlCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Flattens a query into one string: columns are joined by commas and rows by semicolons. The
    ''' rows (2,10,100) and (2,11,101) give "2,10,100;2,11,101". A bit column gives True or False,
    ''' and a NULL gives an empty field.
    ''' </summary>
    Private Shared Function Popis(cn As SqlConnection, sql As String) As String
        Dim dt As New DataTable()
        Using cmd As New SqlCommand(sql, cn)
            dt.Load(cmd.ExecuteReader())
        End Using
        Return String.Join(";", dt.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) Convert.ToString(v)))))
    End Function

    ''' <summary>Once the finder is on screen, ticks the rows whose ID is listed and presses the button.</summary>
    Private Shared Sub Odgovori(frm As Form, dgv As DataGridView, gumb As Button, ParamArray ids() As Long)
        ' The handler is attached before the finder is called and runs once the dialog appears. It
        ' matches rows by the value of their ID cell as a Long and ticks the Odabir column before
        ' it clicks the button.
        AddHandler frm.Shown, Sub(s, e)
                                  For Each r As DataGridViewRow In dgv.Rows
                                      If ids.Contains(CLng(r.Cells("ID").Value)) Then r.Cells("Odabir").Value = True
                                  Next
                                  gumb.PerformClick()
                              End Sub
    End Sub

    Private Const MT_DDL As String = "CREATE TABLE MT (MT bigint NOT NULL, NazivMT nvarchar(255) NOT NULL DEFAULT '', Aktivan bit NOT NULL DEFAULT 0, Centrala bit NOT NULL DEFAULT 0)"

    <Fact>
    Public Sub KopiranjePretvorbeZamjenjujePretvorbeCiljnogMT()
        Using cn = Baza(MT_DDL, "CREATE TABLE Artikli_Pretvorba (MT int NOT NULL, IDArtiklaUlaz bigint NOT NULL, IDArtikla bigint NOT NULL DEFAULT 0)",
                        "INSERT INTO Artikli_Pretvorba (MT, IDArtikla, IDArtiklaUlaz) VALUES (1, 10, 100), (1, 11, 101), (2, 99, 999)")
            Using frm As New frmKopiranjeArtikliPretvorba
                ' Copies from MT 1 to MT 2. The old row of MT 2 (99, 999) must be gone, not
                ' merged, and the rows of MT 1 must stay as they were.
                frm.KopirajPretvorbu(1, 2)
            End Using
            Assert.Equal("2,10,100;2,11,101", Popis(cn, "SELECT MT, IDArtikla, IDArtiklaUlaz FROM Artikli_Pretvorba WHERE MT=2 ORDER BY IDArtiklaUlaz"))
            Assert.Equal("1,10,100;1,11,101", Popis(cn, "SELECT MT, IDArtikla, IDArtiklaUlaz FROM Artikli_Pretvorba WHERE MT=1 ORDER BY IDArtiklaUlaz"))
        End Using
    End Sub

    <Fact>
    Public Sub KopiranjePretvorbeNaSvaMjestaIdeNaSvakoDrugoAktivnoMT()
        Using cn = Baza(MT_DDL, "INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (1, 'A', 1), (2, 'B', 1), (3, 'C', 0)",
                        "CREATE TABLE Artikli_Pretvorba (MT int NOT NULL, IDArtiklaUlaz bigint NOT NULL, IDArtikla bigint NOT NULL DEFAULT 0)",
                        "INSERT INTO Artikli_Pretvorba (MT, IDArtikla, IDArtiklaUlaz) VALUES (1, 10, 100)")
            Using frm As New frmKopiranjeArtikliPretvorba
                ' A target of 0 means every other active MT. MT 2 gets the row, MT 3 gets nothing
                ' because its Aktivan is 0, and MT 1 is not copied onto itself, so exactly two
                ' rows remain.
                frm.KopirajPretvorbu(1, 0)
            End Using
            Assert.Equal("1,10,100;2,10,100", Popis(cn, "SELECT MT, IDArtikla, IDArtiklaUlaz FROM Artikli_Pretvorba ORDER BY MT"))
        End Using
    End Sub

    <Fact>
    Public Sub KopiranjeOpcijaDajeOznacenimOperaterimaTocnoOpcijeIzvora()
        Using cn = Baza("CREATE TABLE OperateriOpcije (IDOper bigint NOT NULL DEFAULT 0, IDOpcijeOper int NOT NULL DEFAULT 0)",
                        "INSERT INTO OperateriOpcije (IDOper, IDOpcijeOper) VALUES (1, 5), (1, 6), (2, 7), (4, 8)")
            Using frm As New frmKopiranjeOpcijaOperatera
                ' Operator 2's own option 7 is replaced by 5 and 6. Operator 3 had no options and
                ' now gets 5 and 6. Operator 4 is not in the list and keeps 8.
                frm.KopirajOpcije(1, {2, 3})
            End Using
            Assert.Equal("1,5;1,6;2,5;2,6;3,5;3,6;4,8", Popis(cn, "SELECT IDOper, IDOpcijeOper FROM OperateriOpcije ORDER BY IDOper, IDOpcijeOper"))
        End Using
    End Sub

    Private Const FAVORITI_DDL As String = "CREATE TABLE Favoriti (MT bigint NOT NULL DEFAULT 0, Kasa int NOT NULL DEFAULT 0, Mali int NOT NULL DEFAULT 0, Layer int NOT NULL DEFAULT 0, Pozicija int NOT NULL DEFAULT 0, IDArtikla bigint NOT NULL DEFAULT 0, Boja int NOT NULL DEFAULT 0, Tekst nvarchar(220) NOT NULL DEFAULT '', boja_teksta int NOT NULL DEFAULT 0, SlikaDA bit NOT NULL DEFAULT 0, Slika image NULL)"

    <Fact>
    Public Sub KopiranjeBrzihTipkiZamjenjujeTipkeOznacenihKasa()
        Using cn = Baza(FAVORITI_DDL,
                        "INSERT INTO Favoriti (MT, Kasa, Mali, Layer, Pozicija, IDArtikla, Boja, Tekst, boja_teksta) VALUES (1, 1, 1, 0, 0, 10, 255, 'Kava', 7), (1, 1, 1, 1, 4, 11, 0, 'Sok', 0), (2, 1, 1, 0, 0, 99, 0, 'Staro', 0), (2, 3, 1, 0, 0, 98, 0, 'Ostaje', 0)")
            Dim broj As Integer
            Using frm As New frmBrzeTipkeKopiraj
                ' The source is MT 1, till 1, and the targets are tills 1 and 2 of MT 2. Till 1
                ' loses "Staro" and both tills receive the two keys with their colour and text.
                ' Till 3 was not chosen and keeps "Ostaje".
                broj = frm.KopirajBrzeTipke(1, 1, 2, {1, 2})
            End Using
            Assert.Equal(2, broj)
            Assert.Equal("1,0,0,10,255,Kava,7;1,1,4,11,0,Sok,0;2,0,0,10,255,Kava,7;2,1,4,11,0,Sok,0;3,0,0,98,0,Ostaje,0",
                         Popis(cn, "SELECT Kasa, Layer, Pozicija, IDArtikla, Boja, Tekst, boja_teksta FROM Favoriti WHERE MT=2 ORDER BY Kasa, Layer"))
        End Using
    End Sub

    <Fact>
    Public Sub KopiranjeBrzihTipkiBezTipkiIzvoraNeBriseCilj()
        Using cn = Baza(FAVORITI_DDL, "INSERT INTO Favoriti (MT, Kasa, IDArtikla, Tekst) VALUES (2, 1, 99, 'Staro')")
            Using frm As New frmBrzeTipkeKopiraj
                ' With no keys at the source, the call returns 0 and the existing key 99 of the
                ' target survives, so the target is cleared only when there is something to copy.
                Assert.Equal(0, frm.KopirajBrzeTipke(1, 1, 2, {1}))
            End Using
            Assert.Equal("99", Popis(cn, "SELECT IDArtikla FROM Favoriti WHERE MT=2 AND Kasa=1"))
        End Using
    End Sub

    <Fact>
    Public Sub OtvaranjeIZatvaranjeFiskalnogDana()
        Using cn = Baza(MT_DDL, "CREATE TABLE Z (Z int NOT NULL DEFAULT 0, MT int NOT NULL DEFAULT 0, Datum datetime NULL, DatumOtvaranja datetime NULL, DatumZatvaranja datetime NULL, Otvoreno bit NOT NULL DEFAULT 0, UserOtvaranja nvarchar(255) NOT NULL DEFAULT '', UserZatvaranja nvarchar(255) NOT NULL DEFAULT '', Godina int NOT NULL DEFAULT 0)",
                        "INSERT INTO Z (Z, MT, Datum, Otvoreno, Godina) VALUES (7, 2, '2026-01-05', 0, 2026)")
            Using otv As New frmOtvaranjeDana, zat As New frmZatvaranjeDana
                ' MT 1 has no earlier row, so its first day takes Z 1. Godina comes from the date
                ' (2026), and the opening user is the global user name.
                Assert.True(otv.OtvoriDan(1, #3/2/2026#))
                Assert.Equal("1,True,2026,tester", Popis(cn, "SELECT Z, Otvoreno, Godina, UserOtvaranja FROM Z WHERE MT=1"))
                ' The date is parsed back and compared as a date, because the text that Popis
                ' produces for a datetime depends on the current culture.
                Assert.Equal(#3/2/2026#, CDate(Popis(cn, "SELECT Datum FROM Z WHERE MT=1")))
                ' A second open day for the same MT is refused.
                Assert.False(otv.OtvoriDan(1, #3/3/2026#))

                ' Closing clears Otvoreno and records the closing user. A second close then finds
                ' no open day for MT 1 and returns False.
                Assert.True(zat.ZatvoriDan(1))
                Assert.Equal("1,False,tester", Popis(cn, "SELECT Z, Otvoreno, UserZatvaranja FROM Z WHERE MT=1"))
                Assert.False(zat.ZatvoriDan(1))

                ' The next day of an MT takes its own next number.
                Assert.True(otv.OtvoriDan(1, #3/3/2026#))
                Assert.True(otv.OtvoriDan(2, #3/3/2026#))
                ' Numbering runs separately for each MT. MT 1 goes from 1 to 2, while MT 2, whose
                ' last day was 7, gets 8.
                Assert.Equal("1,2,True,2026;2,8,True,2026", Popis(cn, "SELECT MT, Z, Otvoreno, Godina FROM Z WHERE Otvoreno=1 ORDER BY MT"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindOperVracaOznaceneOperatereMTOdvojeneZarezom()
        Using cn = Baza("CREATE TABLE Operateri (ID int NOT NULL, ImeOperatera nvarchar(255) NOT NULL DEFAULT '')",
                        "CREATE TABLE MTOper (MT bigint NOT NULL DEFAULT 0, IDOper bigint NOT NULL DEFAULT 0)",
                        "INSERT INTO Operateri (ID, ImeOperatera) VALUES (3, 'Ana'), (7, 'Bruno'), (9, 'Cvita'), (4, 'Drugi')",
                        "INSERT INTO MTOper (MT, IDOper) VALUES (5, 3), (5, 7), (5, 9), (6, 4)")
            Using frm As New frmFindOper
                Odgovori(frm, frm.dgv, frm.btnOdaberi, 3, 7)
                ' The grid lists only the operators of MT 5 (3, 7, 9), not operator 4 of MT 6, and
                ' the two ticked IDs come back in the order "3,7".
                Assert.Equal("3,7", frm.FindOper(5))
                Assert.Equal(3, frm.dgv.Rows.Count)
            End Using
        End Using
    End Sub

    Private Const OTPREMNICE_DDL As String = "CREATE TABLE OtpremnicaG (ID bigint NOT NULL, MT bigint NOT NULL DEFAULT 0, Godina int NOT NULL DEFAULT 0, Broj bigint NOT NULL DEFAULT 0, Datum datetime NULL, PartnerID bigint NOT NULL DEFAULT 0, Napomena nvarchar(255) NOT NULL DEFAULT '', Zakljuceno bit NOT NULL DEFAULT 0, Storno bit NOT NULL DEFAULT 0, VPRID bigint NOT NULL DEFAULT 0, BrojFakture bigint NOT NULL DEFAULT 0, Auto bit NOT NULL DEFAULT 0)"

    <Fact>
    Public Sub FindOtpremniceNudiNefakturiraneOtpremnicePartnera()
        Using cn = Baza(OTPREMNICE_DDL,
                        "INSERT INTO OtpremnicaG (ID, MT, Godina, Broj, Datum, PartnerID, Zakljuceno, Storno, VPRID) VALUES " &
                        "(1, 1, 2026, 1, '2026-02-01', 8, 1, 0, 0), (2, 1, 2026, 2, '2026-02-02', 8, 1, 0, 44), (3, 1, 2026, 3, '2026-02-03', 8, 1, 0, 0), (4, 1, 2026, 4, '2026-02-04', 9, 1, 0, 0), (5, 1, 2026, 5, '2026-02-05', 8, 0, 0, 0)")
            Using frm As New frmFindOtpremnica
                Odgovori(frm, frm.dgv, frm.btnOdaberi, 1, 3)
                ' Of partner 8's notes, note 2 has a VPRID, note 5 is not closed and note 4
                ' belongs to partner 9. Only notes 1 and 3 are offered, and both are ticked.
                Assert.Equal("1,3", frm.FindOtpremnice(1, 8))
                Assert.Equal(2, frm.dgv.Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindOtpremniceOdustajanjeVracaNulu()
        Using cn = Baza(OTPREMNICE_DDL, "INSERT INTO OtpremnicaG (ID, MT, Godina, Broj, Datum, PartnerID, Zakljuceno) VALUES (1, 1, 2026, 1, '2026-02-01', 8, 1)")
            Using frm As New frmFindOtpremnica
                Odgovori(frm, frm.dgv, frm.btnOdustani, 1)
                ' Cancelling returns the string "0", not an empty string, even though a row was
                ' ticked.
                Assert.Equal("0", frm.FindOtpremnice(1, 8))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindPonudaVracaOznaceneZakljucenePonudePartnera()
        Using cn = Baza(MT_DDL, "CREATE TABLE PonudaG (ID bigint NOT NULL, MT bigint NOT NULL DEFAULT 0, Godina int NOT NULL DEFAULT 0, Broj bigint NOT NULL DEFAULT 0, Datum datetime NULL, PartnerID bigint NOT NULL DEFAULT 0, Zakljuceno bit NOT NULL DEFAULT 0, Storno bit NOT NULL DEFAULT 0, Napomena nvarchar(255) NOT NULL DEFAULT '')",
                        "INSERT INTO PonudaG (ID, MT, Godina, Broj, Datum, PartnerID, Zakljuceno, Storno) VALUES (11, 1, 2026, 1, '2026-01-10', 8, 1, 0), (12, 1, 2026, 2, '2026-01-11', 8, 1, 1), (13, 1, 2026, 3, '2026-01-12', 8, 1, 0), (14, 1, 2026, 4, '2026-01-13', 9, 1, 0)")
            Using frm As New frm_find_ponuda
                Odgovori(frm, frm.dgv, frm.btnOdaberi, 11, 13)
                ' The returned IDs are sorted before the comparison, so the test does not depend
                ' on the order in which FindPonuda joins them. Offer 12 is cancelled and offer 14
                ' belongs to partner 9, so only 11 and 13 are listed.
                Dim ponude = Split(frm.FindPonuda(8), ",")
                Array.Sort(ponude)
                Assert.Equal({"11", "13"}, ponude)
                Assert.Equal(2, frm.dgv.Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindInventureSankVracaNeucitaneInventureSanka()
        Using cn = Baza("CREATE TABLE Brivovik (MT bigint NOT NULL DEFAULT 0, BrBrivovik int NOT NULL DEFAULT 0, NazivBrivovik nvarchar(255) NOT NULL DEFAULT '')",
                        "CREATE TABLE InventuraSankSBrivovikG (ID bigint NOT NULL, MT int NOT NULL, BrBrivovik int NOT NULL, Sank int NOT NULL, Broj int NOT NULL, Godina int NOT NULL, Napomena nvarchar(255) NOT NULL DEFAULT '', DatumOperatera datetime NULL, SmartCommStatus int NOT NULL DEFAULT 0)",
                        "INSERT INTO Brivovik (MT, BrBrivovik, NazivBrivovik) VALUES (1, 1, 'Šank')",
                        "INSERT INTO InventuraSankSBrivovikG (ID, MT, BrBrivovik, Sank, Broj, Godina, DatumOperatera, SmartCommStatus) VALUES (21, 1, 1, 2, 1, 2026, '2026-03-01', 1), (22, 1, 1, 2, 2, 2026, '2026-03-02', 2), (23, 1, 1, 3, 3, 2026, '2026-03-03', 1), (24, 1, 1, 2, 4, 2026, '2026-03-04', 1)")
            Using frm As New frmUcitajInventuruSankSBrivovik
                Odgovori(frm, frm.dgv, frm.btnOdaberi, 21, 24)
                ' For MT 1, bar 2, rows 21 and 24 qualify. Row 22 is left out because its
                ' SmartCommStatus is 2, and row 23 belongs to bar 3.
                Assert.Equal("21,24", frm.FindInventureSank(1, 2))
                Assert.Equal(2, frm.dgv.Rows.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FindOdDoVracaRedSaStupcimaOdIDo()
        Using frm As New frm_find_od_do
            AddHandler frm.Shown, Sub(s, e)
                                      frm.dtpDatumOd.Value = #2/3/2026 10:30:00 AM#
                                      frm.btnOdaberi.PerformClick()
                                  End Sub
            ' The user moves the start to 10:30 on 2/3/2026. The returned "od" holds the bare date
            ' without the time, and "do" keeps the end date that was passed in.
            Dim dt As DataTable = frm.find_od_do(#1/1/2026#, #4/30/2026#)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(#2/3/2026#, CDate(dt.Rows(0)("od")))
            Assert.Equal(#4/30/2026#, CDate(dt.Rows(0)("do")))
        End Using
    End Sub

    <Fact>
    Public Sub FindOdDoOdustajanjeVracaNothing()
        Using frm As New frm_find_od_do
            AddHandler frm.Shown, Sub(s, e) frm.btnOdustani.PerformClick()
            ' Cancelling returns Nothing instead of a table with no rows.
            Assert.Null(frm.find_od_do(#1/1/2026#, #4/30/2026#))
        End Using
    End Sub

    <Fact>
    Public Sub TekstNaFakturiVracaTekstIKolicinuOdvojeneZnakom()
        Using frm As New frmTekstNaFakturi
            AddHandler frm.Shown, Sub(s, e)
                                      frm.txtTekst.Text = "Catering"
                                      frm.nudKolicina.Value = 3
                                      frm.btnSpremi.PerformClick()
                                  End Sub
            ' The typed text replaces the suggested one and is joined to the quantity by "¤", so
            ' "Catering" and 3 give "Catering¤3".
            Assert.Equal("Catering¤3", frm.FTekstNaFakturi("Konzumacija jela i pića", 1))
        End Using
    End Sub

    ''' <summary>Ulazni PDV: Delete removes the highlighted rate, and the grid and the returned table keep the refund fee.</summary>
    <Fact>
    Public Sub UlazniPDVBriseOznacenuStopu()
        Using cn = Baza("CREATE TABLE PrimkePretPorez (ID bigint NOT NULL, Stopa numeric(18, 2) NOT NULL, Osnovica numeric(18, 2) NOT NULL, Porez numeric(18, 2) NOT NULL)",
                        "CREATE TABLE PrimkeG (ID bigint NOT NULL, DatumDospijecaRacuna datetime NOT NULL DEFAULT 0)",
                        "CREATE TABLE Adresar (ID bigint NOT NULL, Odgoda int NOT NULL DEFAULT 0)",
                        "INSERT INTO PrimkeG (ID, DatumDospijecaRacuna) VALUES (5, '2026-04-30')",
                        "INSERT INTO PrimkePretPorez (ID, Stopa, Osnovica, Porez) VALUES (5, -1, 0.5, 0), (5, 13, 100, 13), (5, 25, 100, 25)")
            Dim dt As DataTable
            Using frm As New frmUlazniPDV
                AddHandler frm.Shown, Sub(s, e)
                                          ' Row 1 holds the 13 rate, which sits between -1 and 25.
                                          ' OnKeyDown is protected, so reflection is the only way
                                          ' to send the grid a real Delete key.
                                          frm.DataGridView1.CurrentCell = frm.DataGridView1.Rows(1).Cells("Stopa")
                                          GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm.DataGridView1, {New KeyEventArgs(Keys.Delete)})
                                          frm.btnSpremi.PerformClick()
                                      End Sub
                dt = frm.UlazniPDV(1, 5, 125.5, #4/1/2026#, 0)
            End Using
            ' The CAST gives whole numbers such as 25 instead of the numeric(18, 2) text 25.00.
            ' The -1 row must survive in both the table and the returned DataTable.
            Assert.Equal("-1;25", Popis(cn, "SELECT CAST(Stopa AS int) FROM PrimkePretPorez WHERE ID=5 ORDER BY Stopa"))
            Assert.Equal({-1D, 25D}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("Stopa"))).ToArray())
        End Using
    End Sub

End Class
