''' <summary>
''' Holds the routine that rebuilds the option groups and options tables from fixed values in one
''' transaction.
''' </summary>
Module modUpdate_opcijeSOSP

    ''' <summary>
    ''' Empties GrupeOpcija and OPCIJESOSP and refills them with the fixed rows below, all in one
    ''' transaction. If mConnection is given, it replaces the shared myConnection and stays in place
    ''' after this returns, so later code using myConnection also works on the passed connection.
    ''' The connection must already be open, because no Open call is made here. A failure inside the
    ''' Try rolls back every step and is then rethrown, so the caller can tell a completed rebuild
    ''' from one that was undone. A failure to start the transaction happens before the Try and also
    ''' reaches the caller.
    ''' </summary>
    Public Sub OpcijeSOSP(Optional ByVal mConnection As SqlClient.SqlConnection = Nothing)
        ' sSQL only holds the text of the current statement until it is copied into CommandText.
        ' Nothing else reads it, and the Catch does not report it. The single command object is
        ' reused for all four steps, so every new assignment to sSQL must be followed by the
        ' CommandText assignment before ExecuteNonQuery. If that copy were skipped, the command
        ' would run the previous text again. For example, the options insert would be skipped and
        ' GrupeOpcija would be truncated a second time, after its six groups had just been
        ' inserted.
        Dim sSQL As String = ""
        ' The command is bound to the shared connection first and re-pointed below when a
        ' connection is passed in. Both the command and the transaction must end up on the same
        ' connection.
        Dim SQLCmnd As New SqlClient.SqlCommand("", myConnection)
        ' A CommandTimeout of 0 means SqlClient waits without limit. The options insert is one
        ' long statement, and it runs while the truncated tables are locked.
        SQLCmnd.CommandTimeout = 0

        ' With no argument, nothing is reassigned. The routine then runs entirely on whatever
        ' myConnection already holds, which must have been set and opened elsewhere beforehand.
        ' With an argument, the passed connection is used for every step, including
        ' BeginTransaction, because the command and the transaction both take it from
        ' myConnection. Passing the same object that myConnection already refers to changes
        ' nothing. Passing a different, closed connection still replaces myConnection first, and
        ' only then does BeginTransaction throw.
        If Not IsNothing(mConnection) Then
            ' This assigns to the shared myConnection, not a local, so it is needed for
            ' BeginTransaction below to use the passed connection.
            myConnection = mConnection
            ' Without this the command would still point at the old connection while the
            ' transaction is begun on the new one. ExecuteNonQuery would then throw because the
            ' transaction belongs to a different connection.
            SQLCmnd.Connection = myConnection
        End If

        ' CommandTimeout applies to each ExecuteNonQuery call separately, not to the transaction
        ' as a whole. Changing Connection above does not alter it. With 0, none of the four
        ' executions is cut off by SqlClient. If another session holds a lock on GrupeOpcija or
        ' OPCIJESOSP, the TRUNCATE waits for that lock as long as the server lets it. No timeout
        ' exception is raised into the Catch while it waits.
        SQLCmnd.CommandTimeout = 0

        ' This call sits outside the Try, so an unopened or missing connection throws straight to
        ' the caller, and no rollback is attempted. Every statement below runs in this
        ' transaction, so either all of them take effect at Commit or none do.
        Dim SQLTran As SqlClient.SqlTransaction = myConnection.BeginTransaction
        ' While a local transaction is pending, SqlClient refuses to run a command on that
        ' connection unless the command carries the transaction. The same command object is reused
        ' for every statement, so setting this once covers them all.
        SQLCmnd.Transaction = SQLTran
        ' The statements run in a fixed order: clear groups, clear options, insert groups, insert
        ' options. The groups go in before the options so that the IDGrupeOpcija values 1 to 6
        ' used by the options already exist when the options are written.
        Try
            ' In SQL Server, TRUNCATE is logged, so it is undone by the rollback in the Catch. It
            ' also resets the identity seed of the table. TRUNCATE fails if any foreign key
            ' references the table, so GrupeOpcija must not be the target of a foreign key, even
            ' from an empty table. Until Commit it holds a schema lock, and other sessions reading
            ' GrupeOpcija wait until this transaction ends.
            sSQL = "TRUNCATE TABLE GrupeOpcija"
            ' CommandType stays at its default of Text. The string is sent to the server as T-SQL
            ' text rather than as the name of a stored procedure. The same holds for the
            ' multi-statement group batch further down, which relies on being parsed as a batch.
            ' Connection, Transaction and CommandTimeout are set once on this object and carry
            ' over from one CommandText to the next. Only the text changes between steps.
            SQLCmnd.CommandText = sSQL
            ' The row count returned by ExecuteNonQuery is discarded here and at every later step.
            ' Success is judged only by the absence of an exception. In SQL Server, TRUNCATE needs
            ' ALTER permission on the table, which is more than a DELETE needs. A login that can
            ' only delete rows fails at this first step. Control then goes to the Catch before
            ' OPCIJESOSP is touched, and the rollback leaves both tables as they were.
            SQLCmnd.ExecuteNonQuery()

            ' The same conditions apply as for GrupeOpcija. OPCIJESOSP must not be referenced by a
            ' foreign key, and other readers of it block until Commit or Rollback. The table is
            ' cleared completely, so any row not listed in the insert below is gone after the
            ' rebuild.
            sSQL = "TRUNCATE TABLE OPCIJESOSP"
            ' The order of the two truncations gives no protection against foreign keys. TRUNCATE
            ' refuses any table that a foreign key references, whichever table is cleared first.
            ' So a key from OPCIJESOSP to GrupeOpcija would make the first TRUNCATE fail
            ' regardless of this order. Between this step and the group insert, options and groups
            ' are both missing. That intermediate state exists only inside this transaction while
            ' the schema locks are held.
            SQLCmnd.CommandText = sSQL
            ' After this call both tables are empty inside the transaction. From here until
            ' Commit, a failure in either insert restores the old rows through the rollback in the
            ' Catch. It does not leave the tables empty or half filled. The identity seed of
            ' OPCIJESOSP is reset by the truncation as well. That has no effect on the options
            ' insert, because that insert supplies every IDOpcije value itself.
            SQLCmnd.ExecuteNonQuery()

            ' IDGrupe is an identity column, so explicit values 1 to 6 can only be written while
            ' IDENTITY_INSERT is ON. SQL Server allows IDENTITY_INSERT ON for only one table per
            ' session at a time. Turning it OFF in the same batch leaves the session free for
            ' another table. These six IDs must stay in step with the IDGrupeOpcija values used in
            ' the options insert, which only uses 1 to 6. Renumbering a group here without
            ' changing those values would attach options to the wrong group or to none. Each
            ' fragment ends with a space or a semicolon, so the joined text keeps keywords apart.
            sSQL = "SET IDENTITY_INSERT GrupeOpcija ON; " & _
                "INSERT INTO GrupeOpcija (IDGrupe, NazivGrupe ) " & _
                "select 1,'Matični podaci' " & _
                "union all select 2,'Dokumenti' " & _
                "union all select 3,'Pregledi' " & _
                "union all select 4,'Alati' " & _
                "union all select 5,'Trgovačka blagajna - kasa' " & _
                "union all select 6,'Ugostiteljska blagajna - kasa'; " & _
                "SET IDENTITY_INSERT GrupeOpcija OFF"
            ' The six SELECTs joined by UNION ALL produce one row set, and the single INSERT
            ' writes it. UNION ALL keeps every row, so a duplicated group line here would be
            ' inserted twice rather than merged. When explicit identity values above the current
            ' one are inserted, SQL Server moves the current identity value up to the highest
            ' inserted value. After the TRUNCATE reset and these inserts of 1 to 6, the next
            ' IDGrupe that SQL Server generates continues after 6 and does not collide with these
            ' rows.
            SQLCmnd.CommandText = sSQL
            ' This runs as one batch of three statements: switch on, insert six rows, switch off.
            SQLCmnd.ExecuteNonQuery()

            ' The column list maps positionally: first value to IDOpcije, text to NazivOpcijeOper,
            ' last value to IDGrupeOpcija. For example, SELECT 53,'Kalkulacija - pregled',2 gives
            ' option 53 in group 2. Group membership comes only from that last value, not from
            ' position; 259 to 263 sit after group 6 rows yet belong to group 2. Names repeat
            ' across groups, so only IDOpcije tells options apart. IDOpcije is written without
            ' IDENTITY_INSERT, so it cannot be an identity column. The literals lack the N prefix,
            ' so accented letters survive only if the database collation's code page holds them.
            sSQL = "INSERT INTO OpcijeSOSP (IDOpcije, NazivOpcijeOper, IDGrupeOpcija ) " & _
                "SELECT  1,'Jedinične mjere - pregled',1 " & _
                "UNION ALL SELECT  2,'Jedinične mjere - unos',1 " & _
                "UNION ALL SELECT  3,'Jedinične mjere - promjena',1 " & _
                "UNION ALL SELECT  4,'Grupe poreza na potrošnju - pregled',1 " & _
                "UNION ALL SELECT  5,'Grupe poreza na potrošnju - unos',1 " & _
                "UNION ALL SELECT  6,'Grupe poreza na potrošnju - promjena',1 " & _
                "UNION ALL SELECT  7,'Porez na dodanu vrijednost - pregled',1 " & _
                "UNION ALL SELECT  8,'Porez na dodanu vrijednost - unos',1 " & _
                "UNION ALL SELECT  9,'Porez na dodanu vrijednost - promjena',1 " & _
                "UNION ALL SELECT  10,'Mjesta troška, brivovik, porez na potrošnju, djelatnici - pregled',1 " & _
                "UNION ALL SELECT  11,'Mjesta troška, brivovik, porez na potrošnju, djelatnici - unos',1 " & _
                "UNION ALL SELECT  12,'Mjesta troška, brivovik, porez na potrošnju, djelatnici - promjena',1 " & _
                "UNION ALL SELECT  13,'Odjeli - pregled',1 " & _
                "UNION ALL SELECT  14,'Odjeli - unos',1 " & _
                "UNION ALL SELECT  15,'Odjeli - promjena',1 " & _
                "UNION ALL SELECT  16,'Adresar - pregled',1 " & _
                "UNION ALL SELECT  17,'Adresar - unos',1 " & _
                "UNION ALL SELECT  18,'Adresar - promjena',1 " & _
                "UNION ALL SELECT  19,'Artikli trgovački - pregled',1 " & _
                "UNION ALL SELECT  20,'Artikli trgovački - unos',1 " & _
                "UNION ALL SELECT  21,'Artikli trgovački - promjena',1 " & _
                "UNION ALL SELECT  22,'Artikli ugostiteljski - pregled',1 " & _
                "UNION ALL SELECT  23,'Artikli ugostiteljski - unos',1 " & _
                "UNION ALL SELECT  24,'Artikli ugostiteljski - promjena',1 " & _
                "UNION ALL SELECT  25,'Normativi prodajni - pregled',1 " & _
                "UNION ALL SELECT  26,'Normativi prodajni - unos',1 " & _
                "UNION ALL SELECT  27,'Normativi prodajni - promjena',1 " & _
                "UNION ALL SELECT  28,'Normativi proizvodni - pregled',1 " & _
                "UNION ALL SELECT  29,'Normativi proizvodni - unos',1 " & _
                "UNION ALL SELECT  30,'Normativi proizvodni - promjena',1 " & _
                "UNION ALL SELECT  31,'Cjenik - pregled',1 " & _
                "UNION ALL SELECT  32,'Cjenik - unos',1 " & _
                "UNION ALL SELECT  33,'Cjenik - promjena',1 " & _
                "UNION ALL SELECT  34,'Cjenik - kopiranje',1 " & _
                "UNION ALL SELECT  35,'Vrste plaćanja - pregled',1 " & _
                "UNION ALL SELECT  36,'Vrste plaćanja - unos',1 " & _
                "UNION ALL SELECT  37,'Vrste plaćanja - promjena',1 " & _
                "UNION ALL SELECT  38,'Opcije gastro artikala - pregled',1 " & _
                "UNION ALL SELECT  39,'Opcije gastro artikala - unos',1 " & _
                "UNION ALL SELECT  40,'Opcije gastro artikala - promjena',1 " & _
                "UNION ALL SELECT  41,'Identifikatori - pregled',1 " & _
                "UNION ALL SELECT  42,'Identifikatori - unos',1 " & _
                "UNION ALL SELECT  43,'Identifikatori - promjena',1 " & _
                "UNION ALL SELECT  44,'Brze tipke za Touch kasu - pregled',1 " & _
                "UNION ALL SELECT  45,'Brze tipke za Touch kasu - unos',1 " & _
                "UNION ALL SELECT  46,'Brze tipke za Touch kasu - promjena',1 " & _
                "UNION ALL SELECT  47,'Favoriti - pregled',1 " & _
                "UNION ALL SELECT  48,'Favoriti - unos',1 " & _
                "UNION ALL SELECT  49,'Favoriti - promjena',1 " & _
                "UNION ALL SELECT  50,'Menu designer - pregled',1 " & _
                "UNION ALL SELECT  51,'Menu designer - unos',1 " & _
                "UNION ALL SELECT  52,'Menu designer - promjena',1 " & _
                "UNION ALL SELECT  53,'Kalkulacija - pregled',2 " & _
                "UNION ALL SELECT  54,'Kalkulacija - unos',2 " & _
                "UNION ALL SELECT  55,'Kalkulacija - promjena',2 " & _
                "UNION ALL SELECT  56,'Kalkulacija - zaključenje',2 " & _
                "UNION ALL SELECT  57,'Kalkulacija - storno',2 " & _
                "UNION ALL SELECT  58,'Devizna kalkulacija - pregled',2 " & _
                "UNION ALL SELECT  59,'Devizna kalkulacija - unos',2 " & _
                "UNION ALL SELECT  60,'Devizna kalkulacija - promjena',2 " & _
                "UNION ALL SELECT  61,'Devizna kalkulacija - zaključenje',2 " & _
                "UNION ALL SELECT  62,'Devizna kalkulacija - storno',2 " & _
                "UNION ALL SELECT  63,'Primka trgovačka - pregled',2 " & _
                "UNION ALL SELECT  64,'Primka trgovačka - unos',2 " & _
                "UNION ALL SELECT  65,'Primka trgovačka - promjena',2 " & _
                "UNION ALL SELECT  66,'Primka trgovačka - zaključenje',2 " & _
                "UNION ALL SELECT  67,'Primka trgovačka - storno',2 " & _
                "UNION ALL SELECT  68,'Primka ugostiteljska - pregled',2 " & _
                "UNION ALL SELECT  69,'Primka ugostiteljska - unos',2 " & _
                "UNION ALL SELECT  70,'Primka ugostiteljska - promjena',2 " & _
                "UNION ALL SELECT  71,'Primka ugostiteljska - zaključenje',2 " & _
                "UNION ALL SELECT  72,'Primka ugostiteljska - storno',2 " & _
                "UNION ALL SELECT  73,'Medjuskladišni ulaz trgovački - pregled',2 " & _
                "UNION ALL SELECT  74,'Medjuskladišni ulaz trgovački - unos',2 " & _
                "UNION ALL SELECT  75,'Medjuskladišni ulaz trgovački - promjena',2 " & _
                "UNION ALL SELECT  76,'Medjuskladišni ulaz trgovački - zaključenje',2 " & _
                "UNION ALL SELECT  77,'Medjuskladišni ulaz trgovački - storno',2 " & _
                "UNION ALL SELECT  78,'Medjuskladišni ulaz ugostiteljski - pregled',2 " & _
                "UNION ALL SELECT  79,'Medjuskladišni ulaz ugostiteljski - unos',2 " & _
                "UNION ALL SELECT  80,'Medjuskladišni ulaz ugostiteljski - promjena',2 " & _
                "UNION ALL SELECT  81,'Medjuskladišni ulaz ugostiteljski - zaključenje',2 " & _
                "UNION ALL SELECT  82,'Medjuskladišni ulaz ugostiteljski - storno',2 " & _
                "UNION ALL SELECT  83,'Medjuskladišni izlaz trgovački - pregled',2 " & _
                "UNION ALL SELECT  84,'Medjuskladišni izlaz trgovački - unos',2 " & _
                "UNION ALL SELECT  85,'Medjuskladišni izlaz trgovački - promjena',2 " & _
                "UNION ALL SELECT  86,'Medjuskladišni izlaz trgovački - zaključenje',2 " & _
                "UNION ALL SELECT  87,'Medjuskladišni izlaz trgovački - storno',2 " & _
                "UNION ALL SELECT  88,'Medjuskladišni izlaz ugostiteljski - pregled',2 " & _
                "UNION ALL SELECT  89,'Medjuskladišni izlaz ugostiteljski - unos',2 " & _
                "UNION ALL SELECT  90,'Medjuskladišni izlaz ugostiteljski - promjena',2 " & _
                "UNION ALL SELECT  91,'Medjuskladišni izlaz ugostiteljski - zaključenje',2 " & _
                "UNION ALL SELECT  92,'Medjuskladišni izlaz ugostiteljski - storno',2 " & _
                "UNION ALL SELECT  93,'Povrat trgovački - pregled',2 " & _
                "UNION ALL SELECT  94,'Povrat trgovački - unos',2 " & _
                "UNION ALL SELECT  95,'Povrat trgovački - promjena',2 " & _
                "UNION ALL SELECT  96,'Povrat trgovački - zaključenje',2 " & _
                "UNION ALL SELECT  97,'Povrat trgovački - storno',2 " & _
                "UNION ALL SELECT  98,'Povrat ugostiteljski - pregled',2 " & _
                "UNION ALL SELECT  99,'Povrat ugostiteljski - unos',2 " & _
                "UNION ALL SELECT  100,'Povrat ugostiteljski - promjena',2 " & _
                "UNION ALL SELECT  101,'Povrat ugostiteljski - zaključenje',2 " & _
                "UNION ALL SELECT  102,'Povrat ugostiteljski - storno',2 " & _
                "UNION ALL SELECT  103,'Otpis trgovački - pregled',2 " & _
                "UNION ALL SELECT  104,'Otpis trgovački - unos',2 " & _
                "UNION ALL SELECT  105,'Otpis trgovački - promjena',2 " & _
                "UNION ALL SELECT  106,'Otpis trgovački - zaključenje',2 " & _
                "UNION ALL SELECT  107,'Otpis trgovački - storno',2 " & _
                "UNION ALL SELECT  108,'Otpis ugostiteljski - pregled',2 " & _
                "UNION ALL SELECT  109,'Otpis ugostiteljski - unos',2 " & _
                "UNION ALL SELECT  110,'Otpis ugostiteljski - promjena',2 " & _
                "UNION ALL SELECT  111,'Otpis ugostiteljski - zaključenje',2 " & _
                "UNION ALL SELECT  112,'Otpis ugostiteljski - storno',2 " & _
                "UNION ALL SELECT  113,'Sastavnica trgovačka - pregled',2 " & _
                "UNION ALL SELECT  114,'Sastavnica trgovačka - unos',2 " & _
                "UNION ALL SELECT  115,'Sastavnica trgovačka - promjena',2 " & _
                "UNION ALL SELECT  116,'Sastavnica trgovačka - zaključenje',2 " & _
                "UNION ALL SELECT  117,'Sastavnica trgovačka - storno',2 " & _
                "UNION ALL SELECT  118,'Sastavnica ugostiteljska - pregled',2 " & _
                "UNION ALL SELECT  119,'Sastavnica ugostiteljska - unos',2 " & _
                "UNION ALL SELECT  120,'Sastavnica ugostiteljska - promjena',2 " & _
                "UNION ALL SELECT  121,'Sastavnica ugostiteljska - zaključenje',2 " & _
                "UNION ALL SELECT  122,'Sastavnica ugostiteljska - storno',2 " & _
                "UNION ALL SELECT  123,'Provjera ulaznih računa - pregled',2 " & _
                "UNION ALL SELECT  124,'Provjera ulaznih računa - unos',2 " & _
                "UNION ALL SELECT  125,'Provjera ulaznih računa - promjena',2 " & _
                "UNION ALL SELECT  126,'Provjera ulaznih računa - zaključenje',2 " & _
                "UNION ALL SELECT  127,'Provjera ulaznih računa - storno',2 " & _
                "UNION ALL SELECT  128,'Zapisnik o promjeni cijena - pregled',2 " & _
                "UNION ALL SELECT  129,'Zapisnik o promjeni cijena - unos',2 " & _
                "UNION ALL SELECT  130,'Zapisnik o promjeni cijena - promjena',2 " & _
                "UNION ALL SELECT  131,'Zapisnik o promjeni cijena - zaključenje',2 " & _
                "UNION ALL SELECT  132,'Zapisnik o promjeni cijena - storno',2 " & _
                "UNION ALL SELECT  133,'Inventura trgovačka - priprema',2 " & _
                "UNION ALL SELECT  134,'Inventura trgovačka - pregled',2 " & _
                "UNION ALL SELECT  135,'Inventura trgovačka - unos',2 " & _
                "UNION ALL SELECT  136,'Inventura trgovačka - promjena',2 " & _
                "UNION ALL SELECT  137,'Inventura trgovačka - zaključenje',2 " & _
                "UNION ALL SELECT  138,'Inventura trgovačka - storno',2 " & _
                "UNION ALL SELECT  139,'Inventura trgovačka - razlike na inventuri',2 " & _
                "UNION ALL SELECT  140,'Inventura ugostiteljska - priprema',2 " & _
                "UNION ALL SELECT  141,'Inventura ugostiteljska - pregled',2 " & _
                "UNION ALL SELECT  142,'Inventura ugostiteljska - unos',2 " & _
                "UNION ALL SELECT  143,'Inventura ugostiteljska - promjena',2 " & _
                "UNION ALL SELECT  144,'Inventura ugostiteljska - zaključenje',2 " & _
                "UNION ALL SELECT  145,'Inventura ugostiteljska - storno',2 " & _
                "UNION ALL SELECT  146,'Inventura ugostiteljska - razlike na inventuri',2 " & _
                "UNION ALL SELECT  147,'Usklađenje trgovina - pregled',2 " & _
                "UNION ALL SELECT  148,'Usklađenje trgovina - unos',2 " & _
                "UNION ALL SELECT  149,'Usklađenje trgovina - promjena',2 " & _
                "UNION ALL SELECT  150,'Usklađenje trgovina - zaključenje',2 " & _
                "UNION ALL SELECT  151,'Usklađenje trgovina - storno',2 " & _
                "UNION ALL SELECT  152,'Usklađenje ugostiteljstvo - pregled',2 " & _
                "UNION ALL SELECT  153,'Usklađenje ugostiteljstvo - unos',2 " & _
                "UNION ALL SELECT  154,'Usklađenje ugostiteljstvo - promjena',2 " & _
                "UNION ALL SELECT  155,'Usklađenje ugostiteljstvo - zaključenje',2 " & _
                "UNION ALL SELECT  156,'Usklađenje ugostiteljstvo - storno',2 " & _
                "UNION ALL SELECT  157,'Knjiga popisa - pregled',3 " & _
                "UNION ALL SELECT  158,'Skladišna kartica - pregled',3 " & _
                "UNION ALL SELECT  159,'Skladišna kartica - ažuriranje zalihe za odabrani artikl',3 " & _
                "UNION ALL SELECT  160,'Stanje zaliha',3 " & _
                "UNION ALL SELECT  161,'Financijski pregled realizacije po vrstama plaćanja',3 " & _
                "UNION ALL SELECT  162,'Financijski pregled prodaje',3 " & _
                "UNION ALL SELECT  163,'Financijski pregled zaliha',3 " & _
                "UNION ALL SELECT  164,'Financijski pregled dokumenata',3 " & _
                "UNION ALL SELECT  165,'Kalkulacije po dobavljaču',3 " & _
                "UNION ALL SELECT  166,'Kalkulacije po artiklima',3 " & _
                "UNION ALL SELECT  167,'Pregled aktualnih podataka artikla',3 " & _
                "UNION ALL SELECT  168,'Rekapitulacija dokumenata',3 " & _
                "UNION ALL SELECT  169,'Pregled primke - ulazni računi',3 " & _
                "UNION ALL SELECT  170,'Pregled izdanih računa',3 " & _
                "UNION ALL SELECT  171,'Pregled izdanih računa - kopija',3 " & _
                "UNION ALL SELECT  172,'Pregled izdanih računa - rekapitulacija računa',3 " & _
                "UNION ALL SELECT  173,'Pregled izdanih računa - R1',3 " & _
                "UNION ALL SELECT  174,'Pregled virmanskih računa',3 " & _
                "UNION ALL SELECT  175,'Pregled virmanskih računa - fakturiranje',3 " & _
                "UNION ALL SELECT  176,'Robno materijalni pregled prodaje',3 " & _
                "UNION ALL SELECT  177,'Usporedni pregled prodaje',3 " & _
                "UNION ALL SELECT  178,'Pregled poreza na potrošnju',3 " & _
                "UNION ALL SELECT  179,'Pregled za vanjsko knjiženje',3 " & _
                "UNION ALL SELECT  180,'Pregled ostvarene razlike u cijeni',3 " & _
                "UNION ALL SELECT  181,'Pregled obračuna s blagajne',3 " & _
                "UNION ALL SELECT  182,'Pregled konzumacija',3 " & _
                "UNION ALL SELECT  183,'Pregled normativa',3 " & _
                "UNION ALL SELECT  184,'Ispis cjenika',3 " & _
                "UNION ALL SELECT  185,'Pregled normativa i artikala',3 " & _
                "UNION ALL SELECT  186,'Ispis deklaracija iz kalkulacije',4 " & _
                "UNION ALL SELECT  187,'Ispis deklaracija iz kalkulacije sa odabirom broja komada',4 " & _
                "UNION ALL SELECT  188,'Ispis deklaracija iz cjenika',4 " & _
                "UNION ALL SELECT  189,'Ispis deklaracija iz zapisnika',4 " & _
                "UNION ALL SELECT  190,'Spajanje artikala i kalkulacija - pregled',4 " & _
                "UNION ALL SELECT  191,'Spajanje artikala i kalkulacija - spajanje',4 " & _
                "UNION ALL SELECT  192,'Prijenos podataka u vage',4 " & _
                "UNION ALL SELECT  193,'Ažuriranje NC i zaliha',4 " & _
                "UNION ALL SELECT  194,'Ažuriranje knjige popisa',4 " & _
                "UNION ALL SELECT  195,'Slanje podataka prema udaljenim lokacijama',4 " & _
                "UNION ALL SELECT  196,'Priprema kalkulacija uslijed promjene porezne stope',4 " & _
                "UNION ALL SELECT  197,'Otvaranje dana',4 " & _
                "UNION ALL SELECT  198,'Zatvaranje dana',4 " & _
                "UNION ALL SELECT  199,'Unos pologa',5 " & _
                "UNION ALL SELECT  200,'Ulazak u prodaju',5 " & _
                "UNION ALL SELECT  201,'Prodaja - brisanje stavke',5 " & _
                "UNION ALL SELECT  202,'Naplata - R1',5 " & _
                "UNION ALL SELECT  203,'Prodaja - brisanje računa',5 " & _
                "UNION ALL SELECT  204,'Otvaranje ladice',5 " & _
                "UNION ALL SELECT  205,'Naplata',5 " & _
                "UNION ALL SELECT  206,'Naplata - virman',5 " & _
                "UNION ALL SELECT  207,'Naplata - reprezentacija',5 " & _
                "UNION ALL SELECT  208,'Naplata - hotel',5 " & _
                "UNION ALL SELECT  209,'Naplata - pansionska prehrana',5 " & _
                "UNION ALL SELECT  210,'Ulazak u obračune',5 " & _
                "UNION ALL SELECT  211,'Međuobračun',5 " & _
                "UNION ALL SELECT  212,'Konačni obračun',5 " & _
                "UNION ALL SELECT  213,'Pregled starih računa',5 " & _
                "UNION ALL SELECT  214,'Promjena plaćanja',5 " & _
                "UNION ALL SELECT  215,'Kopija računa',5 " & _
                "UNION ALL SELECT  216,'Naknadni R1 / R2',5 " & _
                "UNION ALL SELECT  217,'Unos inventure',5 " & _
                "UNION ALL SELECT  218,'Kreiranje nove inventurne liste',5 " & _
                "UNION ALL SELECT  219,'Ulazak u prodaju',6 " & _
                "UNION ALL SELECT  220,'Otvaranje ladice',6 " & _
                "UNION ALL SELECT  221,'Premještaj na drugi stol',6 " & _
                "UNION ALL SELECT  222,'Kopija narudžbe',6 " & _
                "UNION ALL SELECT  223,'Predaj stol drugom blagajniku',6 " & _
                "UNION ALL SELECT  224,'Unos broja stolca',6 " & _
                "UNION ALL SELECT  225,'Brisanje stavke na računu',6 " & _
                "UNION ALL SELECT  226,'Naplata',6 " & _
                "UNION ALL SELECT  227,'Naplata - R1',6 " & _
                "UNION ALL SELECT  228,'Naplata - Loyalty card',6 " & _
                "UNION ALL SELECT  229,'Naplata - virman',6 " & _
                "UNION ALL SELECT  230,'Naplata - reprezentacija',6 " & _
                "UNION ALL SELECT  231,'Naplata - hotel',6 " & _
                "UNION ALL SELECT  232,'Naplata - pansionska prehrana',6 " & _
                "UNION ALL SELECT  233,'Pregled nezaključenih računa',6 " & _
                "UNION ALL SELECT  234,'Naknadni storno računa',6 " & _
                "UNION ALL SELECT  235,'Kopija računa',6 " & _
                "UNION ALL SELECT  236,'Naknadni R1 / R2',6 " & _
                "UNION ALL SELECT  237,'Naknadna promjena plaćanja',6 " & _
                "UNION ALL SELECT  238,'Obračun blagajnika',6 " & _
                "UNION ALL SELECT  239,'Pregled otvorenih stolova',6 " & _
                "UNION ALL SELECT  240,'Favoriti - pregled',6 " & _
                "UNION ALL SELECT  241,'Favoriti - unos',6 " & _
                "UNION ALL SELECT  242,'Favoriti - promjena',6 " & _
                "UNION ALL SELECT  243,'Brze tipke - pregled',6 " & _
                "UNION ALL SELECT  244,'Brze tipke - unos',6 " & _
                "UNION ALL SELECT  245,'Brze tipke - promjena',6 " & _
                "UNION ALL SELECT  246,'Otključavanje blagajnika',6 " & _
                "UNION ALL SELECT  247,'Vrste plaćanja - pregled',6 " & _
                "UNION ALL SELECT  248,'Vrste plaćanja - unos',6 " & _
                "UNION ALL SELECT  249,'Vrste plaćanja - promjena',6 " & _
                "UNION ALL SELECT  250,'Međuobračun',6 " & _
                "UNION ALL SELECT  251,'Periodični obračun',6 " & _
                "UNION ALL SELECT  252,'Obračun blagajne',6 " & _
                "UNION ALL SELECT  253,'Kontrolna traka',6 " & _
                "UNION ALL SELECT  254,'Otvaranje dana',6 " & _
                "UNION ALL SELECT  255,'Zatvaranje dana',6 " & _
                "UNION ALL SELECT  256,'Administracija - postavke rada blagajne',6 " & _
                "UNION ALL SELECT  257,'Pregled svih računa',6 " & _
                "UNION ALL SELECT  258,'Pregled svih stolova',6 " & _
                "UNION ALL SELECT  259,'VP Računi - pregled',2 " & _
                "UNION ALL SELECT  260,'VP Računi - unos',2 " & _
                "UNION ALL SELECT  261,'VP Računi - promjena',2 " & _
                "UNION ALL SELECT  262,'VP Računi - zaključenje',2 " & _
                "UNION ALL SELECT  263,'VP Računi - storno',2 " & _
                "UNION ALL SELECT  264,'Unos dostave',6 " & _
                "UNION ALL SELECT  265,'Otključavanje trgovačke primke',2 " & _
                "UNION ALL SELECT  266,'Otključavanje ugostiteljske primke',2 " & _
                "UNION ALL SELECT  267,'Zaključavanje poslovanja za određeni period',4 " & _
                "UNION ALL SELECT  268,'Prikaz ukupnog iznosa kod mojih računa',6 " & _
                "UNION ALL SELECT  269,'Otključavanje trgovačkog povrata',2 " & _
                "UNION ALL SELECT  270,'Otključavanje ugostiteljskog povrata',2 " & _
                "UNION ALL SELECT  271,'Kreiranje HAPPY HOUR opcija',4 " & _
                "UNION ALL SELECT  272,'Akcije artikala',4 " & _
                "UNION ALL SELECT  273,'Unos virmanskog kupca',6 " & _
                "UNION ALL SELECT  274,'Info poruke',4 " & _
                "UNION ALL SELECT  275,'Dozvoljen ulazak na tuđi stol',6 " & _
                "UNION ALL SELECT  276,'Unos kartica reprezentacije',1 " & _
                "UNION ALL SELECT  277,'Aktiviranje HAPPY HOUR opcija',4 " & _
                "UNION ALL SELECT  278,'Slanje HAPPY HOUR opcija',4 " & _
                "UNION ALL SELECT  279,'Kreiranje rezervacija',4 " & _
                "UNION ALL SELECT  280,'Slanje rezervacija E-mail-om',4 " & _
                "UNION ALL SELECT  281,'Brisanje rezervacije',4 " & _
                "UNION ALL SELECT  282,'Unos tečaja',4 " & _
                "UNION ALL SELECT  283,'Obračun smjene',6 " & _
                "UNION ALL SELECT  284,'Otvaranje dana',5 " & _
                "UNION ALL SELECT  285,'Zatvaranje dana',5 " & _
                "UNION ALL SELECT  286,'Stanje skladišta',3 " & _
                "UNION ALL SELECT  287,'Pregled otvorenih stolova',3 " & _
                "UNION ALL SELECT  288,'Pregled neaktivnih artikala',3 " & _
                "UNION ALL SELECT  289,'Predefinirane poruke',4 " & _
                "UNION ALL SELECT  290,'Financijski pregled po smjenama',3 " & _
                "UNION ALL SELECT  291,'Vraćanje cjenika iz arhive',4 " & _
                "UNION ALL SELECT  292,'Pregled popusta za period',3 " & _
                "UNION ALL SELECT  293,'Pregled starih računa',6 " & _
                "UNION ALL SELECT  294,'Pregled broja računa u periodu',3 " & _
                "UNION ALL SELECT  295,'Storno računa',3 " & _
                "UNION ALL SELECT  296,'Otključavanje trgovačke inventure',2 " & _
                "UNION ALL SELECT  297,'Otključavanje ugostiteljske inventure',2 " & _
                "UNION ALL SELECT  298,'Pregled prodaje po danima',3 " & _
                "UNION ALL SELECT  299,'Pregled nabave po artiklima',3 " & _
                "UNION ALL SELECT  300,'Pregled storno računa',3 " & _
                "UNION ALL SELECT  301,'Naknadna izmjena predračuna',6 " & _
                "UNION ALL SELECT  302,'Dozvoljen popust',6 " & _
                "UNION ALL SELECT  303,'Export - import CENT',6 " & _
                "UNION ALL SELECT  304,'Promet po plaćanjima',6 " & _
                "UNION ALL SELECT  305,'Promet po blagajnicima',6 " & _
                "UNION ALL SELECT  306,'Promet po dostavljačima',6 " & _
                "UNION ALL SELECT  307,'Promet po plaćanjima ( uvid u plaćanja svih blagajnika )',6 " & _
                "UNION ALL SELECT  308,'Promet po blagajnicima ( uvid u promet svih blagajnika )',6 " & _
                "UNION ALL SELECT  309,'Premještaj kod parkinga',6 " & _
                "UNION ALL SELECT  310,'Otvorena cijena',6 " & _
                "UNION ALL SELECT  311,'Pregled prodanih artikala',6 " & _
                "UNION ALL SELECT  312,'Pregled storno stavki',6 " & _
                "UNION ALL SELECT  313,'Direktna komunikacija',4 " & _
                "UNION ALL SELECT  314,'Izdavanje bonova ( bon kao narudžba )',6 " & _
                "UNION ALL SELECT  315,'Slobodni unos NC (Povrat - ugostiteljski)',2 " & _
                "UNION ALL SELECT  316,'Slobodni unos NC (Povrat - trgovački)',2 " & _
                "UNION ALL SELECT  317,'Slobodni unos NC (Otpis - ugostiteljski)',2 " & _
                "UNION ALL SELECT  318,'Slobodni unos NC (Otpis - trgovački)',2 " & _
                "UNION ALL SELECT  319,'Dozvoljeno kreiranje odjave konsignacijske prodaje',2 " & _
                "UNION ALL SELECT  320,'Dozvoljeno kreiranje konsignacijskog povrata',2 " & _
                "UNION ALL SELECT  321,'Dozvoljeno brisanje trgovačkih artikala',1 " & _
                "UNION ALL SELECT  322,'Dozvoljeno brisanje ugostiteljskih artikala',1 " & _
                "UNION ALL SELECT  323,'Pregled prodanih artikala za period',6 " & _
                "UNION ALL SELECT  324,'Otključavanje ugostiteljske sastavnice',2 " & _
                "UNION ALL SELECT  325,'Pregled prodanih artikala',5 " & _
                "UNION ALL SELECT  326,'Pregled prodanih artikala za period',5 " & _
                "UNION ALL SELECT  327,'SmartTable - kreiranje grafičkog prikaza stolova',6 " & _
                "UNION ALL SELECT  328,'Pregled \ Ispis artikala u sustavu',6 " & _
                "UNION ALL SELECT  329,'Pregled \ Ispis knjige prometa i zaključnog stanja',6 " & _
                "UNION ALL SELECT  330,'Robno \ ulaz - izlaz robe \ pregled zalihe',6 " & _
                "UNION ALL SELECT  331,'TRAINING MODE',6 " & _
                "UNION ALL SELECT  332,'Matični podaci',6 " & _
                "UNION ALL SELECT  333,'Backup DB',6 " & _
                "UNION ALL SELECT  334,'Definiranje profila pregleda',3 " & _
                "UNION ALL SELECT  335,'Ispis Otvorenih stolova',6 " & _
                "UNION ALL SELECT  336,'Unos pologa',6 " & _
                "UNION ALL SELECT  337,'Fiskalizacija blagajne',6 " & _
                "UNION ALL SELECT  338,'Dozvoli djelatniku rad nakon radnog vremena',6 " & _
                "UNION ALL SELECT  339,'Dozvoli djelatniku rad unutar sati odmora',6 " & _
                "UNION ALL SELECT  340,'Zaduženje šanka - pregled',2 " & _
                "UNION ALL SELECT  341,'Zaduženje šanka - unos',2 " & _
                "UNION ALL SELECT  342,'Zaduženje šanka - promjena',2 " & _
                "UNION ALL SELECT  343,'Zaduženje šanka - zaključenje',2 " & _
                "UNION ALL SELECT  344,'Zaduženje šanka - storno',2 " & _
                "UNION ALL SELECT  345,'Kontrola računa',6 " & _
                "UNION ALL SELECT  346,'Ispis ponude',6 " & _
                "UNION ALL SELECT  347,'Pregled zaključenih računa',5 " & _
                "UNION ALL SELECT  348,'Naknadni storno računa',5 " & _
                "UNION ALL SELECT  349,'Naknadna promjena plaćanja',5 " & _
                "UNION ALL SELECT  350,'Inventura šanka',6 " & _
                "UNION ALL SELECT  351,'Naknadna promjena kupca na računu - pregled računa',2 " & _
                "UNION ALL SELECT  352,'Ulaz - izlaz ambalaže - pregled',2 " & _
                "UNION ALL SELECT  353,'Ulaz - izlaz ambalaže - unos',2 " & _
                "UNION ALL SELECT  354,'Ulaz - izlaz ambalaže - promjena',2 " & _
                "UNION ALL SELECT  355,'Ulaz - izlaz ambalaže - zaključenje',2 " & _
                "UNION ALL SELECT  356,'Ulaz - izlaz ambalaže - storno',2 " & _
                "UNION ALL SELECT  357,'Ulaz - izlaz ambalaže - otključavanje',2 " & _
                "UNION ALL SELECT  358,'Evidencija radnog vremena - pregled',3 " & _
                "UNION ALL SELECT  359,'VIP stolovi',6 " & _
                "UNION ALL SELECT  360,'Uskladi šankove',4 " & _
                "UNION ALL SELECT  361,'Nedozvoljena naplata na tuđem stolu',6 " & _
                "UNION ALL SELECT  362,'Brivovik opcija',1 " & _
                "UNION ALL SELECT  363,'Prijava radnog vremena na poreznu upravu',4 " & _
                "UNION ALL SELECT  364,'Osnovni podaci korisnika',4 " & _
                "UNION ALL SELECT  365,'Ažuriranje matičnih podataka u druge države',4 " & _
                "UNION ALL SELECT  366,'Kreiranje isporuke',2 " & _
                "UNION ALL SELECT  367,'Zaključenje isporuke',2 " & _
                "UNION ALL SELECT  368,'Storno isporuke',2 " & _
                "UNION ALL SELECT  369,'Brisanje isporuke',2 " & _
                "UNION ALL SELECT  370,'Export podataka za SLO poreznu upravu',5 " & _
                "UNION ALL SELECT  371,'Administracija E-mail adresa',6 " & _
                "UNION ALL SELECT  372,'Razlozi storno računa na blagajni',1 " & _
                "UNION ALL SELECT  373,'Slanje pregleda na e-mail',3 " & _
                "UNION ALL SELECT  374,'Usporedba i SYNC podataka',4 " & _
                "UNION ALL SELECT  375,'Kreiranje narudžbe',2 " & _
                "UNION ALL SELECT  376,'Dozvoljena narudžba u minus',6 " & _
                "UNION ALL SELECT  377,'Dozvoljen unos naziva stolova',6 " & _
                "UNION ALL SELECT  378,'Dozvoljen prikaz ukupnog iznosa otvorenih stolova - plan stolova',6 " & _
                "UNION ALL SELECT  379,'Dozvoljeno vraćanje računa na stol',6 " & _
                "UNION ALL SELECT  380,'Pregled svih otvorenih dostava',6 " & _
                "UNION ALL SELECT  381,'Orderman - postavke printera',6 " & _
                "UNION ALL SELECT  382,'Ažuriraj matične podatke s centralnom bazom',6 " & _
                "UNION ALL SELECT  383,'Pregled AZBAR prometa',6 " & _
                "UNION ALL SELECT  384,'Izdatnica - pregled',2 " & _
                "UNION ALL SELECT  385,'Izdatnica - unos',2 " & _
                "UNION ALL SELECT  386,'Izdatnica - promjena',2 " & _
                "UNION ALL SELECT  387,'Izdatnica - zaključenje',2 " & _
                "UNION ALL SELECT  388,'Izdatnica - storno',2 " & _
                "UNION ALL SELECT  389,'Adresar dostava - pregled',1 " & _
                "UNION ALL SELECT  390,'Adresar dostava - unos',1 " & _
                "UNION ALL SELECT  391,'Adresar dostava - promjena',1 " & _
                "UNION ALL SELECT  392,'PDV oslobođenja - pregled',1 " & _
                "UNION ALL SELECT  393,'PDV oslobođenja - unos',1 " & _
                "UNION ALL SELECT  394,'PDV oslobođenja - promjena',1 " & _
                "UNION ALL SELECT  395,'Proizvodna kalkulacija - pregled',2 " & _
                "UNION ALL SELECT  396,'Proizvodna kalkulacija - unos',2 " & _
                "UNION ALL SELECT  397,'Proizvodna kalkulacija - promjena',2 " & _
                "UNION ALL SELECT  398,'Proizvodna kalkulacija - zaključenje',2 " & _
                "UNION ALL SELECT  399,'Proizvodna kalkulacija - storno',2 " & _
                "UNION ALL SELECT  400,'Ponude UGO - pregled',2 " & _
                "UNION ALL SELECT  401,'Ponude UGO - unos',2 " & _
                "UNION ALL SELECT  402,'Ponude UGO - promjena',2 " & _
                "UNION ALL SELECT  403,'Ponude UGO - zaključenje',2 " & _
                "UNION ALL SELECT  404,'Ponude UGO - storno',2 " & _
                "UNION ALL SELECT  405,'Ponude TRG - pregled',2 " & _
                "UNION ALL SELECT  406,'Ponude TRG - unos',2 " & _
                "UNION ALL SELECT  407,'Ponude TRG - promjena',2 " & _
                "UNION ALL SELECT  408,'Ponude TRG - zaključenje',2 " & _
                "UNION ALL SELECT  409,'Ponude TRG - storno',2 " & _
                "UNION ALL SELECT  410,'Otpremnice TRG - pregled',2 " & _
                "UNION ALL SELECT  411,'Otpremnice TRG - unos',2 " & _
                "UNION ALL SELECT  412,'Otpremnice TRG - promjena',2 " & _
                "UNION ALL SELECT  413,'Otpremnice TRG - zaključenje',2 " & _
                "UNION ALL SELECT  414,'Otpremnice TRG - storno',2 " & _
                "UNION ALL SELECT  415,'Otpremnice UGO - pregled',2 " & _
                "UNION ALL SELECT  416,'Otpremnice UGO - unos',2 " & _
                "UNION ALL SELECT  417,'Otpremnice UGO - promjena',2 " & _
                "UNION ALL SELECT  418,'Otpremnice UGO - zaključenje',2 " & _
                "UNION ALL SELECT  419,'Otpremnice UGO - storno',2 " & _
                "UNION ALL SELECT  420,'Inventura UGO - ispis liste',2 " & _
                "UNION ALL SELECT  421,'Inventura TRG - ispis liste',2 " & _
                "UNION ALL SELECT  422,'Stanje šankova',2 " & _
                "UNION ALL SELECT  423,'Stanje šankova - zbirno',2 " & _
                "UNION ALL SELECT  424,'Brzi odjeli - zbirno',4 " & _
                "UNION ALL SELECT  425,'Otvaranje stolova',4 " & _
                "UNION ALL SELECT  426,'Grafički prikaz stolova',4 " & _
                "UNION ALL SELECT  427,'Menu designer - priprema',1 " & _
                "UNION ALL SELECT  428,'Transformacija artikla pri promjeni MT',4 " & _
                "UNION ALL SELECT  429,'Dnevna ponuda',1 " & _
                "UNION ALL SELECT  430,'Orderman - prijava terminala',4 " & _
                "UNION ALL SELECT  431,'Orderman - menu card',4 " & _
                "UNION ALL SELECT  432,'Sortiranje artikala i odjela',4 " & _
                "UNION ALL SELECT  433,'Export podataka - 4D WAND',4 " & _
                "UNION ALL SELECT  434,'Export podataka - SYVEREL',4 " & _
                "UNION ALL SELECT  435,'Export podataka - Boltano',4 " & _
                "UNION ALL SELECT  436,'Export podataka - Nielsen',4 " & _
                "UNION ALL SELECT  437,'Export podataka - QiQo',4 " & _
                "UNION ALL SELECT  438,'Export podataka - Ritam',4 " & _
                "UNION ALL SELECT  439,'Export podataka - Synesis',4 " & _
                "UNION ALL SELECT  440,'Definicija sheme knjiženja',4 " & _
                "UNION ALL SELECT  441,'Pregled dokumenata VK',4 " & _
                "UNION ALL SELECT  442,'ONE CLICK pregled',3 " & _
                "UNION ALL SELECT  443,'Ažuriranje normativa za prodanu robu',4 " & _
                "UNION ALL SELECT  444,'Kontrola i ispravak normativa',4 " & _
                "UNION ALL SELECT  445,'Ažuriranje zapisnika o promijeni cijena',4 " & _
                "UNION ALL SELECT  446,'Ažuriranje knjige IRA',4 " & _
                "UNION ALL SELECT  447,'Kreiranje početnog stanja',4 " & _
                "UNION ALL SELECT  448,'Unos ulaznih računa',4 " & _
                "UNION ALL SELECT  449,'Backup baze podataka',4 " & _
                "UNION ALL SELECT  450,'Pregled Log-a',4 " & _
                "UNION ALL SELECT  451,'Opcije SmartOFFICE',4 " & _
                "UNION ALL SELECT  452,'Adresar evidencijski',1 " & _
                "UNION ALL SELECT  453,'Šankovi - usklađenje',1 " & _
                "UNION ALL SELECT  454,'Inventurna lista bez pripreme',2 " & _
                "UNION ALL SELECT  455,'Pregled ulaza robe',3 " & _
                "UNION ALL SELECT  456,'Nabava po dobavljaču i artiklu',3 " & _
                "UNION ALL SELECT  457,'Ulaz - izlaz ambalaže',3 " & _
                "UNION ALL SELECT  458,'Rekapitulacija poreza po vrstama plaćanja',3 " & _
                "UNION ALL SELECT  459,'Promet po naplatnim mjestima',3 " & _
                "UNION ALL SELECT  460,'Pregled prodaje - zaključene',3 " & _
                "UNION ALL SELECT  461,'Nabava artikla (robno-financijski)',3 " & _
                "UNION ALL SELECT  462,'Promet po mjestima troška',3 " & _
                "UNION ALL SELECT  463,'Prodaja artikla po vrsti plaćanja',3 " & _
                "UNION ALL SELECT  464,'Pregled prodaje (detaljno)',3 " & _
                "UNION ALL SELECT  465,'Pregled R1 računa',3 " & _
                "UNION ALL SELECT  466,'Pregled storno računa',3 " & _
                "UNION ALL SELECT  467,'Broj izdanih računa po grupi artikala',3 " & _
                "UNION ALL SELECT  468,'Računi - vremenski',3 " & _
                "UNION ALL SELECT  469,'Specifikacija izdanih računa',3 " & _
                "UNION ALL SELECT  470,'Knjiga prometa i zaključno stanje',3 " & _
                "UNION ALL SELECT  471,'Međuskladišni izlazi bez ulaza',3 " & _
                "UNION ALL SELECT  472,'URE, IRE i kartice partnera',3 " & _
                "UNION ALL SELECT  473,'Slijedivost zaprimanja robe',3 " & _
                "UNION ALL SELECT  474,'Proizvodne kalkulacije',2 " & _
                "UNION ALL SELECT  475,'Stanje zaliha',3 " & _
                "UNION ALL SELECT  476,'Stanje zaliha bez nabavnih cijena',3 " & _
                "UNION ALL SELECT  477,'Zalihe na udaljenim mjestima troška',3 " & _
                "UNION ALL SELECT  478,'Robno-financijski pregled zaliha',3 " & _
                "UNION ALL SELECT  479,'Usporedni pregled utroška po mjestima troška',3 " & _
                "UNION ALL SELECT  480,'Pregled usklađenja zaliha',3 " & _
                "UNION ALL SELECT  481,'Prvi i maksimalni odlazak u minus',3 " & _
                "UNION ALL SELECT  482,'Evidencija radnog vremena',3 " & _
                "UNION ALL SELECT  483,'Realizacija po operaterima',3 " & _
                "UNION ALL SELECT  484,'Pregled narudžbi',3 " & _
                "UNION ALL SELECT  485,'Minimalne količine',3 " & _
                "UNION ALL SELECT  486,'Korištenje reprezentacije',3 " & _
                "UNION ALL SELECT  487,'Loyalty kartice',3 " & _
                "UNION ALL SELECT  488,'Usporedni pregled cijena po mjestima troška',3 " & _
                "UNION ALL SELECT  489,'Subvencionirana prehrana',3 " & _
                "UNION ALL SELECT  490,'Promet JUTRO/DAN/NOĆ',3 " & _
                "UNION ALL SELECT  491,'Prodaja grupe artikala u odnosu na promet',3 " & _
                "UNION ALL SELECT  492,'Proizvedeni i utrošeni artikli',3 " & _
                "UNION ALL SELECT  493,'Proizvedeni artikli sa stanjem',3 " & _
                "UNION ALL SELECT  494,'Prodaja Menu artikala',3 " & _
                "UNION ALL SELECT  495,'Statistika artikla',3 " & _
                "UNION ALL SELECT  496,'Prodaja MT/godina/mjesec',3 " & _
                "UNION ALL SELECT  497,'Prometi po kupcima',3 " & _
                "UNION ALL SELECT  498,'Pregled prodaje po satima',3 " & _
                "UNION ALL SELECT  499,'Grafički prikaz prodaje po satima',3 " & _
                "UNION ALL SELECT  500,'Pregled prodaje - nezaključene',3 " & _
                "UNION ALL SELECT  501,'Neprodani artikli',3 " & _
                "UNION ALL SELECT  502,'Artikli - brzi unos',1 " & _
                "UNION ALL SELECT  503,'Pregled UGO artikala bez normativa',3 " & _
                "UNION ALL SELECT  504,'Loyalty - definiranje kartica',1 " & _
                "UNION ALL SELECT  505,'Loyalty - postavke bodovanje',1 " & _
                "UNION ALL SELECT  506,'Loyalty - artikli',1 " & _
                "UNION ALL SELECT  507,'Loyalty - kopiranje kartica',1 " & _
                "UNION ALL SELECT  508,'Kalo - pregled',2 " & _
                "UNION ALL SELECT  509,'Kalo - unos',2 " & _
                "UNION ALL SELECT  510,'Kalo - promjena',2 " & _
                "UNION ALL SELECT  511,'Kalo - zaključenje',2 " & _
                "UNION ALL SELECT  512,'Kalo - storno',2 " & _
                "UNION ALL SELECT  513,'Ispis ponude više puta',6  " & _
                "UNION ALL SELECT  514,'Realizacija po identifikatorima',3  " & _
                "UNION ALL SELECT  515,'Spajanje artikala',3 " & _
                "UNION ALL SELECT  516,'Dostavljači',1 " & _
                "UNION ALL SELECT  517,'BH Knjiga šanka',3 " & _
                "UNION ALL SELECT  518,'BH Kalkulacija hrane',3 " & _
                "UNION ALL SELECT  519,'Stanje zaliha (Trgovina)', 3 " & _
                "UNION ALL SELECT  520,'Uvoz studentske prehrane ', 4 " & _
                "UNION ALL SELECT  521,'Knjiga prometa - ugostiteljstvo ', 3 " & _
                "UNION ALL SELECT  522,'Pregled prodaje po odjelima (grupama artikla) ', 3 " & _
                "UNION ALL SELECT  523,'Konzumacija osoblja ', 3 "

            ' The whole list of 523 rows goes to the server as one INSERT … SELECT statement. The
            ' rows are therefore written together, and a single bad row fails all of them. A new
            ' option has to be added as another UNION ALL fragment before the closing quote. Its
            ' IDOpcije must not be used elsewhere in the list, and its last value must be one of
            ' the group IDs 1 to 6 inserted above. Like the other fragments, it needs a trailing
            ' space so the next keyword stays separate when the strings are joined.
            SQLCmnd.CommandText = sSQL
            ' This is the largest step. A conversion or constraint error in any one of the 523
            ' rows fails the whole INSERT. The Catch then also undoes both truncations, so the old
            ' contents come back.
            SQLCmnd.ExecuteNonQuery()

            ' Only here do the truncations and inserts become visible to other sessions. The locks
            ' taken by TRUNCATE are released at this point, so readers waiting on these tables
            ' continue.
            SQLTran.Commit()
        Catch ex As Exception
            ' This undoes both truncations and both inserts, leaving the previous rows and
            ' identity seed as they were before the call. The exception is then rethrown, so the
            ' caller sees that the rebuild did not finish. The
            ' connection stays open, and if one was passed in it remains assigned to myConnection.
            If SQLTran.Connection IsNot Nothing Then SQLTran.Rollback()
            ' A plain Throw rethrows the caught exception object with its original stack trace.
            ' The caller therefore sees the actual SqlException from the failing step, such as a
            ' TRUNCATE permission error or a conversion error in the options insert, without a
            ' wrapper. The check on SQLTran.Connection before Rollback skips the call when the
            ' transaction has already ended. For example, after a server-side abort SqlClient sets
            ' that property to Nothing. Calling Rollback then would raise
            ' InvalidOperationException in place of the original error.
            Throw
        End Try

    End Sub


End Module
