' Maintains PovezanaPoduzeca rows, each linking a customer and a supplier from Adresar to a remote
' SQL Server database for a country chosen from Drzave. The expected order is to load a row from
' the grid or fill the fields, then run btnTest, which connects to the remote side, sets txtIDDB
' to a GUID and reads the remote central MT, then save. Saving first pushes IDDB and both Adresar
' rows to the remote database in one transaction, and writes the local row only after that
' commits. Handlers share state only through the form's controls. nudIDPovezivanje is 0 for a new
' link; otherwise it holds the edited row's ID.
Imports DevExpress.XtraEditors

Public Class frmPovezivanjePoduzeca
    ''' <summary>
    ''' Deletes only the local PovezanaPoduzeca row and leaves the remote database untouched. The
    ''' delete is refused unless OvaBaza.IsGlavna is True. With nudIDPovezivanje at 0 no saved link
    ''' is loaded, so there is nothing to delete.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            ' DoEvents pumps pending window messages so the message is painted before the handler
            ' exits; the same pairing follows each Poruka call in this form.
            Application.DoEvents()
            Exit Sub
        End If
        If nudIDPovezivanje.Value = 0 Then Exit Sub
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Dim s As String = ""
        ' The command runs on the shared myConnection, so the delete happens on the local database
        ' without a transaction of its own.
        Dim command As New SqlClient.SqlCommand("", myConnection)
        Try
            s = "DELETE FROM PovezanaPoduzeca where ID=" & nudIDPovezivanje.Value
            command.CommandText = s
            command.ExecuteNonQuery()
            ' Reloading the grid also hides btnBrisi. The fields are then cleared so a following
            ' save starts a new link. txtServer1, the ports, margin, discount and the country
            ' choice keep their values.
            UcitajPovezanaPoduzeca()
            nudIDPovezivanje.Value = 0
            nudIDKupca.Value = 0
            txtNazivKupca.Clear()
            nudIDDobavljaca.Value = 0
            txtNazivDobavljaca.Clear()
            txtNazivKonekcije2.Clear()
            txtIDDB.Clear()
            txtServer2.Clear()
            txtBaza2.Clear()
            txtKorisnickoIme2.Clear()
            txtLozinka2.Clear()
            nudCentralnoMT.Value = 0
            Poruka(MLString.ml_string(4890, "PODACI POVEZIVANJA USPJEŠNO OBRISANI"))
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4891, "GREŠKA PRI BRISANJU PODATAKA POVEZIVANJE PODUZEĆA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the form and runs SpremiIDDB_NaUdaljenuLokaciju, and only if that returns True
    ''' does it insert or update the local PovezanaPoduzeca row. txtIDDB and nudCentralnoMT come
    ''' either from btnTest or from a row loaded by dgvPovezivanja_CellClick. Because btnTest resets
    ''' both before connecting and its error path clears txtIDDB, an empty IDDB or a zero MT here
    ''' means no successful test or loaded row backs the current inputs.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtIDDB.Text) = 0 Then
            XtraMessageBox.Show(MLString.ml_string(4892, "NEDOSTAJE UNIQUE ID BAZE.") & vbNewLine & vbNewLine & MLString.ml_string(4893, "TESTIRAJTE KONEKCIJU PONOVNO"), MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If nudIDKupca.Value = 0 Then
            Poruka(MLString.ml_string(4894, "ODABERITE KUPCA/PODUZEĆE"))
            Application.DoEvents()
            Exit Sub
        End If

        If nudIDDobavljaca.Value = 0 Then
            Poruka(MLString.ml_string(4895, "ODABERITE DOBAVLJAČA/PODUZEĆE"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtNazivKonekcije2.Text) = 0 Then
            Poruka(MLString.ml_string(4896, "UPIŠITE NAZIV KONEKCIJE"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtServer2.Text) = 0 Then
            Poruka(MLString.ml_string(4897, "UPIŠITE SERVER"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtBaza2.Text) = 0 Then
            Poruka(MLString.ml_string(4898, "UPIŠITE BAZU"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtKorisnickoIme2.Text) = 0 Then
            Poruka(MLString.ml_string(4899, "UPIŠITE KORISNIČKO IME"))
            Application.DoEvents()
            Exit Sub
        End If

        If Len(txtLozinka2.Text) = 0 Then
            Poruka(MLString.ml_string(4900, "UPIŠITE LOZINKU"))
            Application.DoEvents()
            Exit Sub
        End If

        ' The combo is filled in Load; with no items there is no SelectedValue to store as drzava.
        If cboDrzavaPovezivanja.Items.Count = 0 Then
            Poruka(MLString.ml_string(4901, "DRZAVE U tblDrzave NISU DEFINIRANE"))
            Application.DoEvents()
            Exit Sub
        End If

        If nudCentralnoMT.Value = 0 Then
            Poruka(MLString.ml_string(4902, "ODABERITE CENTRALNO MT POVEZANOG PODUZEĆA"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Rejects a customer already linked under a different country. The same customer with the
        ' same country passes, so re-saving an edited link works. Example: customer 15 is linked
        ' for country 3 and is now saved with country 4; the query finds that row, so the customer
        ' fields are cleared and nothing is saved.
        Dim dt As DataTable = SelectResult("Select * from PovezanaPoduzeca where idkupac=" & nudIDKupca.Value & " and drzava <> " & cboDrzavaPovezivanja.SelectedValue, Nothing, True)
        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show(MLString.ml_string(4903, "ODABRANI KUPAC/PODUZEĆE JE VEĆ VEZAN KONEKCIJOM ") & dt.Rows(0).Item("naziv") & vbNewLine & vbNewLine & MLString.ml_string(4904, "ODABERITE DRUGOG KUPCA/PODUZEĆE"), MLString.ml_string(4905, "PROVJERA KUPCA/PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            nudIDKupca.Value = 0
            txtNazivKupca.Clear()
            Exit Sub
        End If

        ' Only for a new link: any existing row for the chosen country, whatever its customer,
        ' triggers a question about adding another one, and No cancels the save.
        If nudIDPovezivanje.Value = 0 Then
            dt = SelectResult("Select * from PovezanaPoduzeca where drzava=" & cboDrzavaPovezivanja.SelectedValue, Nothing, True)
            If dt.Rows.Count > 0 Then
                If XtraMessageBox.Show(MLString.ml_string(4906, "POVEZIVANJE ZA ") & cboDrzavaPovezivanja.Text & MLString.ml_string(4907, " VEĆ POSTOJI !") & vbNewLine & vbNewLine & MLString.ml_string(4908, "ŽELITE LI DODATI JOŠ JEDNO POVEZIVANJE ?"), MLString.ml_string(4568, "PROVJERA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4909, "SPREMANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub


        ' The remote side is prepared before any local write, so a failed connection or remote
        ' transaction leaves PovezanaPoduzeca unchanged.
        If SpremiIDDB_NaUdaljenuLokaciju() = False Then
            Exit Sub
        End If

        Dim s As String = ""
        Dim command As New SqlClient.SqlCommand(s, myConnection)
        Try

            If nudIDPovezivanje.Value = 0 Then

                ' Quotes in text values are doubled to keep the SQL literals intact. Decimals are
                ' turned into text by the current culture and a comma separator is replaced with a
                ' dot, so a margin of 12,5 becomes 12.5. txtServer2/nudPort2 are stored as
                ' server/port and txtServer1/nudPort1 as server2/port2. The trailing SELECT
                ' returns the identity created by this INSERT.
                s = "INSERT INTO PovezanaPoduzeca (naziv,idKupac,iddobavljac,drzava,server,baza,korisnickoime,lozinka,port,marza,popustg,centralnomt,iddb,server2,port2) Values ('" & Replace(txtNazivKonekcije2.Text, "'", "''") & "'," & nudIDKupca.Value & "," & nudIDDobavljaca.Value & "," & cboDrzavaPovezivanja.SelectedValue & ",'" & Replace(txtServer2.Text, "'", "''") & "','" & Replace(txtBaza2.Text, "'", "''") & "','" & Replace(txtKorisnickoIme2.Text, "'", "''") & "','" & Replace(txtLozinka2.Text, "'", "''") & "'," & nudPort2.Value & "," & Replace(nudMarza.Value, ",", ".") & "," & Replace(nudPopustG.Value, ",", ".") & "," & nudCentralnoMT.Value & ",'" & txtIDDB.Text & "','" & Replace(txtServer1.Text, "'", "''") & "'," & nudPort1.Value & ");" & " SELECT ID FROM PovezanaPoduzeca WHERE (ID = SCOPE_IDENTITY())"
                command.CommandText = s
                ' The new ID is shown only briefly, because it is reset to 0 after the grid reload
                ' below.
                nudIDPovezivanje.Value = CDec(command.ExecuteScalar)

            Else

                ' Uses the same column mapping as the INSERT, keyed by the ID of the row loaded
                ' from the grid.
                s = " UPDATE PovezanaPoduzeca SET " & " naziv='" & Replace(txtNazivKonekcije2.Text, "'", "''") & "'," &
                      " idkupac=" & nudIDKupca.Value & "," &
                      " iddobavljac=" & nudIDDobavljaca.Value & "," &
                      " drzava=" & cboDrzavaPovezivanja.SelectedValue & "," &
                      " server='" & Replace(txtServer2.Text, "'", "''") & "'," &
                      " baza='" & Replace(txtBaza2.Text, "'", "''") & "'," &
                       " korisnickoime='" & Replace(txtKorisnickoIme2.Text, "'", "''") & "'," &
                       " lozinka='" & Replace(txtLozinka2.Text, "'", "''") & "'," &
                       " port=" & nudPort2.Value & "," &
                      " marza=" & Replace(nudMarza.Value, ",", ".") & "," &
                      " popustg=" & Replace(nudPopustG.Value, ",", ".") & "," &
                      " centralnomt=" & nudCentralnoMT.Value & "," &
                      " iddb='" & txtIDDB.Text & "'," &
                      " server2='" & Replace(txtServer1.Text, "'", "''") & "'," &
                       " port2=" & nudPort1.Value & " where ID=" & nudIDPovezivanje.Value
                command.CommandText = s
                command.ExecuteNonQuery()
            End If

            ' After a save the form returns to new-link mode: nudIDPovezivanje is 0, btnBrisi is
            ' hidden, and the text and link fields are cleared. The ports and the country choice
            ' are kept, and btnSpremi stays enabled.
            UcitajPovezanaPoduzeca()
            btnBrisi.Visible = False
            nudIDPovezivanje.Value = 0
            nudIDKupca.Value = 0
            nudIDDobavljaca.Value = 0
            txtNazivKupca.Clear()
            txtNazivDobavljaca.Clear()
            txtNazivKonekcije2.Clear()
            txtServer2.Clear()
            txtServer1.Clear()
            txtBaza2.Clear()
            txtKorisnickoIme2.Clear()
            txtLozinka2.Clear()
            nudCentralnoMT.Value = 0
            txtIDDB.Clear()
            nudMarza.Value = 0
            nudPopustG.Value = 0

            Poruka(MLString.ml_string(4910, "PODACI POVEZIVANJA USPJEŠNO SPREMLJENI"))
            Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4911, "GREŠKA PRI SPREMANJU PODATAKA ZA POVEZIVANJE PODUZEĆA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        End Sub

    ''' <summary>
    ''' Returns True only after the remote transaction commits. Every failure path shows a message
    ''' and returns False, since f_uspjesno keeps its default of False. The target is tried at
    ''' txtServer2/nudPort2 first and at txtServer1/nudPort1 only if that fails, both with the same
    ''' database, user and password. One remote transaction covers the Config IDDB update and the
    ''' Adresar refresh, so either both reach the remote database or neither does.
    ''' </summary>
    Private Function SpremiIDDB_NaUdaljenuLokaciju() As Boolean
        Dim f_uspjesno As Boolean
        Dim s As String = ""
        Dim s_con1 As String = ""
        Dim s_con2 As String = ""
        Dim c As New SqlClient.SqlConnection
        Dim c1 As New SqlClient.SqlConnection
        Dim trn As SqlClient.SqlTransaction = Nothing
        Dim command As SqlClient.SqlCommand = Nothing
        Dim Connected As Boolean = False
        Dim BulkCopy1 As SqlClient.SqlBulkCopy = Nothing

        Try
            ' A zero port leaves the server name as it is; otherwise the port is appended after a
            ' comma, so server srv with port 1433 gives Data Source=srv,1433.
            s_con2 = "Data Source=" & txtServer2.Text & IIf(nudPort2.Value = 0, "", "," & nudPort2.Value) & ";Initial Catalog=" & txtBaza2.Text _
                                 & ";Persist Security Info=True;User ID=" & txtKorisnickoIme2.Text _
                         & ";Password=" & txtLozinka2.Text & ";Connect Timeout=10"

            ' The fallback string differs only in server and port; the database and credentials
            ' are the ones entered for the primary.
            s_con1 = "Data Source=" & txtServer1.Text & IIf(nudPort1.Value = 0, "", "," & nudPort1.Value) & ";Initial Catalog=" & txtBaza2.Text _
                     & ";Persist Security Info=True;User ID=" & txtKorisnickoIme2.Text _
                         & ";Password=" & txtLozinka2.Text & ";Connect Timeout=10"

            'Prvi pokušaj
            c.ConnectionString = s_con2

            Poruka_radim(False, MLString.ml_string(4220, "PRIČEKAJTE, SPAJAM SE NA UDALJENU LOKACIJU ..."), "")
            Application.DoEvents()

            ' On success the command and the bulk copy are both bound to a transaction started on
            ' this connection, so every remote step below goes through one transaction whichever
            ' server answered.
            If clsTrySQLConnect.QuickOpen(c, 5) = True Then
                Connected = True
                command = New SqlClient.SqlCommand("", c)
                trn = c.BeginTransaction
                ' KeepIdentity makes the bulk copy write the source ID values instead of letting
                ' the remote table generate new ones.
                BulkCopy1 = New SqlClient.SqlBulkCopy(c, SqlClient.SqlBulkCopyOptions.KeepIdentity, trn)
            Else
                ' The first connection is closed if still open, so at most one remote connection
                ' stays open for the rest of the method.
                If c.State = ConnectionState.Open Then c.Close()
                'DRUGI SERVER
                c1.ConnectionString = s_con1
                If clsTrySQLConnect.QuickOpen(c1, 5) = True Then
                    Connected = True
                    command = New SqlClient.SqlCommand("", c1)
                    trn = c1.BeginTransaction
                    BulkCopy1 = New SqlClient.SqlBulkCopy(c1, SqlClient.SqlBulkCopyOptions.KeepIdentity, trn)
                End If
            End If

            If Connected = True Then
                'Udaljenu lokaciju treba pripremiti s primarnim ključem i ažurno ga dopuniti pri spremanju. Ovo je samo da bi kod 
                'eventualne greške bilo odmah upozorenje krivo pripremljena udaljena lokacija
                command.Transaction = trn

                Try
                    ' Adds the IDDB column to the remote Config table when it is missing. Any
                    ' error here is ignored, so a problem shows up in the UPDATE that follows.
                    s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'IDDB') ALTER TABLE Config ADD IDDB nvarchar(100) NOT NULL DEFAULT ''"
                    command.CommandText = s
                    command.ExecuteNonQuery()
                Catch ex As Exception
                End Try

                'IDDB jasno je koju lokaciju postavljamo, bez obzira na aktivnu.
                Try
                    ' There is no WHERE clause, so every Config row on the remote database gets
                    ' this GUID. A failure rolls back, closes both connections and returns False.
                    command.CommandText = "UPDATE Config SET IDDB='" & txtIDDB.Text & "'"
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    poruka_radim(True, "", "")
                    Try
                        trn.Rollback()
                    Catch exr As Exception
                    End Try
                    If c.State = ConnectionState.Open Then c.Close()
                    If c1.State = ConnectionState.Open Then c1.Close()
                    XtraMessageBox.Show(MLString.ml_string(4912, "GREŠKA PRI AŽURIRANJU IDDB NA UDALJENOJ LOKACIJI") & vbNewLine & MLString.ml_string(4913, "NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End Try

                'priprema i kupca i dobavljača ako ih nema s ažurnim primarnim ključem
                Dim dt As DataTable
                Try
                    ' The remote customer and supplier rows are removed first so the copy below
                    ' can insert them with the same IDs without key clashes. The rows to copy are
                    ' read with SelectResult, not through the remote command. If none come back,
                    ' only the delete is committed.
                    command.CommandText = "Delete from Adresar where ID IN (" & nudIDKupca.Value & "," & nudIDDobavljaca.Value & ")"
                    command.ExecuteNonQuery()

                    dt = SelectResult("Select * from Adresar where ID in (" & nudIDKupca.Value & "," & nudIDDobavljaca.Value & ")", Nothing, True)
                    If dt.Rows.Count > 0 Then
                        ' IDENTITY_INSERT must be ON for explicit values to go into an identity
                        ' column, and is turned OFF again afterwards because only one table per
                        ' session may have it on.
                        s = " SET IDENTITY_INSERT Adresar ON "
                        command.CommandText = s
                        command.ExecuteNonQuery()
                        ' Columns are mapped by name, so every column returned by the SelectResult
                        ' query must exist under the same name in the remote Adresar.
                        For i = 0 To dt.Columns.Count - 1
                            BulkCopy1.ColumnMappings.Add(dt.Columns(i).ColumnName, dt.Columns(i).ColumnName)
                        Next
                        BulkCopy1.DestinationTableName = "Adresar"
                        BulkCopy1.WriteToServer(dt)
                        s = " SET IDENTITY_INSERT Adresar OFF "
                        command.CommandText = s
                        command.ExecuteNonQuery()
                    End If

                Catch ex As Exception
                    poruka_radim(True, "", "")
                    trn.Rollback()
                    If c.State = ConnectionState.Open Then c.Close()
                    If c1.State = ConnectionState.Open Then c1.Close()
                    XtraMessageBox.Show(MLString.ml_string(4914, "GREŠKA PRI SPREMANJU KUPCA I DOBAVLJAČA") & vbNewLine & MLString.ml_string(4913, "NISTE U MOGUĆNOSTI DEFINIRATI UDALJENU KONEKCIJU") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End Try

                ' The commit makes the IDDB update, the delete and the copy visible on the remote
                ' database together.
                trn.Commit()
                poruka_radim(True, "", "")
                If c.State = ConnectionState.Open Then c.Close()
                If c1.State = ConnectionState.Open Then c1.Close()

                f_uspjesno = True

            Else
                ' Neither server could be opened. The message names only the primary server.
                poruka_radim(True, "", "")
                If c.State = ConnectionState.Open Then c.Close()
                If c1.State = ConnectionState.Open Then c1.Close()
                XtraMessageBox.Show(MLString.ml_string(4915, "KONEKCIJA NIJE MOGUĆA !") & vbNewLine & MLString.ml_string(4916, "SERVER: ") & txtServer2.Text & vbNewLine & MLString.ml_string(4917, "BAZA: ") & txtBaza2.Text & vbNewLine & MLString.ml_string(4918, "DRŽAVA: ") & cboDrzavaPovezivanja.Text, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                f_uspjesno = False
                Exit Function
            End If

        Catch ex As Exception
            ' Clearing txtIDDB means btnSpremi refuses to save until btnTest runs again.
            poruka_radim(True, "", "")
            txtIDDB.Clear()
            XtraMessageBox.Show(MLString.ml_string(4919, "GREŠKA PRI DEFINIRANJU KONEKCIJE.") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                ' trn is Nothing when the failure came before a connection opened; the empty Catch
                ' absorbs that case and any rollback error.
                trn.Rollback()
            Catch exc As Exception
            End Try
            f_uspjesno = False
            Exit Function
        End Try
        Return f_uspjesno
    End Function

''' <summary>
''' Rebinds the grid to all links, showing the customer's name and the country's name. The inner
''' joins drop any link whose customer or country row is missing. IDPovez is the column
''' dgvPovezivanja_CellClick reads to reload the full row. btnBrisi is hidden because no row is
''' selected after a reload.
''' </summary>
Private Sub UcitajPovezanaPoduzeca()

    btnBrisi.Visible = False
    Try

        Dim dt As DataTable = SelectResult(" Select PovezanaPoduzeca.ID as IDPovez, Adresar.NazivTvrtke as NazivKupca,PovezanaPoduzeca.Naziv as NazivKonekcije, Drzave.Drzava as DrzavaPovez,PovezanaPoduzeca.centralnomt from PovezanaPoduzeca inner join Adresar on Adresar.ID = PovezanaPoduzeca.IDKupac inner join Drzave on Drzave.ID=PovezanaPoduzeca.Drzava order by PovezanaPoduzeca.ID", Nothing, True)
        dgvPovezivanja.DataSource = dt
        ' DataBindingComplete also clears the selection, so between them no row stays highlighted
        ' after a rebind.
        dgvPovezivanja.ClearSelection()

    Catch ex As Exception
        XtraMessageBox.Show(MLString.ml_string(4920, "GREŠKA PRI UČITAVANJU PODATAKA POVEZIVANJE PODUZEĆA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

End Sub

''' <summary>
''' Loads the full row for the selected grid line into the editors and shows btnBrisi. btnSpremi is
''' enabled without a new test because the stored iddb and centralnomt are loaded too. Both customer
''' and supplier are joined to Adresar, so a row missing either partner returns no data and disables
''' the buttons. Stored server2/port2 go back into txtServer1/nudPort1, mirroring how the save wrote
''' them.
''' </summary>
Private Sub dgvPovezivanja_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPovezivanja.CellClick
    Try
        ' Nothing happens unless the grid reports a selected row, since the ID is read from
        ' SelectedRows rather than from e.RowIndex.
        If dgvPovezivanja.SelectedRows.Count = 0 Then Exit Sub
        Dim dt As DataTable = SelectResult("select pp.*,kup.NazivTvrtke  NazivKupca,dob.NazivTvrtke NazivDobavljaca,d.Drzava DrzavaPovez from PovezanaPoduzeca pp inner join adresar kup on pp.idKupac=kup.ID inner join adresar dob on pp.idDobavljac =dob.id inner join drzave d on pp.drzava =d.ID where pp.id =" & dgvPovezivanja.SelectedRows(0).Cells.Item("IDPovez").Value, Nothing, True)
        If dt.Rows.Count > 0 Then
            nudIDPovezivanje.Value = dt.Rows(0).Item("ID")
            txtNazivKonekcije2.Text = dt.Rows(0).Item("Naziv")
            nudIDKupca.Value = dt.Rows(0).Item("IDKupac")
            txtNazivKupca.Text = dt.Rows(0).Item("NazivKupca")
            nudIDDobavljaca.Value = dt.Rows(0).Item("IDDobavljac")
            txtNazivDobavljaca.Text = dt.Rows(0).Item("NazivDobavljaca")
            txtServer2.Text = dt.Rows(0).Item("server")
            txtBaza2.Text = dt.Rows(0).Item("baza")
            txtKorisnickoIme2.Text = dt.Rows(0).Item("korisnickoime")
            txtLozinka2.Text = dt.Rows(0).Item("lozinka")
            nudPort2.Value = dt.Rows(0).Item("port")
            cboDrzavaPovezivanja.SelectedValue = dt.Rows(0).Item("drzava")
            nudCentralnoMT.Value = dt.Rows(0).Item("centralnomt")
            txtIDDB.Text = dt.Rows(0).Item("iddb")
            nudMarza.Value = dt.Rows(0).Item("marza")
            nudPopustG.Value = dt.Rows(0).Item("popustg")
            txtServer1.Text = dt.Rows(0).Item("server2")
            nudPort1.Value = dt.Rows(0).Item("port2")
            btnBrisi.Visible = True
            btnSpremi.Enabled = True
        Else
            btnBrisi.Visible = False
            btnSpremi.Enabled = False
        End If
    Catch ex As Exception
        XtraMessageBox.Show(MLString.ml_string(4920, "GREŠKA PRI UČITAVANJU PODATAKA POVEZIVANJE PODUZEĆA") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
End Sub

''' <summary>
''' Clearing the selection after every bind means a reload never leaves a highlighted row that looks
''' as if it were loaded into the editors.
''' </summary>
Private Sub dgvPovezivanja_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPovezivanja.DataBindingComplete
    dgvPovezivanja.ClearSelection()
End Sub

''' <summary>
''' The returned partner ID goes straight into nudIDKupca. A 0 stops here and leaves the previous
''' name in txtNazivKupca. Otherwise the name is looked up in Adresar, and a lookup error resets the
''' ID to 0.
''' </summary>
Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    nudIDKupca.Value = frmFindKupac.FindPartner(0, True, True, True, True)
    If nudIDKupca.Value = 0 Then Exit Sub
    Try
        Dim dt As DataTable = SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDKupca.Value, Nothing, True)
        If dt.Rows.Count > 0 Then
            txtNazivKupca.Text = dt.Rows(0).Item("NazivTvrtke")
        End If
    Catch ex As Exception
        nudIDKupca.Value = 0
        XtraMessageBox.Show(MLString.ml_string(4921, "GREŠKA PRI ODABIRU KUPCA/PODUZEĆA ZA POVEZIVANJE") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
End Sub

''' <summary>
''' The country list excludes the row whose id equals mDrzava. Save starts disabled and is enabled
''' only by a successful btnTest or by loading a grid row.
''' </summary>
Private Sub frmPovezivanjePoduzeca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    cboDrzavaPovezivanja.DataSource = SelectResult("Select id,Drzava from Drzave where id<>" & mDrzava & " order by ID", Nothing, True)
    cboDrzavaPovezivanja.DisplayMember = "Drzava"
    cboDrzavaPovezivanja.ValueMember = "ID"
    UcitajPovezanaPoduzeca()
    btnSpremi.Enabled = False
End Sub

Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
End Sub

''' <summary>
''' Runs the same field checks as btnSpremi, except the main-database, IDDB and central MT checks,
''' because this handler produces the last two. It connects to the remote database (primary first,
''' then fallback), sets txtIDDB, reads the central MT, and enables btnSpremi only if a central MT
''' is found. Nothing is written to either database here.
''' </summary>
Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
    If nudIDKupca.Value = 0 Then
        Poruka(MLString.ml_string(4894, "ODABERITE KUPCA/PODUZEĆE"))
        Application.DoEvents()
        Exit Sub
    End If

    If nudIDDobavljaca.Value = 0 Then
        Poruka(MLString.ml_string(4895, "ODABERITE DOBAVLJAČA/PODUZEĆE"))
        Application.DoEvents()
        Exit Sub
    End If

    If Len(txtNazivKonekcije2.Text) = 0 Then
        Poruka(MLString.ml_string(4896, "UPIŠITE NAZIV KONEKCIJE"))
        Application.DoEvents()
        Exit Sub
    End If

    If Len(txtServer2.Text) = 0 Then
        Poruka(MLString.ml_string(4897, "UPIŠITE SERVER"))
        Application.DoEvents()
        Exit Sub
    End If

    If Len(txtBaza2.Text) = 0 Then
        Poruka(MLString.ml_string(4898, "UPIŠITE BAZU"))
        Application.DoEvents()
        Exit Sub
    End If

    If Len(txtKorisnickoIme2.Text) = 0 Then
        Poruka(MLString.ml_string(4899, "UPIŠITE KORISNIČKO IME"))
        Application.DoEvents()
        Exit Sub
    End If

    If Len(txtLozinka2.Text) = 0 Then
        Poruka(MLString.ml_string(4900, "UPIŠITE LOZINKU"))
        Application.DoEvents()
        Exit Sub
    End If

    If cboDrzavaPovezivanja.Items.Count = 0 Then
        Poruka(MLString.ml_string(4901, "DRZAVE U tblDrzave NISU DEFINIRANE"))
        Application.DoEvents()
        Exit Sub
    End If

    ' Both test results are reset first, so any failed test leaves at least one of them empty and
    ' btnSpremi refuses to save.
    nudCentralnoMT.Value = 0
    txtIDDB.Clear()

    Dim s As String = ""
    Dim command As New SqlClient.SqlCommand("", myConnection)
    Try
        Dim Connected As Boolean = False
        Dim s_con1 As String = ""
        Dim s_con2 As String = ""
        Dim c As New SqlClient.SqlConnection
        Dim c1 As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand("", c)


        ' Here s_con1 is the primary (txtServer2/nudPort2) and s_con2 the fallback, the reverse of
        ' the naming in SpremiIDDB_NaUdaljenuLokaciju, but the order of attempts is the same.
        s_con1 = "Data Source=" & txtServer2.Text & IIf(nudPort2.Value = 0, "", "," & nudPort2.Value) & ";Initial Catalog=" & txtBaza2.Text _
                    & ";Persist Security Info=True;User ID=" & txtKorisnickoIme2.Text _
                        & ";Password=" & txtLozinka2.Text & ";Connect Timeout=10"

        s_con2 = "Data Source=" & txtServer1.Text & IIf(nudPort1.Value = 0, "", "," & nudPort1.Value) & ";Initial Catalog=" & txtBaza2.Text _
                    & ";Persist Security Info=True;User ID=" & txtKorisnickoIme2.Text _
                        & ";Password=" & txtLozinka2.Text & ";Connect Timeout=10"


        'Prvi pokušaj
        c.ConnectionString = s_con1

        Poruka_radim(False, MLString.ml_string(4220, "PRIČEKAJTE, SPAJAM SE NA UDALJENU LOKACIJU ..."), "")
        Application.DoEvents()

        If clsTrySQLConnect.QuickOpen(c, 5) = True Then
            Connected = True
        Else
            If c.State = ConnectionState.Open Then c.Close()
            'DRUGI SERVER
            c1.ConnectionString = s_con2
            If clsTrySQLConnect.QuickOpen(c1, 5) = True Then
                Connected = True
                ' cmd was created on c, so it is rebound to c1 when only the fallback server
                ' answers.
                cmd.Connection = c1
            End If
        End If

        If Connected = True Then
            'KONTROLA JEST LI IDDB SLUČAJNO DOBRO SPREMLJEN IAKO NIJE NAKON URAĐENOG UDALJENO LOKACIJE 
            If Len(txtIDDB.Text) = 0 And nudIDPovezivanje.Value > 0 Then
                Dim dt1 As DataTable = Nothing
                dt1 = SelectResult("Select IDDB from PovezanaPoduzeca where id=" & nudIDPovezivanje.Value, Nothing, True)
                If dt1.Rows.Count > 0 Then
                    If dt1.Rows(0).Item("IDDB") <> "" Then
                        txtIDDB.Text = dt1.Rows(0).Item("IDDB")
                    Else
                        Dim uuid As Guid = Guid.NewGuid()
                        Dim s_uuid As String = uuid.ToString()
                        txtIDDB.Text = s_uuid
                    End If
                End If
            Else
                Dim uuid As Guid = Guid.NewGuid()
                Dim s_uuid As String = uuid.ToString()
                txtIDDB.Text = s_uuid
            End If

            ' Reads the central MT on the remote database over the connection that opened; only
            ' the first returned row is used.
            cmd.CommandText = "Select MT from MT where Centrala=1"
            Dim dt As New DataTable()
            Dim dr As SqlClient.SqlDataReader = Nothing
            Try
                dr = cmd.ExecuteReader()
                dt.Load(dr)
            Catch
                ' On a read error the reader and both connections are closed before the exception
                ' is rethrown to the outer Catch, which clears txtIDDB and shows the error.
                If dr IsNot Nothing Then dr.Close()
                If c.State = ConnectionState.Open Then c.Close()
                If c1.State = ConnectionState.Open Then c1.Close()
                Throw
            End Try
            dr.Close()
            dr = Nothing

            ' Save is enabled only when the remote side has a central MT, since btnSpremi also
            ' refuses a zero nudCentralnoMT.
            If dt.Rows.Count > 0 Then
                nudCentralnoMT.Value = dt.Rows(0).Item("MT")
                btnSpremi.Enabled = True
                Poruka(MLString.ml_string(4922, "KONEKCIJA USPJEŠNO USPOSTAVLJENA"))
                Application.DoEvents()
            Else
                btnSpremi.Enabled = False
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(4923, "NA UDALJENOJ LOKACIJI NE POSTOJI DEFINIRANO CENTRALNO MT.") & vbNewLine & vbNewLine & MLString.ml_string(4924, "DEFINIRAJTE CENTRALNO MT NA UDALJENOJ LOKACIJI."), MLString.ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            poruka_radim(True, "", "")
            If c.State = ConnectionState.Open Then c.Close()
            If c1.State = ConnectionState.Open Then c1.Close()

        Else
            poruka_radim(True, "", "")
            If c.State = ConnectionState.Open Then c.Close()
            If c1.State = ConnectionState.Open Then c1.Close()
            XtraMessageBox.Show(MLString.ml_string(4915, "KONEKCIJA NIJE MOGUĆA !") & vbNewLine & MLString.ml_string(4916, "SERVER: ") & txtServer2.Text & vbNewLine & MLString.ml_string(4917, "BAZA: ") & txtBaza2.Text & vbNewLine & MLString.ml_string(4918, "DRŽAVA: ") & cboDrzavaPovezivanja.Text, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    Catch ex As Exception
        poruka_radim(True, "", "")
        txtIDDB.Clear()
        XtraMessageBox.Show(MLString.ml_string(4919, "GREŠKA PRI DEFINIRANJU KONEKCIJE.") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
End Sub

''' <summary>
''' Follows the same flow as Button1 for the supplier: the picked ID goes into nudIDDobavljaca, 0
''' stops, and the name is read from Adresar.
''' </summary>
Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    nudIDDobavljaca.Value = frmFindKupac.FindPartner(0, True, True, True, True)
    If nudIDDobavljaca.Value = 0 Then Exit Sub

    Try
        Dim dt As DataTable = SelectResult("Select NazivTvrtke from Adresar where ID=" & nudIDDobavljaca.Value, Nothing, True)
        If dt.Rows.Count > 0 Then
            txtNazivDobavljaca.Text = dt.Rows(0).Item("NazivTvrtke")
        End If
    Catch ex As Exception
        nudIDDobavljaca.Value = 0
        XtraMessageBox.Show(MLString.ml_string(4925, "GREŠKA PRI ODABIRU DOBAVLJAČA/PODUZEĆA ZA POVEZIVANJE") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(3118, "POVEZIVANJE PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
End Sub

Private Sub dgvPovezivanja_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPovezivanja.CellContentClick

End Sub

    ''' <summary>
    ''' Sets the back colour through postavi_boje after InitializeComponent has created the
    ''' controls. Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer
    ''' changes editor strings for the whole application, not only this form.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
