' Maintains links between one article and a partner's own article code, unit and unit share,
' stored in dbo.Artikli_DobavljaciMAP. The field nudIdMapiranja is the shared state: clicking the
' grid loads a row and its id, the new-mapping button sets it to 0, and save and delete read it to
' choose INSERT, UPDATE or DELETE. After each successful write, NapuniMapiranje reloads the grid.
' For partners whose external interface row has template "GI" with vrsta 1, the code box is
' read-only. Enter then looks the code up in that partner's own database. Enter in the other
' editors moves focus on by sending Tab.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Dim myVrstaArtikla As Integer = -1

    ''' <summary>
    ''' DevExpress Localizer.Active is a static property, so assigning MsgBoxLocalizer here changes
    ''' DevExpress editor strings for the whole process, not just this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' Copies the first selected grid row into the editors, including its mapping id, so a
    ''' following save updates that row and delete removes it. The grid needs the columns named
    ''' here.
    ''' </summary>
    Private Sub grd_mapiranja_Click(sender As System.Object, e As System.EventArgs) Handles grd_mapiranja.Click
        ' With an empty grid, or a click that leaves no row selected, the editors keep their
        ' current contents.
        If grd_mapiranja.RowCount > 0 Then

            If grd_mapiranja.SelectedRows.Count > 0 Then
                cboPartner.SelectedValue = grd_mapiranja.SelectedRows(0).Cells("iddobavljac").Value
                txtIDpartner.Text = grd_mapiranja.SelectedRows(0).Cells("id_artikladob").Value
                txtNazivpartner.Text = grd_mapiranja.SelectedRows(0).Cells("naziv_artikladob").Value
                txtJMJPartner.Text = grd_mapiranja.SelectedRows(0).Cells("jmj_artikla_dob").Value

                nudUdioJMJ.Value = grd_mapiranja.SelectedRows(0).Cells("udio_jmj").Value

                nudIdMapiranja.Value = grd_mapiranja.SelectedRows(0).Cells("id_artikla_mapiranje").Value

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets up a blank mapping while keeping the chosen partner. nudIdMapiranja = 0 is what sends
    ''' the next save down the INSERT path, and the unit share starts at 1.
    ''' </summary>
    Private Sub btn_novo_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_novo_mapiranje.Click
        txtIDpartner.Text = ""
        txtNazivpartner.Text = ""
        txtJMJPartner.Text = ""
        nudUdioJMJ.Value = 1
        nudIdMapiranja.Value = 0

        cboPartner.Focus()

    End Sub

    ''' <summary>
    ''' Checks every required field first and collects all messages, so the user sees everything
    ''' missing at once. For example, with no article and no partner the box shows two lines. Only
    ''' then does it insert or update.
    ''' </summary>
    Private Sub btn_spremi_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_spremi_mapiranje.Click
        Dim strSQL As String = ""
        ' The command uses the shared myConnection and nothing here opens it. ExecuteNonQuery and
        ' ExecuteScalar need an open connection, so it must already be open when this runs.
        Dim command As New SqlCommand("", myConnection)

        Dim strPorukaKontrole As String = ""

        If Me.nudIDArtikla.Value = 0 Then
            strPorukaKontrole &= ml_string(3462, "Nije odabran artikal") & vbCrLf

        End If

        If Me.cboPartner.SelectedValue = 0 Then
            strPorukaKontrole &= ml_string(3463, "Nije odabran partner") & vbCrLf
        End If

        If Me.txtIDpartner.Text = "" Then
            strPorukaKontrole &= ml_string(3464, "Nije upisana oznaka kod partnera")
        End If

        If Not strPorukaKontrole = "" Then
            XtraMessageBox.Show(strPorukaKontrole)
            Exit Sub
        End If

        ' A value above 0 updates the loaded mapping and 0 inserts a new one. Any other value
        ' matches neither branch and nothing is written.
        If Me.nudIdMapiranja.Value > 0 Then

            Try

                strSQL = " Update dbo.Artikli_DobavljaciMAP set idartikla=@idartikla, iddobavljac = @iddobavljac, id_artikladob=@id_artikladob, " & _
                     " naziv_artikladob=@naziv_artikladob, udio_jmj=@udio_jmj, jmj_artikla_dob=@jmj_artikla_dob" & _
                     " where idartikla_mapiranje=@idartikla_mapiranje"

                command.CommandText = strSQL
                command.Parameters.AddWithValue("@idartikla", Me.nudIDArtikla.Value)
                command.Parameters.AddWithValue("@iddobavljac", Me.cboPartner.SelectedValue)
                command.Parameters.AddWithValue("@id_artikladob", Me.txtIDpartner.Text)
                command.Parameters.AddWithValue("@naziv_artikladob", Me.txtNazivpartner.Text)
                command.Parameters.AddWithValue("@udio_jmj", Me.nudUdioJMJ.Value)
                command.Parameters.AddWithValue("@jmj_artikla_dob", Me.txtJMJPartner.Text)
                command.Parameters.AddWithValue("@idartikla_mapiranje", Me.nudIdMapiranja.Value)
                command.ExecuteNonQuery()
                Poruka(ml_string(3465, "Spremanje mapiranja uspješno završeno "))

                ' The grid is reloaded only after a successful write. If an exception occurs, its
                ' message box is shown and the grid keeps its old contents.
                NapuniMapiranje()
            Catch ex As Exception
                MsgBox(ex)

            End Try

        ElseIf Me.nudIdMapiranja.Value = 0 Then

            Try
                ' The INSERT and a SELECT of the new row through SCOPE_IDENTITY run in one batch.
                ' ExecuteScalar therefore returns the new idartikla_mapiranje.
                strSQL = "INSERT INTO dbo.Artikli_DobavljaciMAP( idartikla ," & _
             "iddobavljac ,id_artikladob ,naziv_artikladob ,udio_jmj ,jmj_artikla_dob" & _
             ")  VALUES (@idartikla, @iddobavljac, @id_artikladob, " & _
             " @naziv_artikladob, @udio_jmj, @jmj_artikla_dob); " & _
             "SELECT idartikla_mapiranje FROM Artikli_DobavljaciMAP WHERE (idartikla_mapiranje = SCOPE_IDENTITY())"

                command.CommandText = strSQL
                command.Parameters.AddWithValue("@idartikla", Me.nudIDArtikla.Value)
                command.Parameters.AddWithValue("@iddobavljac", Me.cboPartner.SelectedValue)
                command.Parameters.AddWithValue("@id_artikladob", Me.txtIDpartner.Text)
                command.Parameters.AddWithValue("@naziv_artikladob", Me.txtNazivpartner.Text)
                command.Parameters.AddWithValue("@udio_jmj", Me.nudUdioJMJ.Value)
                command.Parameters.AddWithValue("@jmj_artikla_dob", Me.txtJMJPartner.Text)

                ' Storing the returned id switches the form into update mode. Pressing save again
                ' then updates this row instead of inserting a duplicate.
                Me.nudIdMapiranja.Value = command.ExecuteScalar
                Poruka(ml_string(3466, "Dodavanje novog mapiranja uspješno završeno "))

                NapuniMapiranje()

            Catch ex As Exception

                MsgBox(ex)

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Runs only when a saved mapping is loaded (id above 0) and the user confirms. Answering No
    ''' leaves the row untouched.
    ''' </summary>
    Private Sub btn_brisi_mapiranje_Click(sender As System.Object, e As System.EventArgs) Handles btn_brisi_mapiranje.Click

        Dim command As New SqlCommand("", myConnection)
        Dim strSQL As String = ""

        If Me.nudIdMapiranja.Value > 0 Then

            If XtraMessageBox.Show(ml_string(3467, "Jeste li sigurni da želite obrisati mapiranje ?"), ml_string(2972, "Artikli ugostiteljski"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try

                strSQL = " Delete from dbo.Artikli_DobavljaciMAP where idartikla_mapiranje=@idartikla_mapiranje"


                command.CommandText = strSQL
                command.Parameters.AddWithValue("@idartikla_mapiranje", Me.nudIdMapiranja.Value)
                command.ExecuteNonQuery()
                Poruka(ml_string(3468, "Brisanje sučelja uspješno završeno "))
                NapuniMapiranje()
            Catch ex As Exception

                MsgBox(ex)

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can move through the fields with the keyboard.
    ''' </summary>
    Private Sub cboPartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub cboPartner_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPartner.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Without a chosen article, Enter does nothing at all, not even the Tab. Otherwise the code is
    ''' looked up first and focus moves only after the lookup returns.
    ''' </summary>
    Private Sub txtIDpartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtIDpartner.KeyDown

        If e.KeyCode = Keys.Enter Then
            If Me.nudIDArtikla.Value = 0 Then
                Exit Sub
            End If

            Call OdaberiArtikleIzDrugeBaze()

            SendKeys.Send(vbTab)
        End If

    End Sub
    ''' <summary>
    ''' Reads the selected partner's external interface settings and acts only when the first row
    ''' has template "GI" and vrsta 1. It loads the current article's Vrsta and builds a connection
    ''' to the partner's server and database. For Vrsta 9 or 96 it refuses duplicates, lets the user
    ''' pick a code through FindPLU on that connection, and fills name and unit from that database.
    ''' Other Vrsta values change nothing. Every failure ends in the single error box in the Catch.
    ''' </summary>
    Private Sub OdaberiArtikleIzDrugeBaze()
        Dim dtInterface As DataTable = Nothing
        Dim strConnection As String = ""

        ' The connection is created with an empty string. Its real connection string is set only
        ' once the interface settings have been read.
        Dim cnPomocna As New System.Data.SqlClient.SqlConnection(strConnection)
        Dim dtPrekoserver As DataTable = Nothing

        Dim dtArtikl As DataTable = Nothing
        Dim intVrstaArtikla As Integer = 0

        Dim dtMapiranje As DataTable = Nothing

        Dim strNaredbaSQL As String = ""

        Try
            dtInterface = SelectResult(" Select mtvi.MT,mtvi.server,mtvi.baza,mtvi.korisnik," & _
                                "mtvi.password,mtvi.port,mtvi.putanja,mtvi.metoda, vitmp.vrsta,vitmp.smjer,vitmp.file_tip,vitmp.naziv_vi_templ from MT_VanjskiInterface mtvi inner join VanjskiInterface_Templ vitmp on " & _
                                     "vitmp.id_vi_templ=mtvi.id_vi_templ and  mtvi.idpartner=" & Me.cboPartner.SelectedValue, Nothing, True)

            If dtInterface.Rows.Count > 0 Then

                ' Only the first interface row is checked, even if the partner has several.
                If dtInterface.Rows(0).Item("naziv_vi_templ") = "GI" And dtInterface.Rows(0).Item("vrsta") = 1 Then

                    dtArtikl = SelectResult("Select Vrsta,Naziv,NazivJMJ from Artikli inner join JMJ on Artikli.JMJ=jmj.IDJMJ where ID=" & Me.nudIDArtikla.Value, Nothing, True)

                    ' If the article ID is not found, Rows(0) throws and the outer Catch reports
                    ' it.
                    intVrstaArtikla = dtArtikl.Rows(0)("Vrsta")

                    strConnection = "Data Source=" & dtInterface.Rows(0).Item("server") & _
               ";Initial Catalog=" & dtInterface.Rows(0).Item("baza") & _
               ";Persist Security Info=True;User ID=" & dtInterface.Rows(0).Item("korisnik") & _
               ";Password=" & dtInterface.Rows(0).Item("password") & _
                    ";Connect Timeout=100"

                    cnPomocna.ConnectionString = strConnection


                    If intVrstaArtikla = 9 Then

                        ' Looks for another mapping of this article with this partner, excluding
                        ' the loaded mapping, so re-saving the mapping being edited is allowed.
                        ' With id 0, any existing row counts. For example, if partner 3 and
                        ' article 15 already have a row, a new one is refused and the code box is
                        ' cleared.
                        dtMapiranje = SelectResult("Select idartikla from Artikli_DobavljaciMAP where iddobavljac=" & Me.cboPartner.SelectedValue & " and idartikla=" & Me.nudIDArtikla.Value & " and idartikla_mapiranje<>" & Me.nudIdMapiranja.Value, Nothing, True)

                        If dtMapiranje.Rows.Count > 0 Then

                            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3469, "ARTIKL JE VEĆ MAPIRAN S ODABRANIM DOBAVLJAČEM"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.txtIDpartner.Clear()


                            Exit Sub

                        End If

                        ' The returned text goes straight into the code box, and "0" is treated as
                        ' no selection.
                        Me.txtIDpartner.Text = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, 0, False, 999, cnPomocna)

                        If Me.txtIDpartner.Text = "0" Then
                            Me.txtIDpartner.Clear()
                            Me.txtNazivpartner.Clear()
                        Else

                            'BROJ ARTIKLA 


                            Dim dtArtiklStranogInterface As DataTable
                            ' This query runs on cnPomocna, the partner's database, not the local
                            ' one. Convert.ToInt64 throws on non-numeric text, which the outer
                            ' Catch reports.
                            dtArtiklStranogInterface = SelectResult(" Select Artikli.Naziv,JMJ.NazivJMJ" & _
                                " from Artikli inner join JMJ on JMJ.IDJMJ=Artikli.JMJ" & _
               " where Artikli.ID=" & Convert.ToInt64(Me.txtIDpartner.Text), cnPomocna, True)

                            ' If the ID does not exist there, name and unit are blanked rather
                            ' than left from an earlier pick.
                            If dtArtiklStranogInterface.Rows.Count > 0 Then

                                Me.txtNazivpartner.Text = dtArtiklStranogInterface.Rows(0)("Naziv")
                                Me.txtJMJPartner.Text = dtArtiklStranogInterface.Rows(0)("NazivJMJ")

                            Else
                                Me.txtNazivpartner.Text = ""
                                Me.txtJMJPartner.Text = ""

                            End If


                        End If


                    ElseIf intVrstaArtikla = 96 Then

                        ' Same duplicate check as for Vrsta 9, but on a duplicate this branch
                        ' leaves the code box as it is.
                        dtMapiranje = SelectResult("Select idartikla from Artikli_DobavljaciMAP where iddobavljac=" & Me.cboPartner.SelectedValue & " and idartikla=" & Me.nudIDArtikla.Value & " and idartikla_mapiranje<>" & Me.nudIdMapiranja.Value, Nothing, True)

                        If dtMapiranje.Rows.Count > 0 Then

                            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3469, "ARTIKL JE VEĆ MAPIRAN S ODABRANIM DOBAVLJAČEM"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub

                        End If

                        Me.txtIDpartner.Text = frmFindPLU.FindPLU(96, 999, 999, 0, 999, 999, 999, 0, False, 999, cnPomocna)

                        If Me.txtIDpartner.Text = "0" Then
                            Me.txtIDpartner.Clear()
                            Me.txtNazivpartner.Clear()
                        Else

                            Dim dtArtiklStranogInterface As DataTable

                            dtArtiklStranogInterface = SelectResult(" Select Artikli.Naziv,JMJ.NazivJMJ" & _
                      " from Artikli inner join JMJ on JMJ.IDJMJ=Artikli.JMJ" & _
         " where Artikli.ID=" & Convert.ToInt64(Me.txtIDpartner.Text), cnPomocna, True)

                            If dtArtiklStranogInterface.Rows.Count > 0 Then
                                Me.txtNazivpartner.Text = dtArtiklStranogInterface.Rows(0)("Naziv")
                                Me.txtJMJPartner.Text = dtArtiklStranogInterface.Rows(0)("NazivJMJ")

                            Else
                                Me.txtNazivpartner.Text = ""
                                Me.txtJMJPartner.Text = ""

                            End If

                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3470, "GREŠKA PRI PROVJERI PODATAKA VANJSKOG INTERFACE-a") & vbCrLf & vbCrLf & ex.Message, ml_string(3471, "ARTIKLI MAPIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Private Sub txtNazivpartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNazivpartner.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send(vbTab)

        End If
    End Sub

    Private Sub txtNazivpartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNazivpartner.TextChanged

    End Sub

    Private Sub txtJMJPartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtJMJPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtJMJPartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtJMJPartner.TextChanged

    End Sub

    Private Sub nudUdioJMJ_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudUdioJMJ_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudUdioJMJ.ValueChanged

    End Sub

    Private Sub grd_mapiranja_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd_mapiranja.CellContentClick

    End Sub

    Private Sub txtIDpartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtIDpartner.TextChanged

    End Sub

    ''' <summary>
    ''' Whenever the partner changes, its interface settings decide whether the code must come from
    ''' the lookup (read-only) or can be typed. The editors are cleared only when a settings row
    ''' exists. A partner without one keeps the previous contents and read-only state. Exceptions
    ''' are ignored without any message.
    ''' </summary>
    Private Sub cboPartner_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPartner.SelectedValueChanged
        Dim dtTMP As DataTable = Nothing

        Try
            dtTMP = SelectResult(" Select mtvi.MT,mtvi.server,mtvi.baza,mtvi.korisnik," & _
                                   "mtvi.password,mtvi.port,mtvi.putanja,mtvi.metoda, vitmp.vrsta,vitmp.smjer,vitmp.file_tip,vitmp.naziv_vi_templ from MT_VanjskiInterface mtvi inner join VanjskiInterface_Templ vitmp on " & _
                                        "vitmp.id_vi_templ=mtvi.id_vi_templ and  mtvi.idpartner=" & Me.cboPartner.SelectedValue, Nothing, True)

            If dtTMP.Rows.Count > 0 Then

                If dtTMP.Rows(0)("naziv_vi_templ") = "GI" And dtTMP.Rows(0)("vrsta") = 1 Then

                    PrazniMap()
                    Me.txtIDpartner.ReadOnly = True
                Else
                    PrazniMap()
                    Me.txtIDpartner.ReadOnly = False

                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Clears only the partner-side fields and resets the share to 1. Unlike the new-mapping
    ''' button, it leaves nudIdMapiranja unchanged, so a loaded mapping id is kept.
    ''' </summary>
    Private Sub PrazniMap()
        Me.txtIDpartner.Text = ""
        Me.txtNazivpartner.Text = ""
        Me.txtJMJPartner.Text = ""
        Me.nudUdioJMJ.Value = 1

    End Sub

    ''' <summary>
    ''' Removes the automatic selection after each binding, so no row looks chosen and the editors
    ''' are filled only when the user clicks a row.
    ''' </summary>
    Private Sub grd_mapiranja_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd_mapiranja.DataBindingComplete

        grd_mapiranja.ClearSelection()

    End Sub

    ''' <summary>
    ''' When the stored Drzava setting is anything other than "0" (the default used when it is
    ''' absent), the second tax combo follows the first.
    ''' </summary>
    Private Sub cboPorez_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPorez.SelectedIndexChanged

        If GetSetting("Bratenex", "OM", "Drzava", "0") <> "0" Then

            Me.cboPorez2.SelectedValue = Me.cboPorez.SelectedValue

        End If
    End Sub
End Class
