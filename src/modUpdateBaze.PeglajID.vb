' Converts the document header tables of a SQL Server database from identity-generated IDs to
' composite numbers built from each row's own columns, and relinks their item tables to the new
' values. A version gate runs first: the database version in Config is compared with the version
' last recorded in the registry for this server and database, and the work starts only when Config
' is newer. Each header table then goes through one fixed sequence: drop its constraints and
' unique indexes, insert a copy of every row with the new ID while the old ID is parked in
' UserLast and the text 'aaa' in UserStorno, repoint the item rows by matching UserLast, delete
' the unmarked originals, clear the marker and rebuild the keys. All statements go through one
' SqlCommand bound to the caller's connection and the module-level transaction. A registry flag
' saved at the end keeps the whole conversion from running again for this user.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Data.Common
Imports DevExpress.Utils

Partial Module modUpdateBaze



    ''' <summary>
    ''' Rebuilds the ID of every header table below as a composite number built from its own
    ''' columns, repoints the item rows at the new IDs, and recreates the keys and indexes. Each
    ''' table runs in its own Try block. A failure shows a message and moves on to the next table.
    ''' </summary>
    Public Sub PeglajID1(ByVal mServer As String, ByVal mBaza As String, Optional ByVal myConnection As SqlConnection = Nothing)

        ' The flag lives in the registry of the current user under a fixed key that does not
        ' include the server or database name. Once it is "1", this sub does nothing for any
        ' database opened from this machine and user.
        If GetSetting("Bratenex", "UpdateID", "UpdateID", "0") = "1" Then
        Else

            ' Declared with no element type, so these are Object arrays. Split later assigns them
            ' String arrays of its own length, which replace the two-slot arrays made by the ReDim
            ' lines.
            Dim Verzije()
            Dim Dijelovi()
            Dim DijeloviBaze()

            Dim CommStr As SqlCommand
            ' Set to True only when the comparison below finds the recorded version older than the
            ' Config version. While it is False, the sub returns before any table is touched.
            Dim NovaVerzija As Boolean


            ' Holds the text of the statement being run. When a table block fails, sSQL still
            ' holds the statement that raised the error, although the messages in the Catch blocks
            ' show only ex.Message.
            Dim sSQL As String
            ' Receives the Config query. Only the VerzijaDB value of its first row is ever read.
            Dim dt As DataTable

            '----------------------------------
            Dim mVerzija As String
            ' mVerzija and mSubVerzija are built one character at a time from the recorded version
            ' string, so both must start empty before the loops below run.
            Dim mSubVerzija As String
            ' mServer2 and mBaza2 form the registry value name "LastVer" + server + database. With
            ' server S1 and database B1 the name is LastVerS1B1, so each pair keeps its own
            ' recorded version, unlike the UpdateID flag checked at the top.
            Dim mServer2 As String
            Dim mBaza2 As String
            ' i walks the characters of the recorded version up to the first dot, and j walks the
            ' characters after that dot up to the next one.
            Dim i As Integer
            Dim j As Integer

            ' Gives each array two slots ahead of the Try. Split later replaces them, so these
            ' sizes place no limit on what the split can return.
            ReDim Verzije(0 To 1)
            ReDim DijeloviBaze(0 To 1)
            ReDim Dijelovi(0 To 1)


            '----------------------------------
            Try

                ' Starts False so that only the version comparison below can switch the rebuild
                ' on.
                NovaVerzija = False
                dt = Nothing
                ' Config needs at least one row. An empty result makes Rows(0) throw, and the
                ' Catch below reports it before leaving the sub.
                dt = modSmartOffice.SelectResult("Select VerzijaDB from Config", Nothing, True)

                ' VerzijaDB must look like "major-minor,x-y". Only the part before the comma is
                ' used for the version check. If there is no comma, no row, or no dash in the
                ' first part, an exception is thrown and handled by the Catch below.
                Verzije = Split(dt.Rows(0).Item("VerzijaDB"), ",")
                ' Example: VerzijaDB "5-13,2-1" gives Verzije ("5-13", "2-1") and then Dijelovi
                ' ("5", "13"). That is major 5 and minor 13 for the comparison below.
                Dijelovi = Split(Verzije(0), "-")
                ' Reading Verzije(1) here is what turns a VerzijaDB without a comma into an
                ' exception. Split then returns one element, and index 1 is out of range.
                DijeloviBaze = Split(Verzije(1), "-")
                mServer2 = mServer
                mBaza2 = mBaza
                ' Both parts start empty because the loops below only ever append characters to
                ' them.
                mSubVerzija = ""
                mVerzija = ""

                ' Reads the last version recorded for this server and database pair, for example
                ' "5.12.3". Characters before the first dot form mVerzija ("5"). Characters after
                ' it, up to the next dot, form mSubVerzija ("12").
                For i = 1 To Len(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""))
                    ' GetSetting returns the empty default when no version has been recorded. Len
                    ' is then 0, neither loop runs, and both parts stay empty. The To bound of a
                    ' VB For loop is computed once when the loop starts, while inside the loops
                    ' the value is fetched from the registry again on every pass.
                    If Mid(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""), i, 1) = "." Then
                        ' j starts one past the first dot. Example: for "5.12.3" the dot is at i =
                        ' 2, so j runs from 3 and collects "1" and "2".
                        For j = i + 1 To Len(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""))
                            If Mid(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""), j, 1) = "." Then
                                ' A second dot ends the minor part. For "5.12.3" the loop stops at
                                ' j = 5, so the third part "3" takes no part in the comparison.
                                Exit For
                            Else
                                ' Characters are kept as they are, digits or not. Val later reads
                                ' only the leading digits, so a minor part "12b" still counts as
                                ' 12, while "b12" counts as 0.
                                mSubVerzija = mSubVerzija + Mid(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""), j, 1)
                            End If
                        Next
                        ' Ends the outer loop once the first dot is handled, so no character after
                        ' that dot is added to mVerzija.
                        Exit For
                    Else
                        ' Every character before the first dot goes to the major part. A recorded
                        ' string without any dot, such as "7", ends up wholly in mVerzija, and
                        ' mSubVerzija stays empty.
                        mVerzija = mVerzija + Mid(GetSetting(modSmartOffice.myEXEname, "Temp", "LastVer" + mServer2 + mBaza2, ""), i, 1)
                    End If
                Next

                ' Assigning the number 0 to a String variable stores "0", so Val below sees 0
                ' rather than an empty string.
                If mSubVerzija = "" Then mSubVerzija = 0
                If mVerzija = "" Then mVerzija = 0
                ' The rebuild runs only when the recorded last version is older than the database
                ' version in Config. If nothing was recorded, both parts default to 0.
                If Val(mVerzija) < Val(Dijelovi(0)) Or (Val(mVerzija) = Val(Dijelovi(0)) And Val(mSubVerzija) < Val(Dijelovi(1))) Then NovaVerzija = True
                ' Example: recorded "5.13" and Config "5-13,..." satisfy neither test, so the sub
                ' leaves here without changing any table and without saving the UpdateID flag, and
                ' the check repeats on the next call. The condition above uses Or and And, which
                ' evaluate both sides, so Dijelovi(1) is read even when the major numbers alone
                ' decide.
                If NovaVerzija = False Then Exit Sub

            Catch ex As Exception
                ' Only ex.Message is shown. No table has been touched yet at this point.
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Update DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The sub leaves here without saving the flag, so the upgrade is tried again on
                ' the next call. This covers a missing Config row, a VerzijaDB without a comma or
                ' dash, and an unreadable version.
                Exit Sub
            End Try

            '-----------------------------------------------------

            sSQL = ""
            ' Every statement below reuses this one command, with the shared mTransaction and the
            ' caller's connection. myConnection must be open. If it is left at Nothing, every
            ' table block fails on its first ExecuteNonQuery and is reported, but the flag is
            ' still saved.
            CommStr = New SqlCommand("", myConnection, modSmartOffice.mTransaction)
            ' No time limit. Each block copies and deletes a whole table, so any finite timeout
            ' could abort it partway.
            CommStr.CommandTimeout = 0

            ' Receipt block. PrimkeG holds the headers, and PrimkeS and PrimkeT hold rows tied to
            ' them. An error at any step jumps to the Catch and leaves the tables as the last
            ' completed step left them, for example with the originals already deleted but no
            ' primary key yet.
            Try


                ' The foreign keys pointing at PrimkeG must go first. SQL Server refuses to drop a
                ' primary key that a foreign key still references, and the item rows would also
                ' block deleting the original headers.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_PrimkeT_PrimkeG]') AND parent_object_id = OBJECT_ID(N'[dbo].[PrimkeT]')) ALTER TABLE [dbo].[PrimkeT] DROP CONSTRAINT [FK_PrimkeT_PrimkeG]"
                ' Setting CommandText and calling ExecuteNonQuery is the pattern for every
                ' statement below. The returned row count is never looked at, so an UPDATE or
                ' DELETE that matches no rows is not treated as an error.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' PrimkeS refers to the header through IDGlave. Its key is dropped here and added
                ' back near the end of the block WITH NOCHECK.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_PrimkeS_PrimkeG]') AND parent_object_id = OBJECT_ID(N'[dbo].[PrimkeS]')) ALTER TABLE [dbo].[PrimkeS] DROP CONSTRAINT [FK_PrimkeS_PrimkeG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' The key is re-added, clustered on the new IDs, only after the originals are
                ' deleted. The IF EXISTS guards let this step run even when the key is already
                ' missing.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[PrimkeG]') AND name = N'PK_PrimkeG') ALTER TABLE [dbo].[PrimkeG] DROP CONSTRAINT [PK_PrimkeG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' UserStorno is blanked on every original so the later "<> 'aaa'" delete removes
                ' them all. A NULL would not satisfy "<>" and the row would survive, and an
                ' existing 'aaa' would be taken for a copy. UserLast is blanked so that afterwards
                ' only the copies hold old IDs there.
                sSQL = " UPDATE PrimkeG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Copies every receipt header under its new ID: MT, then the last two digits of
                ' Godina, then 0 for 'U', 1 for 'T' or 2 for anything else including NULL, then
                ' BrojPrimke zero-padded to 10 digits. Example: MT 12, Godina 2015, 'T', number
                ' 345 gives 121510000000345.
                sSQL = " SET IDENTITY_INSERT PrimkeG ON; " &
    "INSERT INTO PrimkeG " &
    "           (ID, [MT] " &
    "           ,[Godina] " &
    "           ,[BrojPrimke] " &
    "           ,[Datum] " &
    "           ,[PartnerID] " &
    "           ,[Otpremnica] " &
    "           ,[Racun] " &
    "           ,[Zakljuceno] " &
    "           ,[Storno] " &
    "           ,[VrstaSkladista] " &
    "           ,[UserOrg] " &
    "           ,[DatumOrg] " &
    "           ,[UserLast] " &
    "           ,[DatumLast] " &
    "           ,[UserZaklj] " &
    "           ,[DatumZaklj] " &
    "           ,[UserStorno] " &
    "           ,[DatumStorno] " &
    "           ,[ExportZaklj] " &
    "           ,[ExportStorno] " &
    "           ,[Z] " &
    "           ,[RealDatumZaklj] " &
    "           ,[RealDatumStorno] " &
    "           ,[DatumOtklj] " &
    "           ,[UserOtklj] " &
    "           ,[VanjskiID] " &
    "           ,[LorrarenStatus]) " &
    "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(BrojPrimke, 10), SPACE(1), '0') " &
    "            ,MT " &
    "            ,Godina " &
    "            ,BrojPrimke " &
    "            ,Datum " &
    "            ,PartnerID " &
    "            ,Otpremnica " &
    "            ,Racun " &
    "            ,Zakljuceno " &
    "            ,Storno " &
    "            ,VrstaSkladista " &
    "            ,UserOrg " &
    "            ,DatumOrg " &
    "            ,ID " &
    "            ,DatumLast " &
    "            ,UserZaklj " &
    "            ,DatumZaklj " &
    "            ,'aaa' " &
    "            ,DatumStorno " &
    "            ,ExportZaklj " &
    "            ,ExportStorno " &
    "            ,Z " &
    "            ,RealDatumZaklj " &
    "            ,RealDatumStorno " &
    "            ,DatumOtklj " &
    "            ,UserOtklj " &
    "            ,VanjskiID " &
    "            ,LorrarenStatus " &
    "            from PrimkeG; " &
    "            SET IDENTITY_INSERT PrimkeG OFF"
                ' The composite string is converted implicitly to the type of ID. Under the
                ' default CONCAT_NULL_YIELDS_NULL setting, a NULL MT, Godina or BrojPrimke makes
                ' the whole string NULL. A BrojPrimke wider than 10 digits makes STR return
                ' asterisks. Either case makes this INSERT fail. The result has at least 14
                ' digits, beyond the int range, so the insert can succeed only if ID has a wider
                ' numeric type.
                CommStr.CommandText = sSQL
                ' After this INSERT the table holds each original, with an empty UserStorno,
                ' beside its copy, which has 'aaa' and the old ID in UserLast. Example: original
                ' ID 57 gets a copy with ID 121510000000345 and UserLast holding 57. SQL Server
                ' also moves the table's current identity value up to the largest inserted ID, so
                ' headers added later are numbered after it.
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
     "     PrimkeS  SET " &
     "     PrimkeS.idglave = PrimkeG.ID FROM " &
     "     PrimkeG  INNER JOIN " &
     "     PrimkeS  ON " &
     "     PrimkeS.idglave = PrimkeG.UserLast " &
     "    where PrimkeG.UserStorno='aaa'"
                ' Repoints each item row from the old header ID to the new one. The match is made
                ' through UserLast, and only against the copies marked 'aaa'. This must run before
                ' the originals are deleted, because afterwards the old ID is no longer paired
                ' with the new one anywhere.
                CommStr.CommandText = sSQL
                ' Item rows are matched by value only. A row whose IDGlave equals no old header ID
                ' matches no copy and keeps its value.
                CommStr.ExecuteNonQuery()


                ' PrimkeT is updated from the same copies as PrimkeS. The order of these two
                ' updates does not matter, because each only reads PrimkeG and writes its own
                ' table.
                sSQL = " UPDATE " &
     "     PrimkeT  SET " &
     "     PrimkeT.id = PrimkeG.ID FROM " &
     "     PrimkeG  INNER JOIN " &
     "     PrimkeT  ON " &
     "     PrimkeT.id = PrimkeG.UserLast " &
     "    where PrimkeG.UserStorno='aaa'"
                ' PrimkeT is linked through its own id column rather than an IDGlave column, so it
                ' is repointed separately with the same UserLast match.
                CommStr.CommandText = sSQL
                ' After this statement, every PrimkeT row that held 57 holds 121510000000345,
                ' matching the copy created from header 57.
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from PrimkeG where UserStorno<>'aaa'"
                ' Removes every original header and keeps only the copies. Item rows whose old
                ' header ID matched no copy keep pointing at an ID that no longer exists.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' Clears the copy marker. Afterwards every header has an empty UserStorno,
                ' whatever it held before the upgrade.
                sSQL = " update PrimkeG set UserStorno=''"
                CommStr.CommandText = sSQL
                ' UserLast is not cleared, so after this block it still holds each header's old
                ' ID, while UserStorno is empty everywhere.
                CommStr.ExecuteNonQuery()

                ' Fails if two headers received the same composite ID, for example the same MT,
                ' the same last two year digits, the same storage type and the same number. The
                ' Catch then skips the foreign keys that follow.
                sSQL = " ALTER TABLE [dbo].[PrimkeG] ADD  CONSTRAINT [PK_PrimkeG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                ' Clustering on ID rebuilds the table in ID order. With ONLINE = OFF, other access
                ' to PrimkeG is blocked while the index is built.
                CommStr.ExecuteNonQuery()

                ' WITH NOCHECK adds the key without validating existing item rows. The second
                ' ALTER only enables it for future writes, so unmatched old rows are tolerated.
                sSQL = " ALTER TABLE [dbo].[PrimkeS]  WITH NOCHECK ADD  CONSTRAINT [FK_PrimkeS_PrimkeG] FOREIGN KEY([IDGlave]) REFERENCES [dbo].[PrimkeG] ([ID]) ALTER TABLE [dbo].[PrimkeS] CHECK CONSTRAINT [FK_PrimkeS_PrimkeG]"
                CommStr.CommandText = sSQL
                ' With the PrimkeS key back, new or changed PrimkeS rows must name an existing
                ' PrimkeG ID from now on. Rows that were not repointed stay as they were.
                CommStr.ExecuteNonQuery()

                ' WITH CHECK validates every existing PrimkeT row. One row not repointed to a
                ' surviving header makes this statement fail.
                sSQL = " ALTER TABLE [dbo].[PrimkeT]  WITH CHECK ADD  CONSTRAINT [FK_PrimkeT_PrimkeG] FOREIGN KEY([ID]) REFERENCES [dbo].[PrimkeG] ([ID]) ALTER TABLE [dbo].[PrimkeT] CHECK CONSTRAINT [FK_PrimkeT_PrimkeG]"
                CommStr.CommandText = sSQL
                ' If only this last statement fails, the primary key and the PrimkeS key from the
                ' two statements before stay in place, and only the PrimkeT key is missing.
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                ' Only reports the error. Nothing in this method rolls back the statements of this
                ' block that already ran, and the next table is processed anyway.
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID PRIMKE" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


            '****************************************************************************************************************
            Try

                ' MedjusklG block. MedjusklG has one item table, MedjusklS, so one foreign key is
                ' dropped here and one is re-added near the end.
                sSQL = "IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_MedjusklS_MedjusklG]') AND parent_object_id = OBJECT_ID(N'[dbo].[MedjusklS]')) ALTER TABLE [dbo].[MedjusklS] DROP CONSTRAINT [FK_MedjusklS_MedjusklG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Without the primary key, nothing rejects a copy whose new ID equals another
                ' row's ID. Such duplicates only surface when the key is re-added at the end of
                ' the block.
                sSQL = "IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[MedjusklG]') AND name = N'PK_MedjusklG') ALTER TABLE [dbo].[MedjusklG] DROP CONSTRAINT [PK_MedjusklG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' Blanks the same two columns as in the receipt block, for the same reason, before
                ' the copies below fill them.
                sSQL = " UPDATE MedjusklG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' Copies the incoming transfers (Ulaz = 1) with Dopremno, zero-padded to 5, as the
                ' prefix. Then come the two year digits, 1 for Ulaz, the storage-type digit, and
                ' RbMedjuskl padded to 9. Example: Dopremno 7, 2014, 'U', number 88 gives
                ' 000071410000000088, stored as 71410000000088.
                sSQL = " SET IDENTITY_INSERT MedjusklG ON " &
        "INSERT INTO [MedjusklG] " &
        "           (ID,[Otpremno] " &
        "         ,[Dopremno] " &
        "           ,[Datum] " &
        "           ,[Godina] " &
        "           ,[RbMedjuskl] " &
        "           ,[Napomena] " &
        "           ,[VrstaSkladista] " &
        "           ,[Ulaz] " &
        "           ,[Storno] " &
        "           ,[Zakljuceno] " &
        "           ,[UserOrg] " &
        "           ,[DatumOrg] " &
        "           ,[UserLast] " &
        "           ,[DatumLast] " &
        "           ,[UserZaklj] " &
        "           ,[DatumZaklj] " &
        "           ,[UserStorno] " &
        "           ,[DatumStorno] " &
        "           ,[ExportZaklj] " &
        "           ,[ExportStorno] " &
        "           ,[Z] " &
        "           ,[IDOrg] " &
        "           ,[RealDatumZaklj] " &
        "           ,[RealDatumStorno] " &
        "           ,[SmartCommStatus])  " &
        "Select REPLACE(STR(medjusklg.dopremno, 5), SPACE(1), '0') + substring(convert(varchar,Medjusklg.Godina),3,2) + " &
        " case when MedjusklG.Ulaz=0 then '0' else '1' end + " &
        " case when MedjusklG.VrstaSkladista='U' then '0' when MedjusklG.VrstaSkladista='T' then '1' else '2' end + " &
        " REPLACE(STR(medjusklg.RbMedjuskl, 9), SPACE(1), '0') " &
        "           ,Otpremno " &
        "           ,Dopremno " &
        "           ,Datum " &
        "           ,Godina " &
        "           ,RbMedjuskl " &
        "           ,Napomena " &
        "           ,VrstaSkladista " &
        "           ,Ulaz " &
        "           ,Storno " &
        "           ,Zakljuceno " &
        "           ,UserOrg " &
        "           ,DatumOrg " &
        "           ,ID " &
        "           ,DatumLast " &
        "           ,UserZaklj " &
        "           ,DatumZaklj " &
        "           ,'aaa' " &
        "           ,DatumStorno " &
        "           ,ExportZaklj " &
        "           ,ExportStorno " &
        "           ,Z " &
        "           ,IDOrg " &
        "           ,RealDatumZaklj " &
        "           ,RealDatumStorno " &
        "           ,SmartCommStatus " &
        "           from MedjusklG where Ulaz=1 " &
        "           SET IDENTITY_INSERT MedjusklG OFF"
                ' Dopremno is padded to 5 digits. A value above 99999 turns STR's output into
                ' asterisks and the insert fails. Because this is a single statement, no copies
                ' from it remain, and the Catch ends the block.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()



                ' Copies the outgoing transfers (Ulaz = 0) with Otpremno as the prefix and 0 as
                ' the Ulaz digit, so they never share an ID with the incoming copies. Rows whose
                ' Ulaz is neither 0 nor 1, or is NULL, are copied by neither insert and are
                ' deleted with the originals.
                sSQL = " SET IDENTITY_INSERT MedjusklG ON " &
        "INSERT INTO [MedjusklG] " &
        "           (ID,[Otpremno] " &
        "         ,[Dopremno] " &
        "           ,[Datum] " &
        "           ,[Godina] " &
        "           ,[RbMedjuskl] " &
        "           ,[Napomena] " &
        "           ,[VrstaSkladista] " &
        "           ,[Ulaz] " &
        "           ,[Storno] " &
        "           ,[Zakljuceno] " &
        "           ,[UserOrg] " &
        "           ,[DatumOrg] " &
        "           ,[UserLast] " &
        "           ,[DatumLast] " &
        "           ,[UserZaklj] " &
        "           ,[DatumZaklj] " &
        "           ,[UserStorno] " &
        "           ,[DatumStorno] " &
        "           ,[ExportZaklj] " &
        "           ,[ExportStorno] " &
        "           ,[Z] " &
        "           ,[IDOrg] " &
        "           ,[RealDatumZaklj] " &
        "           ,[RealDatumStorno] " &
        "           ,[SmartCommStatus])  " &
        "Select REPLACE(STR(medjusklg.otpremno, 5), SPACE(1), '0') + substring(convert(varchar,Medjusklg.Godina),3,2) + " &
        " case when MedjusklG.Ulaz=0 then '0' else '1' end + " &
        " case when MedjusklG.VrstaSkladista='U' then '0' when MedjusklG.VrstaSkladista='T' then '1' else '2' end + " &
        " REPLACE(STR(medjusklg.RbMedjuskl, 9), SPACE(1), '0') " &
        "           ,Otpremno " &
        "           ,Dopremno " &
        "           ,Datum " &
        "           ,Godina " &
        "           ,RbMedjuskl " &
        "           ,Napomena " &
        "           ,VrstaSkladista " &
        "           ,Ulaz " &
        "           ,Storno " &
        "           ,Zakljuceno " &
        "           ,UserOrg " &
        "           ,DatumOrg " &
        "           ,ID " &
        "           ,DatumLast " &
        "           ,UserZaklj " &
        "           ,DatumZaklj " &
        "           ,'aaa' " &
        "           ,DatumStorno " &
        "           ,ExportZaklj " &
        "           ,ExportStorno " &
        "           ,Z " &
        "           ,IDOrg " &
        "           ,RealDatumZaklj " &
        "           ,RealDatumStorno " &
        "           ,SmartCommStatus " &
        "           from MedjusklG where Ulaz=0 " &
        "           SET IDENTITY_INSERT MedjusklG OFF"
                ' The WHERE Ulaz=0 filter does not pick up the copies made by the first insert,
                ' because those keep Ulaz = 1. Example: Otpremno 3, 2014, 'T', number 5 gives
                ' 000031401000000005, stored as 31401000000005.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------

                sSQL = " UPDATE " &
        "             MedjusklS  SET " &
        "             MedjusklS.idglave = MedjusklG.ID FROM " &
        "             MedjusklG  INNER JOIN " &
        "             MedjusklS  ON " &
        "             MedjusklS.idglave = MedjusklG.UserLast " &
        "             where MedjusklG.UserStorno='aaa'"
                ' The one item table of the transfers is repointed through UserLast, the same way
                ' as for the receipts.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " delete from MedjusklG where UserStorno<>'aaa'"
                ' Removes the originals, including rows whose Ulaz is outside 0 and 1 and which
                ' therefore got no copy. Their MedjusklS rows are not removed and keep the old
                ' header ID.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update MedjusklG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Example of a collision: two outgoing transfers with the same Otpremno, the same
                ' last two digits of Godina, the same storage type and the same RbMedjuskl get the
                ' same ID, and this ALTER fails.
                sSQL = " ALTER TABLE [dbo].[MedjusklG] ADD  CONSTRAINT [PK_MedjusklG] PRIMARY KEY CLUSTERED " &
                       "([ID] ASC " &
                       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " ALTER TABLE [dbo].[MedjusklS]  WITH NOCHECK ADD  CONSTRAINT [FK_MedjusklS_MedjusklG] FOREIGN KEY([IDGlave]) " &
                       "REFERENCES [dbo].[MedjusklG] ([ID]) ALTER TABLE [dbo].[MedjusklS] CHECK CONSTRAINT [FK_MedjusklS_MedjusklG]"

                CommStr.CommandText = sSQL
                ' The key is added WITH NOCHECK, as for PrimkeS, so MedjusklS rows left on old IDs
                ' do not stop it.
                CommStr.ExecuteNonQuery()


            Catch ex As Exception
                ' Reports the error of the failing step and carries on with the PovratG block.
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID MEDJUSKLG" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            '****************************************************************************************************************
            Try

                ' PovratG block. PovratS is the one item table and refers to the header through
                ' IDGlave.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_PovratS_PovratG]') AND parent_object_id = OBJECT_ID(N'[dbo].[PovratS]')) ALTER TABLE [dbo].[PovratS] DROP CONSTRAINT [FK_PovratS_PovratG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[PovratG]') AND name = N'PK_PovratG') ALTER TABLE [dbo].[PovratG] DROP CONSTRAINT [PK_PovratG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE PovratG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using BrojPovrata as the 10-digit number.
                sSQL = " SET IDENTITY_INSERT PovratG ON " &
        "INSERT INTO [PovratG] " &
        "           (ID,[MT] " &
        "           ,[Godina] " &
        "           ,[BrojPovrata] " &
        "           ,[Datum] " &
        "           ,[PartnerID] " &
        "           ,[Napomena] " &
        "           ,[Zakljuceno] " &
        "           ,[Storno] " &
        "           ,[VrstaSkladista] " &
        "           ,[UserOrg] " &
        "           ,[DatumOrg] " &
        "           ,[UserLast] " &
        "           ,[DatumLast] " &
        "           ,[UserZaklj] " &
        "           ,[DatumZaklj] " &
        "           ,[UserStorno] " &
        "           ,[DatumStorno] " &
        "           ,[ExportZaklj] " &
        "           ,[ExportStorno] " &
        "           ,[Z] " &
        "           ,[RealDatumZaklj] " &
        "           ,[RealDatumStorno] " &
        "           ,[LorrarenStatus] " &
        "           ,[DatumOtklj] " &
        "           ,[UserOtklj] " &
        "           ,[VanjskiID] " &
        "           ,[OdjavaProdaje] " &
        "           ,[PeriodOdjaveProdajeOd] " &
        "           ,[PeriodOdjaveProdajeDo] " &
        "           ,[DatumOdjaveProdaje])  " &
        "    Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(BrojPovrata, 10), SPACE(1), '0') " &
        "            ,MT " &
        "            ,Godina " &
        "            ,BrojPovrata " &
        "            ,Datum " &
        "            ,PartnerID " &
        "            ,Napomena " &
        "            ,Zakljuceno " &
        "            ,Storno " &
        "            ,VrstaSkladista " &
        "            ,UserOrg " &
        "            ,DatumOrg " &
        "            ,ID " &
        "            ,DatumLast " &
        "            ,UserZaklj " &
        "            ,DatumZaklj " &
        "           ,'aaa' " &
        "            ,DatumStorno " &
        "            ,ExportZaklj " &
        "            ,ExportStorno " &
        "            ,Z " &
        "            ,RealDatumZaklj " &
        "            ,RealDatumStorno " &
        "            ,LorrarenStatus " &
        "            ,DatumOtklj " &
        "            ,UserOtklj " &
        "            ,VanjskiID " &
        "            ,OdjavaProdaje " &
        "            ,PeriodOdjaveProdajeOd " &
        "            ,PeriodOdjaveProdajeDo " &
        "            ,DatumOdjaveProdaje " &
        "            from PovratG " &
        "            SET IDENTITY_INSERT PovratG OFF"
                ' Example: MT 4, Godina 2013, 'U', BrojPovrata 9 gives 4 + 13 + 0 + 0000000009,
                ' stored as 41300000000009.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             PovratS  SET " &
        "             PovratS.idglave = PovratG.ID FROM " &
        "             PovratG  INNER JOIN " &
        "             PovratS  ON " &
        "             PovratS.idglave = PovratG.UserLast " &
        "             where PovratG.UserStorno='aaa'"
                ' Repoints PovratS through UserLast while the copies are still the only PovratG
                ' rows marked 'aaa'.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from PovratG where UserStorno<>'aaa'"
                ' Deletes the originals now that PovratS points at the copies. Because the foreign
                ' key was dropped, PovratS rows that matched no copy do not block this.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " update PovratG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' This block recreates no unique index on PovratG's number columns, so the primary
                ' key is the only check that two headers did not collapse onto one ID.
                sSQL = " ALTER TABLE [dbo].[PovratG] ADD  CONSTRAINT [PK_PovratG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' WITH NOCHECK again, so PovratS rows still holding an old ID survive the re-added
                ' key.
                sSQL = " ALTER TABLE [dbo].[PovratS]  WITH NOCHECK ADD  CONSTRAINT [FK_PovratS_PovratG] FOREIGN KEY([IDGlave]) REFERENCES [dbo].[PovratG] ([ID]) ALTER TABLE [dbo].[PovratS] CHECK CONSTRAINT [FK_PovratS_PovratG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID POVRAT" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '****************************************************************************************************************
            Try

                ' OtpisG block. OtpisS is the one item table, linked through IDGlave.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_OtpisS_OtpisG]') AND parent_object_id = OBJECT_ID(N'[dbo].[OtpisS]')) ALTER TABLE [dbo].[OtpisS] DROP CONSTRAINT [FK_OtpisS_OtpisG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[OtpisG]') AND name = N'PK_OtpisG') ALTER TABLE [dbo].[OtpisG] DROP CONSTRAINT [PK_OtpisG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " UPDATE OtpisG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using BrojOtpisa. The column list starts with
                ' Godina, then MT, and the SELECT follows that order.
                sSQL = " SET IDENTITY_INSERT OtpisG ON " &
        "INSERT INTO OtpisG " &
        "           (ID,[Godina] " &
        "           ,[MT] " &
        "           ,[BrojOtpisa] " &
        "           ,[Datum] " &
        "           ,[Napomena] " &
        "           ,[Zakljuceno] " &
        "           ,[Storno] " &
        "           ,[VrstaSkladista] " &
        "           ,[UserOrg] " &
        "           ,[DatumOrg] " &
        "           ,[UserLast] " &
        "           ,[DatumLast] " &
        "           ,[UserZaklj] " &
        "           ,[DatumZaklj] " &
        "           ,[UserStorno] " &
        "           ,[DatumStorno] " &
        "           ,[ExportZaklj] " &
        "           ,[ExportStorno] " &
        "           ,[Z] " &
        "           ,[RealDatumZaklj] " &
        "           ,[RealDatumStorno]) " &
        "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(BrojOtpisa, 10), SPACE(1), '0') " &
        "            ,Godina " &
        "            ,MT " &
        "            ,BrojOtpisa " &
        "            ,Datum " &
        "            ,Napomena " &
        "            ,Zakljuceno " &
        "            ,Storno " &
        "            ,VrstaSkladista " &
        "            ,UserOrg " &
        "            ,DatumOrg " &
        "            ,ID " &
        "            ,DatumLast " &
        "            ,UserZaklj " &
        "            ,DatumZaklj " &
        "            ,'aaa' " &
        "            ,DatumStorno " &
        "            ,ExportZaklj " &
        "            ,ExportStorno " &
        "            ,Z " &
        "            ,RealDatumZaklj " &
        "            ,RealDatumStorno " &
        "            from OtpisG " &
        "            SET IDENTITY_INSERT OtpisG OFF"
                ' Example: MT 2, Godina 2017, a VrstaSkladista other than 'U' or 'T', and
                ' BrojOtpisa 5 give 2 + 17 + 2 + 0000000005, stored as 21720000000005. Only the
                ' INSERT column list decides where each selected value goes, so the SELECT must
                ' stay aligned with it position by position.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             OtpisS  SET " &
        "             OtpisS.idglave = OtpisG.ID FROM " &
        "             OtpisG  INNER JOIN " &
        "             OtpisS  ON " &
        "             OtpisS.idglave = OtpisG.UserLast " &
        "             where OtpisG.UserStorno='aaa'"
                ' Repoints OtpisS while UserLast still pairs each old ID with its copy.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from OtpisG where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update OtpisG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' A duplicate composite ID stops the block here. OtpisG is then left without a
                ' primary key and OtpisS without its foreign key.
                sSQL = " ALTER TABLE [dbo].[OtpisG] ADD  CONSTRAINT [PK_OtpisG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"

                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " ALTER TABLE [dbo].[OtpisS]  WITH NOCHECK ADD  CONSTRAINT [FK_OtpisS_OtpisG] FOREIGN KEY([IDGlave]) REFERENCES [dbo].[OtpisG] ([ID]) ALTER TABLE [dbo].[OtpisS] CHECK CONSTRAINT [FK_OtpisS_OtpisG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID OTPIS" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            '****************************************************************************************************************
            Try

                ' ZapisnikG block. ZapisnikS refers to its header through IDZapisnika.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_ZapisnikS_ZapisnikG]') AND parent_object_id = OBJECT_ID(N'[dbo].[ZapisnikS]')) ALTER TABLE [dbo].[ZapisnikS] DROP CONSTRAINT [FK_ZapisnikS_ZapisnikG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[ZapisnikG]') AND name = N'PK_ZapisnikG') ALTER TABLE [dbo].[ZapisnikG] DROP CONSTRAINT [PK_ZapisnikG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE ZapisnikG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using BrojZapisnika.
                sSQL = " SET IDENTITY_INSERT ZapisnikG ON " &
        "INSERT INTO ZapisnikG " &
        "           (ID,[MT] " &
        "           ,[Godina] " &
        "           ,[BrojZapisnika] " &
        "           ,[Datum] " &
        "           ,[DokumentUzrokVrsta] " &
        "           ,[DokumentUzrokID] " &
        "           ,[Zakljuceno] " &
        "           ,[Storno] " &
        "           ,[VrstaSkladista] " &
        "           ,[UserOrg] " &
        "           ,[DatumOrg] " &
        "           ,[UserLast] " &
        "           ,[DatumLast] " &
        "           ,[UserZaklj] " &
        "           ,[DatumZaklj] " &
        "           ,[UserStorno] " &
        "           ,[DatumStorno] " &
        "           ,[ExportZaklj] " &
        "           ,[ExportStorno] " &
        "           ,[Z] " &
        "           ,[RealDatumZaklj] " &
        "           ,[RealDatumStorno] " &
        "           ,[RucnoKreiran]) " &
        "    Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(BrojZapisnika, 10), SPACE(1), '0') " &
        "            ,MT " &
        "            ,Godina " &
        "            ,BrojZapisnika " &
        "            ,Datum " &
        "            ,DokumentUzrokVrsta " &
        "            ,DokumentUzrokID " &
        "            ,Zakljuceno " &
        "            ,Storno " &
        "            ,VrstaSkladista " &
        "            ,UserOrg " &
        "            ,DatumOrg " &
        "            ,ID " &
        "            ,DatumLast " &
        "            ,UserZaklj " &
        "            ,DatumZaklj " &
        "            ,'aaa' " &
        "            ,DatumStorno " &
        "            ,ExportZaklj " &
        "            ,ExportStorno " &
        "            ,Z " &
        "            ,RealDatumZaklj " &
        "            ,RealDatumStorno " &
        "            ,RucnoKreiran " &
        "            from ZapisnikG " &
        "            SET IDENTITY_INSERT ZapisnikG OFF"
                ' Example: MT 5, Godina 2018, 'T', BrojZapisnika 12 gives 51810000000012.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             ZapisnikS  SET " &
        "             ZapisnikS.IDZapisnika = Zapisnikg.ID FROM " &
        "             Zapisnikg INNER JOIN " &
        "             ZapisnikS  ON " &
        "             ZapisnikS.IDZapisnika = Zapisnikg.UserLast " &
        "             where Zapisnikg.UserStorno='aaa'"
                ' ZapisnikS refers to its header through IDZapisnika, not IDGlave, so that column
                ' is repointed and keyed.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from Zapisnikg where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " update Zapisnikg set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " ALTER TABLE [dbo].[ZapisnikG] ADD  CONSTRAINT [PK_ZapisnikG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' IDZapisnika is the referencing column here, the same column repointed above.
                sSQL = " ALTER TABLE [dbo].[ZapisnikS]  WITH NOCHECK ADD  CONSTRAINT [FK_ZapisnikS_ZapisnikG] FOREIGN KEY([IDZapisnika]) REFERENCES [dbo].[ZapisnikG] ([ID]) ALTER TABLE [dbo].[ZapisnikS] CHECK CONSTRAINT [FK_ZapisnikS_ZapisnikG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID ZAPISNIK" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            '****************************************************************************************************************
            Try

                ' VPRGlava block. VPRStavke and VPRStavkeValuta both hold the header ID in their
                ' ID column.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_VPRStavke_VPRGlava]') AND parent_object_id = OBJECT_ID(N'[dbo].[VPRStavke]')) ALTER TABLE [dbo].[VPRStavke] DROP CONSTRAINT [FK_VPRStavke_VPRGlava]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' The primary key is dropped only after the foreign key that references it, the
                ' same order as for PrimkeG.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[VPRGlava]') AND name = N'PK_VPRGlava') ALTER TABLE [dbo].[VPRGlava] DROP CONSTRAINT [PK_VPRGlava]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' The unique index on Godina, MT, Broj and VrstaSkladista must go before the copy.
                ' Each copy repeats those values while its original still exists.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[VPRGlava]') AND name = N'IX_VPRGlava') DROP INDEX [IX_VPRGlava] ON [dbo].[VPRGlava] WITH ( ONLINE = OFF )"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE VPRGlava set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using Broj.
                sSQL = " SET IDENTITY_INSERT VPRGlava ON INSERT INTO [VPRGlava] " &
       "           (ID,[MT] " &
       "           ,[Godina] " &
       "           ,[Broj] " &
       "           ,[Datum] " &
       "           ,[PartnerID] " &
       "           ,[Otpremnica] " &
       "           ,[Racun] " &
       "           ,[Zakljuceno] " &
       "           ,[Storno] " &
       "           ,[VrstaSkladista] " &
       "           ,[UserOrg] " &
       "           ,[DatumOrg] " &
       "           ,[UserLast] " &
       "           ,[DatumLast] " &
       "           ,[UserZaklj] " &
       "           ,[DatumZaklj] " &
       "           ,[UserStorno] " &
       "           ,[DatumStorno] " &
       "           ,[ExportZaklj] " &
       "           ,[ExportStorno] " &
       "           ,[Z] " &
       "           ,[RealDatumZaklj] " &
       "           ,[RealDatumStorno] " &
       "           ,[Napomena] " &
       "           ,[Dospijece] " &
       "           ,[BrojFakture] " &
       "           ,[DatumFakture] " &
       "           ,[GodinaFakture] " &
       "           ,[UserFakture] " &
       "           ,[UserZakljFakture] " &
       "           ,[DatumZakljFakture] " &
       "           ,[UserStornoFakture] " &
       "           ,[DatumStornoFakture] " &
       "           ,[Valuta] " &
       "           ,[Tecaj] " &
       "           ,[Napomena2]) " &
       "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(Broj, 10), SPACE(1), '0') " &
       "  ,MT " &
       "  ,Godina " &
       "  ,Broj " &
       "  ,Datum " &
       "  ,PartnerID " &
       "  ,Otpremnica " &
       "  ,Racun " &
       "  ,Zakljuceno " &
       "  ,Storno " &
       "  ,VrstaSkladista " &
       "  ,UserOrg " &
       "  ,DatumOrg " &
       "  ,ID " &
       "  ,DatumLast " &
       "  ,UserZaklj " &
       "  ,DatumZaklj " &
       "  ,'aaa' " &
       "  ,DatumStorno " &
       "  ,ExportZaklj " &
       "  ,ExportStorno " &
       "  ,Z " &
       "  ,RealDatumZaklj " &
       "  ,RealDatumStorno " &
       "  ,Napomena " &
       "  ,Dospijece " &
       "  ,BrojFakture " &
       "  ,DatumFakture " &
       "  ,GodinaFakture " &
       "  ,UserFakture " &
       "  ,UserZakljFakture " &
       "  ,DatumZakljFakture " &
       "  ,UserStornoFakture " &
       "  ,DatumStornoFakture " &
       "  ,Valuta " &
       "  ,Tecaj " &
       "  ,Napomena2 " &
       "  from VPRGlava " &
       "  SET IDENTITY_INSERT VPRGlava OFF"
                ' Example: MT 1, Godina 2019, 'U', Broj 7 gives 11900000000007. The columns from
                ' BrojFakture to DatumStornoFakture are copied unchanged.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()



                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             VPRStavke  SET " &
        "             VPRStavke.ID = VPRGlava.ID FROM " &
        "             VPRGlava INNER JOIN " &
        "             VPRStavke  ON " &
        "             VPRStavke.ID = VPRGlava.UserLast " &
        "             where VPRGlava.UserStorno='aaa'"
                ' VPRStavke is matched on its own ID column. Its key to VPRGlava is added back
                ' WITH CHECK later in this block.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE " &
      "             VPRStavkeValuta SET " &
      "             VPRStavkeValuta.ID = VPRGlava.ID FROM " &
      "             VPRGlava INNER JOIN " &
      "             VPRStavkeValuta  ON " &
      "             VPRStavkeValuta.ID = VPRGlava.UserLast " &
      "             where VPRGlava.UserStorno='aaa'"
                ' VPRStavkeValuta also holds the header ID and is repointed the same way. No key
                ' to the header is recreated for it here.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()
                '--------------------------------------------------------------------------------

                sSQL = " delete from VPRGlava where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update VPRGlava set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Runs before the VPRStavke key, because a foreign key needs a primary key or
                ' unique index on the referenced column.
                sSQL = " ALTER TABLE [dbo].[VPRGlava] ADD  CONSTRAINT [PK_VPRGlava] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' This is validated against all existing rows. If it fails, the Catch skips
                ' recreating IX_VPRGlava below, and the unique index stays missing.
                sSQL = " ALTER TABLE [dbo].[VPRStavke]  WITH CHECK ADD  CONSTRAINT [FK_VPRStavke_VPRGlava] FOREIGN KEY([ID]) REFERENCES [dbo].[VPRGlava] ([ID]) ALTER TABLE [dbo].[VPRStavke] CHECK CONSTRAINT [FK_VPRStavke_VPRGlava]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Fails if the surviving headers still contain duplicate key combinations.
                sSQL = " CREATE UNIQUE NONCLUSTERED INDEX [IX_VPRGlava] ON [dbo].[VPRGlava] " &
                       " ( " &
                       " 	[Godina] ASC, " &
                       " 	[MT] ASC, " &
                       " 	[Broj] ASC, " &
                       " 	[VrstaSkladista] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID VPR" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            '****************************************************************************************************************

            Try

                ' OtpremnicaG block. OtpremnicaS holds the header ID in its ID column.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_OtpremnicaS_OtpremnicaG]') AND parent_object_id = OBJECT_ID(N'[dbo].[OtpremnicaS]')) ALTER TABLE [dbo].[OtpremnicaS] DROP CONSTRAINT [FK_OtpremnicaS_OtpremnicaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[OtpremnicaG]') AND name = N'PK_OtpremnicaG') ALTER TABLE [dbo].[OtpremnicaG] DROP CONSTRAINT [PK_OtpremnicaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE OtpremnicaG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using Broj. VPRID is copied unchanged, so it still
                ' holds whatever value the row had before.
                sSQL = " SET IDENTITY_INSERT OtpremnicaG ON INSERT INTO [OtpremnicaG] " &
       "           (ID,[MT] " &
       "           ,[Godina] " &
       "           ,[Broj] " &
       "           ,[Datum] " &
       "           ,[PartnerID] " &
       "           ,[Napomena] " &
       "           ,[Zakljuceno] " &
       "           ,[Storno] " &
       "           ,[VrstaSkladista] " &
       "           ,[UserOrg] " &
       "           ,[DatumOrg] " &
       "           ,[UserLast] " &
       "           ,[DatumLast] " &
       "           ,[UserZaklj] " &
       "           ,[DatumZaklj] " &
       "           ,[UserStorno] " &
       "           ,[DatumStorno] " &
       "           ,[ExportZaklj] " &
       "           ,[ExportStorno] " &
       "           ,[Z] " &
       "           ,[RealDatumZaklj] " &
       "           ,[RealDatumStorno] " &
       "           ,[VPRID] " &
       "           ,[BrojFakture] " &
       "           ,[Auto] " &
       "           ,[Napomena2]) " &
       "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(Broj, 10), SPACE(1), '0') " &
       "           ,MT " &
       "           ,Godina " &
       "           ,Broj " &
       "           ,Datum " &
       "           ,PartnerID " &
       "           ,Napomena " &
       "           ,Zakljuceno " &
       "           ,Storno " &
       "           ,VrstaSkladista " &
       "           ,UserOrg " &
       "           ,DatumOrg " &
       "           ,ID " &
       "           ,DatumLast " &
       "           ,UserZaklj " &
       "           ,DatumZaklj " &
       "           ,'aaa' " &
       "           ,DatumStorno " &
       "           ,ExportZaklj " &
       "           ,ExportStorno " &
       "           ,Z " &
       "           ,RealDatumZaklj " &
       "           ,RealDatumStorno " &
       "           ,VPRID " &
       "           ,BrojFakture " &
       "           ,Auto " &
       "           ,Napomena2 " &
       "           from OtpremnicaG " &
       "           SET IDENTITY_INSERT OtpremnicaG OFF"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             OtpremnicaS  SET " &
        "             OtpremnicaS.ID = OtpremnicaG.ID FROM " &
        "             OtpremnicaG INNER JOIN " &
        "             OtpremnicaS  ON " &
        "             OtpremnicaS.ID = OtpremnicaG.UserLast " &
        "             where OtpremnicaG.UserStorno='aaa'"
                ' Repoints OtpremnicaS through UserLast. Rows that match no copy keep the old ID
                ' and make the WITH CHECK key below fail.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from OtpremnicaG where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update OtpremnicaG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Example collision: two headers with MT 1, Godina 2019 and 1919, 'U' and Broj 7
                ' both give 11900000000007, and this ALTER fails.
                sSQL = " ALTER TABLE [dbo].[OtpremnicaG] ADD  CONSTRAINT [PK_OtpremnicaG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' This is validated against all existing OtpremnicaS rows. One row not repointed
                ' makes it fail.
                sSQL = " ALTER TABLE [dbo].[OtpremnicaS]  WITH CHECK ADD  CONSTRAINT [FK_OtpremnicaS_OtpremnicaG] FOREIGN KEY([ID]) REFERENCES [dbo].[OtpremnicaG] ([ID]) ALTER TABLE [dbo].[OtpremnicaS] CHECK CONSTRAINT [FK_OtpremnicaS_OtpremnicaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID OTPREMNICA" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            '****************************************************************************************************************
            Try

                ' InventuraG block. InventuraS holds the header ID in its ID column, and
                ' InventuraG also has a unique index that is dropped and rebuilt.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_InventuraS_InventuraG]') AND parent_object_id = OBJECT_ID(N'[dbo].[InventuraS]')) ALTER TABLE [dbo].[InventuraS] DROP CONSTRAINT [FK_InventuraS_InventuraG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[InventuraG]') AND name = N'PK_InventuraG') ALTER TABLE [dbo].[InventuraG] DROP CONSTRAINT [PK_InventuraG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Dropped for the same reason as IX_VPRGlava: the copies repeat MT, Godina,
                ' BrInventure, VrstaSkladista and VrstaInventure while the originals still exist.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[InventuraG]') AND name = N'IX_InventuraG') DROP INDEX [IX_InventuraG] ON [dbo].[InventuraG] WITH ( ONLINE = OFF )"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " UPDATE InventuraG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' The ID also carries VrstaInventure between the storage digit and the number, and
                ' the number is padded to 9. Example: MT 3, 2016, 'U', type 2, number 47 gives
                ' 31602000000047. A type with more than one digit lengthens the ID.
                sSQL = " SET IDENTITY_INSERT InventuraG ON INSERT INTO InventuraG " &
       "           (ID,[Godina] " &
       "           ,[MT] " &
       "           ,[BrInventure] " &
       "           ,[VrstaInventure] " &
       "           ,[Datum] " &
       "           ,[Napomena] " &
       "           ,[IznosPrije] " &
       "           ,[IznosPoslije] " &
       "           ,[Zakljuceno] " &
       "           ,[Storno] " &
       "           ,[VrstaSkladista] " &
       "           ,[UserOrg] " &
       "           ,[DatumOrg] " &
       "           ,[UserLast] " &
       "           ,[DatumLast] " &
       "           ,[UserZaklj] " &
       "           ,[DatumZaklj] " &
       "           ,[UserStorno] " &
       "           ,[DatumStorno] " &
       "           ,[ExportZaklj] " &
       "           ,[ExportStorno] " &
       "           ,[Z] " &
       "           ,[RealDatumZaklj] " &
       "           ,[RealDatumStorno] " &
       "           ,[LorrarenStatus] " &
       "           ,[DatumOtklj] " &
       "           ,[UserOtklj]) " &
       "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + CAST(VrstaInventure AS nvarchar) + REPLACE(STR(BrInventure, 9), SPACE(1), '0') " &
       "  ,Godina " &
       "  ,MT " &
       "  ,BrInventure " &
       "  ,VrstaInventure " &
       "  ,Datum " &
       "  ,Napomena " &
       "  ,IznosPrije " &
       "  ,IznosPoslije " &
       "  ,Zakljuceno " &
       "  ,Storno " &
       "  ,VrstaSkladista " &
       "  ,UserOrg " &
       "  ,DatumOrg " &
       "  ,ID " &
       "  ,DatumLast " &
       "  ,UserZaklj " &
       "  ,DatumZaklj " &
       "  ,'aaa' " &
       "  ,DatumStorno " &
       "  ,ExportZaklj " &
       "  ,ExportStorno " &
       "  ,Z " &
       "  ,RealDatumZaklj " &
       "  ,RealDatumStorno " &
       "  ,LorrarenStatus " &
       "  ,DatumOtklj " &
       "  ,UserOtklj " &
       "  from InventuraG " &
       "  SET IDENTITY_INSERT InventuraG OFF"
                ' A NULL VrstaInventure makes the whole ID NULL and the insert fails.
                ' VrstaInventure is not padded, so with MT 3, 2016, 'U' and number 47, type 12
                ' gives 316012000000047, one digit longer than type 2.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()





                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             InventuraS  SET " &
        "             InventuraS.ID = InventuraG.ID FROM " &
        "             InventuraG INNER JOIN " &
        "             InventuraS  ON " &
        "             InventuraS.ID = InventuraG.UserLast " &
        "             where InventuraG.UserStorno='aaa'"
                ' Repoints InventuraS through UserLast before the originals are deleted.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from InventuraG where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update InventuraG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " ALTER TABLE [dbo].[InventuraG] ADD  CONSTRAINT [PK_InventuraG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' WITH NOCHECK, so InventuraS rows left on old IDs do not stop the key.
                sSQL = " ALTER TABLE [dbo].[InventuraS]  WITH NOCHECK ADD  CONSTRAINT [FK_InventuraS_InventuraG] FOREIGN KEY([ID]) REFERENCES [dbo].[InventuraG] ([ID]) ALTER TABLE [dbo].[InventuraS] CHECK CONSTRAINT [FK_InventuraS_InventuraG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " CREATE UNIQUE NONCLUSTERED INDEX [IX_InventuraG] ON [dbo].[InventuraG] " &
       "( " &
       "[MT] ASC, " &
       "[Godina] ASC, " &
       "[BrInventure] ASC, " &
       "[VrstaSkladista] ASC, " &
       "[VrstaInventure] ASC " &
       ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                ' The unique index is rebuilt last. If two surviving headers share MT, Godina,
                ' BrInventure, VrstaSkladista and VrstaInventure, this fails and is reported, but
                ' the primary and foreign keys above stay in place.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID INVENTURA" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            '****************************************************************************************************************

            Try

                ' PonudaG block. PonudaS holds the header ID in its ID column.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_PonudaS_PonudaG]') AND parent_object_id = OBJECT_ID(N'[dbo].[PonudaS]')) ALTER TABLE [dbo].[PonudaS] DROP CONSTRAINT [FK_PonudaS_PonudaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[PonudaG]') AND name = N'PK_PonudaG') ALTER TABLE [dbo].[PonudaG] DROP CONSTRAINT [PK_PonudaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " UPDATE PonudaG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Same ID rule as the receipts, using Broj.
                sSQL = " SET IDENTITY_INSERT PonudaG ON INSERT INTO [PonudaG] " &
       "           (ID,[MT] " &
       "           ,[Godina] " &
       "           ,[Broj] " &
       "           ,[Datum] " &
       "           ,[VrijediDo] " &
       "           ,[PartnerID] " &
       "           ,[Zakljuceno] " &
       "           ,[Storno] " &
       "           ,[VrstaSkladista] " &
       "           ,[UserOrg] " &
       "           ,[DatumOrg] " &
       "           ,[UserLast] " &
       "           ,[DatumLast] " &
       "           ,[UserZaklj] " &
       "           ,[DatumZaklj] " &
       "           ,[UserStorno] " &
       "           ,[DatumStorno] " &
       "           ,[ExportZaklj] " &
       "           ,[ExportStorno] " &
       "           ,[Z] " &
       "           ,[RealDatumZaklj]" &
       "           ,[RealDatumStorno] " &
       "           ,[Napomena]" &
       "           ,[Valuta] " &
       "           ,[Tecaj] " &
       "           ,[BrojFakture] " &
       "           ,[DatumFakture] " &
       "           ,[GodinaFakture] " &
       "           ,[UserFakture] " &
       "           ,[UserZakljFakture] " &
       "           ,[DatumZakljFakture] " &
       "           ,[UserStornoFakture] " &
       "           ,[DatumStornoFakture] " &
       "           ,[Napomena2]) " &
       "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2)+ case when VrstaSkladista='U' then '0' when VrstaSkladista='T' then '1' else '2' end + REPLACE(STR(Broj, 10), SPACE(1), '0') " &
       "           ,MT " &
       "           ,Godina " &
       "           ,Broj " &
       "           ,Datum " &
       "           ,VrijediDo " &
       "           ,PartnerID " &
       "           ,Zakljuceno " &
       "           ,Storno " &
       "           ,VrstaSkladista " &
       "           ,UserOrg " &
       "           ,DatumOrg " &
       "           ,ID " &
       "           ,DatumLast " &
       "           ,UserZaklj " &
       "           ,DatumZaklj " &
       "           ,'aaa' " &
       "           ,DatumStorno " &
       "           ,ExportZaklj " &
       "           ,ExportStorno " &
       "           ,Z " &
       "           ,RealDatumZaklj " &
       "           ,RealDatumStorno " &
       "           ,Napomena " &
       "           ,Valuta " &
       "           ,Tecaj " &
       "           ,BrojFakture " &
       "           ,DatumFakture " &
       "           ,GodinaFakture " &
       "           ,UserFakture " &
       "           ,UserZakljFakture " &
       "           ,DatumZakljFakture " &
       "           ,UserStornoFakture " &
       "           ,DatumStornoFakture " &
       "           ,Napomena2 " &
       "           from PonudaG " &
       "           SET IDENTITY_INSERT PonudaG OFF"
                ' Example: MT 8, Godina 2020, 'T', Broj 3 gives 82010000000003.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()



                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             PonudaS  SET " &
        "             PonudaS.ID = PonudaG.ID FROM " &
        "             PonudaG INNER JOIN " &
        "             PonudaS  ON " &
        "             PonudaS.ID = PonudaG.UserLast " &
        "             where PonudaG.UserStorno='aaa'"
                ' Repoints PonudaS through UserLast while each copy still carries its original's
                ' ID there.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from PonudaG where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update PonudaG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " ALTER TABLE [dbo].[PonudaG] ADD  CONSTRAINT [PK_PonudaG] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' WITH NOCHECK, so PonudaS rows that were not repointed do not stop the key.
                sSQL = " ALTER TABLE [dbo].[PonudaS]  WITH NOCHECK ADD  CONSTRAINT [FK_PonudaS_PonudaG] FOREIGN KEY([ID]) REFERENCES [dbo].[PonudaG] ([ID]) ALTER TABLE [dbo].[PonudaS] CHECK CONSTRAINT [FK_PonudaS_PonudaG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID PONUDA" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            '****************************************************************************************************************
            Try

                ' KalkulacijeG block. KalkulacijeS and KalkulacijeT both hold the header ID in
                ' their ID column. The IF EXISTS checks look for these exact names and skip
                ' silently when a constraint has another name.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_KalkulacijeS_KalkulacijeG1]') AND parent_object_id = OBJECT_ID(N'[dbo].[KalkulacijeS]')) ALTER TABLE [dbo].[KalkulacijeS] DROP CONSTRAINT [FK_KalkulacijeS_KalkulacijeG1]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' KalkulacijeT's key is dropped too, so both item tables can still hold old IDs
                ' while the originals are deleted.
                sSQL = " IF  EXISTS (SELECT * FROM sys.foreign_keys WHERE object_id = OBJECT_ID(N'[dbo].[FK_KalkulacijeT_KalkulacijeG]') AND parent_object_id = OBJECT_ID(N'[dbo].[KalkulacijeT]')) ALTER TABLE [dbo].[KalkulacijeT] DROP CONSTRAINT [FK_KalkulacijeT_KalkulacijeG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' PK_KalkulacijeG1 is re-added under the same name at the end of this block.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[KalkulacijeG]') AND name = N'PK_KalkulacijeG1') ALTER TABLE [dbo].[KalkulacijeG] DROP CONSTRAINT [PK_KalkulacijeG1]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' The unique index on ID and RB of the item rows is removed before the relink and
                ' rebuilt at the end. The rebuild fails if two old headers collapsed onto one new
                ' ID and left duplicate ID and RB pairs.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[KalkulacijeS]') AND name = N'IX_KalkulacijeS1') DROP INDEX [IX_KalkulacijeS1] ON [dbo].[KalkulacijeS] WITH ( ONLINE = OFF )"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                ' The unique index on MT, Godina and Broj must go before the copies duplicate
                ' those values.
                sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[KalkulacijeG]') AND name = N'IX_KalkulacijeG1') DROP INDEX [IX_KalkulacijeG1] ON [dbo].[KalkulacijeG] WITH ( ONLINE = OFF )"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " UPDATE KalkulacijeG set UserLast='', UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' KalkulacijeG has no storage-type column in this copy, so a fixed '1' takes that
                ' position. Example: MT 12, 2015, Broj 345 gives 121510000000345, the same pattern
                ' as a 'T' receipt.
                sSQL = " SET IDENTITY_INSERT KalkulacijeG ON INSERT INTO KalkulacijeG " &
       "           (ID,[MT] " &
       "           ,[Godina] " &
       "           ,[Broj] " &
       "           ,[Datum] " &
       "           ,[Dobavljac] " &
       "           ,[VrijediOd] " &
       "           ,[Napomena] " &
       "           ,[Zakljuceno] " &
       "           ,[Storno] " &
       "           ,[UserOrg] " &
       "           ,[DatumOrg] " &
       "           ,[UserLast] " &
       "           ,[DatumLast] " &
       "           ,[UserZaklj] " &
       "           ,[DatumZaklj] " &
       "           ,[UserStorno] " &
       "           ,[DatumStorno] " &
       "           ,[ExportZaklj] " &
       "           ,[ExportStorno] " &
       "           ,[Aktivna] " &
       "           ,[UserAktiviranja] " &
       "           ,[DatumAktiviranja] " &
       "           ,[VrijediDo] " &
       "           ,[RealDatumZaklj] " &
       "           ,[RealDatumStorno] " &
       "           ,[Valuta] " &
       "           ,[Tecaj] " &
       "           ,[IznosRn] " &
       "           ,[IDPrimke] " &
       "           ,[DeviznaKalk] " &
       "           ,[VanjskiID] " &
       "           ,[LorrarenStatus]) " &
       "Select CAST(MT AS nvarchar) + substring(CAST(Godina AS nvarchar),3,2) + '1' + REPLACE(STR(Broj, 10), SPACE(1), '0') " &
       "  ,MT " &
       "  ,Godina " &
       "  ,Broj " &
       "  ,Datum " &
       "  ,Dobavljac " &
       "  ,VrijediOd " &
       "  ,Napomena " &
       "  ,Zakljuceno " &
       "  ,Storno " &
       "  ,UserOrg " &
       "  ,DatumOrg " &
       "  ,ID " &
       "  ,DatumLast " &
       "  ,UserZaklj " &
       "  ,DatumZaklj " &
       "  ,'aaa' " &
       "  ,DatumStorno " &
       "  ,ExportZaklj " &
       "  ,ExportStorno " &
       "  ,Aktivna " &
       "  ,UserAktiviranja " &
       "  ,DatumAktiviranja " &
       "  ,VrijediDo " &
       "  ,RealDatumZaklj " &
       "  ,RealDatumStorno " &
       "  ,Valuta " &
       "  ,Tecaj " &
       "  ,IznosRn " &
       "  ,IDPrimke " &
       "  ,DeviznaKalk " &
       "  ,VanjskiID " &
       "  ,LorrarenStatus " &
       "  from KalkulacijeG " &
       "  SET IDENTITY_INSERT KalkulacijeG OFF"
                ' The fixed '1' can never be NULL, but a NULL MT, Godina or Broj still makes the
                ' whole ID NULL and fails the insert.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------
                sSQL = " UPDATE " &
        "             KalkulacijeS  SET " &
        "             KalkulacijeS.ID = KalkulacijeG.ID FROM " &
        "             KalkulacijeG INNER JOIN " &
        "             KalkulacijeS  ON " &
        "             KalkulacijeS.ID = KalkulacijeG.UserLast " &
        "             where KalkulacijeG.UserStorno='aaa'"
                ' KalkulacijeS is repointed with IX_KalkulacijeS1 already gone, so no ID and RB
                ' pair is checked until that index is rebuilt.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                sSQL = " UPDATE " &
        "             KalkulacijeT  SET " &
        "             KalkulacijeT.ID = KalkulacijeG.ID FROM " &
        "             KalkulacijeG INNER JOIN " &
        "             KalkulacijeT  ON " &
        "             KalkulacijeT.ID = KalkulacijeG.UserLast " &
        "             where KalkulacijeG.UserStorno='aaa'"
                ' KalkulacijeT is repointed from the same copies. Its key is re-added WITH CHECK
                ' below.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()


                '--------------------------------------------------------------------------------


                sSQL = " delete from KalkulacijeG where UserStorno<>'aaa'"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " update KalkulacijeG set UserStorno=''"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Only MT, the last two digits of Godina and Broj vary in this ID. Two headers
                ' share an ID when they share those values, for example MT 12 with Godina 1915 and
                ' 2015 and the same Broj, and this ALTER then fails.
                sSQL = " ALTER TABLE [dbo].[KalkulacijeG] ADD  CONSTRAINT [PK_KalkulacijeG1] PRIMARY KEY CLUSTERED " &
                       " ( " &
                       " 	[ID] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' WITH NOCHECK, as for the other item tables, so KalkulacijeS rows left on old IDs
                ' do not stop the key.
                sSQL = " ALTER TABLE [dbo].[KalkulacijeS]  WITH NOCHECK ADD  CONSTRAINT [FK_KalkulacijeS_KalkulacijeG1] FOREIGN KEY([ID]) REFERENCES [dbo].[KalkulacijeG] ([ID]) ALTER TABLE [dbo].[KalkulacijeS] CHECK CONSTRAINT [FK_KalkulacijeS_KalkulacijeG1]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' This is validated against all existing KalkulacijeT rows. If it fails, the Catch
                ' also skips recreating both unique indexes below.
                sSQL = " ALTER TABLE [dbo].[KalkulacijeT]  WITH CHECK ADD  CONSTRAINT [FK_KalkulacijeT_KalkulacijeG] FOREIGN KEY([ID]) REFERENCES [dbo].[KalkulacijeG] ([ID]) ALTER TABLE [dbo].[KalkulacijeT] CHECK CONSTRAINT [FK_KalkulacijeT_KalkulacijeG]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                sSQL = " CREATE UNIQUE NONCLUSTERED INDEX [IX_KalkulacijeG1] ON [dbo].[KalkulacijeG] " &
                       " ( " &
                       " 	[MT] ASC, " &
                       " 	[Godina] ASC, " &
                       " 	[Broj] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                ' Two headers with the same MT, Godina and Broj would already have produced the
                ' same ID and failed the primary key, so once that key is in place this index
                ' finds no duplicates among those three columns.
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()

                ' Recreated only after the relink, so the repointed item rows are checked for
                ' unique ID and RB pairs only once.
                sSQL = " CREATE UNIQUE NONCLUSTERED INDEX [IX_KalkulacijeS1] ON [dbo].[KalkulacijeS] " &
                       " ( " &
                       " 	[ID] ASC, " &
                       " 	[RB] ASC " &
                       " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
                CommStr.CommandText = sSQL
                CommStr.ExecuteNonQuery()
            Catch ex As Exception
                XtraMessageBox.Show("GREŠKA PRI UPDATE ID KALKULACIJA" & vbNewLine & ex.Message, "UPDATE ID", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            ' This runs after every table block, even when some of them failed and reported an
            ' error. Those tables are not attempted again on a later start. The early Exit Sub
            ' above is the only path that leaves the flag unset.
            SaveSetting("Bratenex", "UpdateID", "UpdateID", "1")

        End If

    End Sub
End Module
