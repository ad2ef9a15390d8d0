' Keeps a SQL Server database's report tables and a few document columns in the shape the program
' expects, by running fixed T-SQL statements through one reusable SqlCommand per method.
' KreiranjePregleda creates the report catalogue table Pregledi and the group tables
' PreglediGrupe, PreglediOper and PreglediGrupePregledi. Pregledi then empties the catalogue and
' refills it with a fixed list of ID, display name and form name rows, so the catalogue table must
' already exist when it runs. DatumOdjaveProdaje and SmartCommStatus_2 add missing columns to
' existing document tables and leave them alone when present. Every method sends its statements
' over the given connection inside the module's mTransaction and discards any exception, so a
' failed statement ends that method's remaining statements without telling the caller.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Module modUpdateBaze

    ''' <summary>
    ''' Rebuilds the report catalogue from the literal rows below, so after a successful run the
    ''' table holds exactly IDs 1 to 88. The connection must already be open, because SqlCommand
    ''' does not open it. If the caller passes Nothing, the first ExecuteNonQuery throws, the Catch
    ''' discards the error, and the method does nothing.
    ''' </summary>
    Public Sub Pregledi(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        ' One command object is reused for every statement, and only CommandText changes between
        ' calls. Passing mTransaction ties each statement to the caller's transaction, so whether
        ' the truncate and inserts persist depends on how the caller ends that transaction.
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 lets each statement run with no time limit instead of the SqlCommand
        ' default of 30 seconds.
        myCommand.CommandTimeout = 0

        ' All statements share this one Try. The first one that fails skips every later insert,
        ' and the exception is dropped. For example, if the insert for ID 30 fails, IDs 1 to 29
        ' stay in the table and IDs 30 to 88 are never written.
        Try

            ' The table is emptied first because every row below carries a fixed ID and ID is the
            ' clustered primary key. Without the truncate, a second run would hit a duplicate key
            ' on ID 1, jump to the Catch and insert nothing new. Because the same constants are
            ' written on every run, a given ID always maps to the same row.
            sSQL = "TRUNCATE TABLE Pregledi"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' Each row pairs a display name (Naziv) with the name of the form that shows the
            ' report (NazivForme). Both columns are nvarchar(200), so a longer literal would raise
            ' a truncation error and end the run at that row. A name containing a single quote has
            ' to be written with the quote doubled inside this SQL string.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (1,'Knjiga popisa','frmKnjigaPopisa')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The literals have no N prefix, so they are varchar text converted through the
            ' database's default code page before being stored in the nvarchar columns. Letters
            ' such as č, ž and š are kept only if that code page contains them.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (2,'Knjiga prometa i zaključno stanje','frmKnjigaPrometa_ZakljucnoStanje')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (3,'Knjiga evidencije utroška brašna ( KEUB )','frmKEUB')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (4,'Skladišna kartica','frmSkladisnaKartica')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (5,'Stanje zaliha na dan s fin vrijednostima (izračun)','frmStanjeZalihaIzr')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (6,'Pregled prvog odlaska u minus','frmPrviMinus')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (7,'Financijski pregled dokumenata','frmPregledFinDokumenti')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (8,'Financijski pregled prodaje po danima','frmPregledProdajePoDanima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (9,'Financijski pregled realizacije po vrstama plaćanja','frmPregledFin2')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' IDs 10 and 11 use different forms, frmPregledFinancijski and
            ' frmPregledFinancijskiTMP. The names tell the two apart as the closed-transaction and
            ' open-transaction versions of the same sales overview.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (10,'Financijski pregled prodaje - ZAKLJUČENE TRANSAKCIJE','frmPregledFinancijski')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (11,'Financijski pregled prodaje - NEZAKLJUČENE TRANSAKCIJE','frmPregledFinancijskiTMP')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (12,'Financijski pregled po vrstama plaćanja','frmPregledPoVrstamaPlacanja')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (13,'Financijski pregled prodaje DETALJNO','frmPregledRealizacije_Detaljno')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (14,'Financijski pregled zaliha po vrstama dokumenata','frmPregledZalihaFinancijskiPoVrstamaDokumenata')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (15,'Financijski pregled po smjenama','frmPregledPoSmjenamaFin')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (16,'Rekapitulacija poreza po vrstama plaćanja','frmRekapitulacijaPorezaPoPlacanjima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (17,'Kalkulacije po dobavljaču','frmPregledKalkulacijePoDobavljacu')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (18,'Kalkulacije po artiklima','frmPregledKalkulacijaPoArtiklu')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (19,'Pregled aktualnih podataka artikla','frmProvjeraTrenutnihPodatakaArtikla')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (20,'Rekapitulacija dokumenata','frmRekapitulacijaDokumenata')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (21,'Pregled primke - ulazni računi','frmPregledPrimkeUlazniRacuni')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (22,'Pregled računa - rekapitulacija računa po naplatnom mjestu','frmPregledRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (23,'Pregled računa vremenski','frmPregledRacunaVremenski')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (24,'Pregled storno računa','frmPregledStornoRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (25,'Pregled virmanskih računa','frmPregledVirmanskihRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (26,'Robno-materijalni pregled prodaje','frmPregledRealizacijeRobno')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (27,'Pregled prodaje komisione robe','frmPregledProdajeKomisija')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (28,'Pregled neprodanih artikala','frmPregledNeprodanihArtikala')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (29,'Usporedni pregled prodaje artikla','frmPregledProdajeUsporedni')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (30,'Pregled poreza na potrošnju','frmPregledPorezaNaPotrosnju')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (31,'Pregled za vanjsko knjiženje','frmVanjskoKnjizenje')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (32,'Pregled popusta za period','frmPregledPopustaZaPeriod')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (33,'Pregled popusta za period - detaljno','frmPregledPopustaZaPeriodDetaljno')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (34,'Pregled ostvarene razlike u cijeni','frmPregledOstvareneRUC')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (35,'Pregled obračuna s blagajne','frmPregledObracunaBlagajne')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (36,'Pregled prometa po naplatnim mjestima','frmPregledPrometaPoNaplatnimMjestima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (37,'Pregled konzumacija','frmPregledKonzumacija')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (38,'Pregled korištenja reprezentacije','frmPregledRepke')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (39,'Pregled realizacije po operaterima','frmPregledPoOperaterima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (40,'Pregled nabave po artiklima','frmPregledNabavePoArtiklima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (41,'Pregled nabave po dobavljaču','frmPregledNabavePoDobavljacu')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (42,'Usporedni pregled prodajnih cijena po mjestima troška','frmUsporedniPregledProdajnihCijena')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (43,'Pregled prometa po loyalty karticama','frmPregledPrometaLoyality')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (44,'Pregled dostava po dostavljačima','frmPregledPoDostavljacima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (45,'Pregled po identifikatorima','frmPregledPoIdentifikatorima')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (46,'Pregled otvorenih stolova','frmPregledOtvorenihStolova')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (47,'Pregled aktivnih / neaktivnih artikala','frmPregledAktivnihNeaktivnihArtikala')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (48,'Pregled potrošnje zalihe po prometu','frmPregledPotrosnjeZalihePoPrometu')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (49,'Pregled slijedivosti zaprimanja robe','frmSlijedivostZaprimanjaRobe')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (50,'Ispis normativa','frmPregledNormativa')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (51,'Pregled realizacije i broja izdanih računa u periodu za određenu grupu artikala','frmPregledBrojaIzdanihRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (52,'Ispis cjenika','frmIspisCjenikaUGO')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (53,'Pregled artikala i normativa','frmPregledArtikalaNormativa')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' Only ID is unique in this table. Naziv has no unique constraint, so ID 54 here and
            ' ID 57 below can both be titled 'Pregled prodaje po satima' while pointing to
            ' different forms.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (54,'Pregled prodaje po satima','frmPregledPrometaPoSatima1')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (55,'Pregled URA, IRA i kartice partnera','frmPregledUraIra')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (56,'Pregled usklađenja zaliha','frmPregledUskladjenjaSastojaka')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (57,'Pregled prodaje po satima','frmPregledPoSatimaGraficki')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (58,'Pregled kala između inventura','frmPregledRobniIzmedjuInventura')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (59,'Pregled prvog i maksimalnog odlaska u minus','frmPregledPrvogMinusa')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' NazivForme is not unique either. ID 60 points to frmStanjeZalihaIzr, the same form
            ' as ID 5, under a different title. Anything that looks up rows by form name can
            ' therefore get more than one row back.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (60,'Stanje zaliha','frmStanjeZalihaIzr')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' ID 61 reuses frmPregledPrometaLoyality, the form of ID 43, with its own title.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (61,'Pregled loyality prometa po loyality kartici','frmPregledPrometaLoyality')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (62,'Pregled realizacije grupe artikala u odnosu na ukupan promet','frmPregledRealizacijeUodnosuNaUkupanPromet')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (63,'Pregled omjera nabave i prodaje robno','frmPregledRobniOmjerNabaveIProdaje')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (64,'Pregled omjera nabave i prodaje','frmPregledPostotakProdaje')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (65,'Pregled računa u trgovini','frmPregledRacunaTekstil')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (66,'Odjava konsignacije (Robno-materijalna realizacija)','frmPregledRobniTRG')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (67,'Robno materijalni pregled realizacije sa stanjem','frmPregledRobniTRG2')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (68,'Stanje zaliha u trgovini','frmStanjeZalihaTRG')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (69,'Pregled trgovačkih artikala u sustavu','frmPregledArtikalaUBaziTRG')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (70,'Pregled prodaje plavog dizela i lož ulja','frmPregledPlavogDizela')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (71,'Stanje šankova','frmStanjePodsankova')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (72,'Pregled zalihe artikla po mjestu troška','frmPregledZalihaArtiklaPoMT')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (73,'Pregled proizvedenih i utrošenih artikala','frmPregledProizvedenihArtikala')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (74,'Specifikacija računa','frmSpecifikacijaRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (75,'Pregled evidencije radnog vremena','frmPregledEvidencijeRadnogVremena')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (76,'Usporedni pregled utroška po mjestima troška','frmUsporedniPregledUtroskaSastojka')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (77,'Pregled prometa R1 računa','frmPregledPrometaR1')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (78,'Pregled prijavljenih novčanika','frmPregledNovcanika')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (79,'Robno financijski pregled zaliha','frmStanjeZalihaFinancijski')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (80,'Pregled ambalaže ulaz - izlaz','frmPregledAmbalaze')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (81,'Pregled nabave po dobavljaču i artiklu','frmPregledNabavePoDobavljacuIArtiklu')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' ID 82 points to frmPregledStornoRacuna, the same form listed for ID 24, while its
            ' title describes a different report.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (82,'Pregled narudžbi','frmPregledStornoRacuna')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (83,'Pregledi za knjigovodstvo ONECLICK','frmPreglediKnjigovodstvo')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (84,'Pregled nabave artikla robno-financijski','frmPregledNabavePoArtiklimaRF')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (85,'Stanje zaliha bez NC','frmStanjeZalihaBezNC')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (86,'Pregled prometa JUTRO/DAN/NOĆ','frmPregled_jutrodannoc')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (87,'Pregled prometa po MT za period SC','frmPregledPrometaPoVrstamaPlacanjaSC')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' This is the last row written, so the catalogue ends at ID 88. A new report appended
            ' at the end takes the next free ID, keeping every earlier ID unchanged for the group
            ' tables that refer to reports by number.
            sSQL = "INSERT INTO Pregledi (ID, Naziv, NazivForme) Values (88,'Pregled prodaje artikala po MT / vrsti plaćanja SC','frmPregledProdajeArtikliVrstePlacanjaSC')"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Creates the report catalogue table and the three tables that group reports and assign groups
    ''' to operators. Existing tables are left unchanged: the Pregledi CREATE fails and the error
    ''' is swallowed, and the group tables are created only when missing.
    ''' </summary>
    Public Sub KreiranjePregleda(Optional ByVal myConnection As SqlConnection = Nothing)
        ' This uses the same command setup as Pregledi: the caller's open connection,
        ' mTransaction, and no time limit.
        Dim sSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try

            ' The CREATE has no existence check. On a database that already has Pregledi it raises
            ' an error, and the two ALTER statements below are then skipped by the Catch. The
            ' clustered primary key on ID is what lets Pregledi's insert list fail on a duplicate
            ' ID instead of quietly storing two rows.
            sSQL = " CREATE TABLE [dbo].[Pregledi]( " & _
                   "[ID] [int] NOT NULL, " & _
                   "[Naziv] [nvarchar](200) NOT NULL, " & _
                   "[NazivForme] [nvarchar](200) NOT NULL, " & _
                   "CONSTRAINT [PK_Pregledi] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   "[ID] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' With these defaults, an insert that leaves out Naziv or NazivForme still satisfies
            ' the NOT NULL columns. The defaults run only on the same pass in which the table is
            ' created, because any earlier failure in this Try skips them.
            sSQL = " ALTER TABLE [dbo].[Pregledi] ADD  CONSTRAINT [DF_Pregledi_Naziv]  DEFAULT ('') FOR [Naziv]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = " ALTER TABLE [dbo].[Pregledi] ADD  CONSTRAINT [DF_Pregledi_NazivForme]  DEFAULT ('') FOR [NazivForme]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' One Try covers all three group tables here. Each CREATE and the default run only when
        ' missing, so a run creates PreglediOper and PreglediGrupePregledi when PreglediGrupe
        ' already exists.
        Try

            ' The existence test matches TABLE_NAME alone, so a table called PreglediGrupe in any
            ' schema causes the CREATE of dbo.PreglediGrupe to be skipped.
            sSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PreglediGrupe' ) " & _
                   " CREATE TABLE [dbo].[PreglediGrupe]( " & _
                   "[IDGrupe] [int] NOT NULL, " & _
                   "[NazivGrupe] [nvarchar](200) NOT NULL, " & _
                   "CONSTRAINT [PK_PreglediGrupe_1] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   "[IDGrupe] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The default constraint is checked by name through OBJECT_ID with type 'D'. Without
            ' this check, a second run would fail on the duplicate constraint and, because the Try
            ' is shared, would also skip creating PreglediOper and PreglediGrupePregledi.
            sSQL = " IF OBJECT_ID(N'[dbo].[DF_PreglediGrupe_NazivGrupe]', N'D') IS NULL ALTER TABLE [dbo].[PreglediGrupe] ADD  CONSTRAINT [DF_PreglediGrupe_NazivGrupe]  DEFAULT ('') FOR [NazivGrupe]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The composite key on (IDGrupe, IDOper) lets an operator belong to several groups but
            ' to any one group only once. IDOper is bigint while IDGrupe is int, matching the key
            ' type of PreglediGrupe.
            sSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PreglediOper' ) " & _
                   " CREATE TABLE [dbo].[PreglediOper]( " & _
                   "[IDGrupe] [int] NOT NULL, " & _
                   "[IDOper] [bigint] NOT NULL, " & _
                   "CONSTRAINT [PK_PreglediOper_1] PRIMARY KEY CLUSTERED " & _
                   "( " & _
                   "[IDGrupe] ASC, " & _
                   "[IDOper] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()


            ' The key on (IDGrupe, IDPregleda) lists a report at most once per group. IDPregleda
            ' is int, the same type as Pregledi.ID. No foreign key links the two tables, which
            ' also means Pregledi's TRUNCATE is not blocked by a reference to it. Rows here keep
            ' their report numbers when the catalogue is rebuilt.
            sSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PreglediGrupePregledi' ) " & _
                   " CREATE TABLE [dbo].[PreglediGrupePregledi]( " & _
                   "[IDGrupe] [int] NOT NULL, " & _
                   "[IDPregleda] [int] NOT NULL, " & _
                   "CONSTRAINT [PK_PreglediGrupePregledi] PRIMARY KEY CLUSTERED " & _
                   " ( " & _
                   "[IDGrupe] ASC, " & _
                   "[IDPregleda] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the DatumOdjaveProdaje column to PovratG once. It does nothing when the column already
    ''' exists, and it quietly does nothing when the statement fails, for example because PovratG is
    ''' missing.
    ''' </summary>
    Public Sub DatumOdjaveProdaje(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try

            ' Because the column is NOT NULL with a default, SQL Server fills every existing
            ' PovratG row with that default. The integer 0 converts to the base date of the
            ' datetime type, so older rows carry that base value instead of NULL.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' " & _
                   "AND COLUMN_NAME = 'DatumOdjaveProdaje') " & _
                   " ALTER TABLE PovratG ADD DatumOdjaveProdaje datetime NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds an int SmartCommStatus column to nine document header tables, skipping each table that
    ''' already has the column. This makes repeated runs harmless.
    ''' </summary>
    Public Sub SmartCommStatus_2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try

            ' NOT NULL with DEFAULT (1) fills every existing InventuraG row with 1. New rows that
            ' omit the column also get 1.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE InventuraG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The tables are altered in the order written, all inside one Try. If
            ' KalkulacijeProizvG does not exist, the column check finds nothing and the ALTER
            ' fails. The Catch then skips OtpisG through MPRGlava, while InventuraG keeps its new
            ' column unless the caller rolls back mTransaction.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE KalkulacijeProizvG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpisG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE OtpisG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE OtpremnicaG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PonudaG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE PonudaG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' PovratG may already have received DatumOdjaveProdaje from the method above. The two
            ' methods touch different columns, so they can run in either order.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE PovratG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE ProizvodnjaG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' VPRGlava and MPRGlava receive the same column, with the same default of 1, as the
            ' tables ending in G above. Each check again matches on table name alone, regardless
            ' of schema.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE VPRGlava ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' " & _
                   "AND COLUMN_NAME = 'SmartCommStatus') " & _
                   " ALTER TABLE MPRGlava ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            ' MPRGlava is the last table. After this statement succeeds, all nine tables have a
            ' SmartCommStatus column.
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

End Module
