' Maintains the MT records on one dialog. For the MT row selected in the top grid, it also shows
' that MT's PP rows, its Brivovik rows and the operators linked to it through the MTOper table.
' Loading fills only the MT grid. Clicking an MT row fills the other three grids, and every later
' query and save reads the MT key from dgvMT.SelectedRows(0), so an MT row has to be selected
' first. Ticks in the Brivovik and operator grids change in memory on click, and the save button
' writes back only the operator ticks, through SnimiOper. Registry settings in the OM section
' decide whether the editing buttons work and whether the PP group is shown, while adding, editing
' and copying are handed to other forms opened modally.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmMTBrivovikPPOper
    ''' <summary>
    ''' ProvjeriMP only shows warnings, so the form loads even when nothing is defined. NapuniMT
    ''' must run here because every other handler reads its keys from dgvMT.
    ''' </summary>
    Private Sub frmMTBrivovikPPOper_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProvjeriMP()
        NapuniMT()
        ' Aplikacija defaults to "1" when the setting is missing, so with no saved value every
        ' editing, printing and copying button starts disabled. Any other stored value enables all
        ' of them.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            btnSpremi.Enabled = False
            btnNoviUnos.Enabled = False
            btnNoviUnosBrivovik.Enabled = False
            btnNoviUnosPP.Enabled = False
            btnNoviUnosOper.Enabled = False
            btnIspisOper.Enabled = False
            Button1.Enabled = False
            btnKopiranjeOpcija.Enabled = False
        Else
            btnSpremi.Enabled = True
            btnNoviUnos.Enabled = True
            btnNoviUnosBrivovik.Enabled = True
            btnNoviUnosPP.Enabled = True
            btnNoviUnosOper.Enabled = True
            btnIspisOper.Enabled = True
            Button1.Enabled = True
            btnKopiranjeOpcija.Enabled = True
        End If
        ' Drzava defaults to "0". In that case the PP group stays visible and the Brivovik group
        ' is squeezed below it (top 283, height 220). Any other value hides PP and stretches
        ' Brivovik over the full column from top 2 (height 501), with its inner panel grown from
        ' 147 to 428 to match.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            gbPP.Visible = True
            gbBrivovik.Size = New Size(299, 220)
            gbBrivovik.Location = New Point(303, 283)
            pnlBrivovik.Size = New Size(293, 147)
        Else
            gbPP.Visible = False
            gbBrivovik.Size = New Size(299, 501)
            gbBrivovik.Location = New Point(303, 2)
            pnlBrivovik.Size = New Size(293, 428)
        End If
    End Sub
    ''' <summary>
    ''' Shows an information message when PostojiMT reports false. The PP check runs only when the
    ''' DefApp setting is "1"; otherwise PostojiPP is never called.
    ''' </summary>
    Private Sub ProvjeriMP()
        If PostojiMT() = False Then ' nema definiranih MT
            XtraMessageBox.Show(ml_string(3508, "Mjesta troška nisu definirana."), ml_string(4638, "MT-Brivovik-PP-Operatori"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "1" Then
            If PostojiPP() = False Then
                XtraMessageBox.Show(ml_string(3472, "Grupe poreza na potrošnju nisu definirane."), ml_string(4638, "MT-Brivovik-PP-Operatori"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Sub NapuniMT()
        ' Loads every MT column ordered by MT. Other handlers read cells such as MT, NazivMT,
        ' Vrsta, Centrala and PorukaRacun from this grid by column name, so those columns have to
        ' come back from the table.
        dgvMT.DataSource = SelectResult("Select * from MT order by MT", Nothing, True)
    End Sub
    Sub NapuniPP()
        ' Joins MTPP to PoreziPP and MT for the selected MT only, ordered by PPID. MTPP.Aktivno is
        ' aliased OdabirPP so it appears as the grid's tick column. The key is read from
        ' SelectedRows(0), so a selected MT row is required.
        dgvPP.DataSource = SelectResult(" SELECT MTPP.Aktivno as OdabirPP, MT.NazivMT as MTNaziv, MTPP.MT, MTPP.PPID, MTPP.Stopa, MTPP.PrerStopa, PoreziPP.Naziv as PPNaziv FROM PoreziPP INNER JOIN " & _
                             " MTPP ON PoreziPP.ID = MTPP.PPID INNER JOIN " & _
                             " MT ON MTPP.MT = MT.MT " & _
                             " where MT.MT = " & dgvMT.SelectedRows(0).Cells("MT").Value & _
                             " order by MTPP.PPID", Nothing, True)
    End Sub
    Sub NapuniBrivovik()
        ' Aktivno is aliased OdabirKasa, which is the column dgvBrivovik_Click flips. The rows are
        ' limited to the selected MT and ordered by BrBrivovik.
        dgvBrivovik.DataSource = SelectResult("Select Aktivno as OdabirKasa, BrBrivovik, NazivBrivovik, POSPrinterID,MT from Brivovik where MT = " & dgvMT.SelectedRows(0).Cells("MT").Value & _
                            " order by BrBrivovik", Nothing, True)
    End Sub
    ''' <summary>
    ''' Binds either all operators or only those whose joined name "ImeOper PrezimeOper" contains
    ''' _imeOper. It then sets the OdabirMT tick for every operator linked to the selected MT in
    ''' MTOper. The ticks are rebuilt from the database on each call, including every keystroke in
    ''' the search box.
    ''' </summary>
    Sub NapuniOper(ByVal _imeOper As String)
        Dim sql As String = ""
        If _imeOper = "" Then
            sql = " SELECT ID, Sifra, ImeOper + ' ' + PrezimeOper as ImeOperatera, UserName, Pwd, AD, KratkaSifra FROM Operateri order by ImeOper "
        Else
            ' Single quotes are doubled so a name containing an apostrophe stays inside the LIKE
            ' literal. For example, typing ana produces LIKE '%ana%', which matches any full name
            ' with "ana" anywhere in it.
            sql = " SELECT ID, Sifra, ImeOper + ' ' + PrezimeOper as ImeOperatera, UserName, Pwd, AD, KratkaSifra FROM Operateri where ImeOper + ' ' + PrezimeOper like '%" & _imeOper.Replace("'", "''") & "%' " & _
                  " order by ImeOper "
        End If

        dgvOperateri.DataSource = SelectResult(sql, Nothing, True)
        ' If no MT row is selected, the first one is selected, because the MTOper query below
        ' takes its key from SelectedRows(0).
        If dgvMT.RowCount > 0 Then
            Dim IsSelected As Boolean = False
            For i = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows(i).Selected = True Then
                    IsSelected = True
                    Exit For
                End If
            Next
            If IsSelected = False Then
                dgvMT.Rows(0).Selected = True
            End If

        End If
        ' For each MTOper row of this MT, every operator row whose ID equals IDOper gets OdabirMT
        ' set to True. For example, MTOper rows with IDOper 3 and 7 tick the grid rows with ID 3
        ' and 7. Other rows are not touched by this loop.
        Dim tbl As DataTable = SelectResult("Select * from MTOper where MT=" & dgvMT.SelectedRows(0).Cells("MT").Value, Nothing, True)
        For i = 0 To tbl.Rows.Count - 1
            If tbl.Rows.Count > 0 Then
                For j = 0 To dgvOperateri.RowCount - 1
                    If dgvOperateri.Rows(j).Cells("ID").Value = tbl.Rows(i).Item("IDOper") Then
                        dgvOperateri.Rows(j).Cells("OdabirMT").Value = True
                    End If
                Next
            End If
        Next
        ' Removes the highlight so no operator looks selected. A click on the grid flips the tick
        ' of whichever row is selected.
        dgvOperateri.ClearSelection()
    End Sub
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click

        ' With a selected MT row, opens frmMT in status "1", filled from that row, with the key
        ' field locked. With no selection, frmMT opens through its own Postavi and DisableKontrole
        ' in status "0".
        If dgvMT.SelectedRows.Count > 0 Then
            With frmMT
                .lblStatus.Text = "1"
                .EnableKontrole()
                ' Prefixing with 0 & turns a DBNull cell into the string "0", which gives the
                ' number 0. A real value like 15 becomes "015", which still converts to 15.
                .nudID.Value = 0 & dgvMT.SelectedRows(0).Cells("MT").Value
                ' Concatenating with "" turns a DBNull text cell into an empty string instead of
                ' failing on the assignment.
                .txtNaziv.Text = "" & dgvMT.SelectedRows(0).Cells("NazivMT").Value
                .nudIDMTVanjski.Value = 0 & dgvMT.SelectedRows(0).Cells("IDMTVanjski").Value
                .txtAdresa.Text = "" & dgvMT.SelectedRows(0).Cells("Adresa").Value
                .nudPTT.Value = 0 & dgvMT.SelectedRows(0).Cells("PTT").Value
                .txtGrad.Text = "" & dgvMT.SelectedRows(0).Cells("Grad").Value
                .txtDrzava.Text = "" & dgvMT.SelectedRows(0).Cells("Drzava").Value
                .txtTel1.Text = "" & dgvMT.SelectedRows(0).Cells("Tel1").Value
                .txtTel2.Text = "" & dgvMT.SelectedRows(0).Cells("Tel2").Value
                .txtFax.Text = "" & dgvMT.SelectedRows(0).Cells("Fax").Value
                ' Vrsta values start at 1 while combo indexes start at 0, so 1 is subtracted. A
                ' null Vrsta counts as 1 and selects index 0; for example, Vrsta 3 selects index
                ' 2.
                .cboVrsta.SelectedIndex = If(IsDBNull(dgvMT.SelectedRows(0).Cells("Vrsta").Value), 1, dgvMT.SelectedRows(0).Cells("Vrsta").Value) - 1
                ' Centrala, KreiranjeDok and Aktivan are read with no DBNull handling, so these
                ' cells must hold a value for the assignments and comparisons to work.
                .chkCentralnoMT.Checked = dgvMT.SelectedRows(0).Cells("Centrala").Value
                If dgvMT.SelectedRows(0).Cells("KreiranjeDok").Value = True Then
                    .rbKreiranjeDokDA.Checked = True
                Else
                    .rbKreiranjeDokNe.Checked = True
                End If
                If dgvMT.SelectedRows(0).Cells("Aktivan").Value = True Then
                    .rbAktivan.Checked = True
                Else
                    .rbNeaktivan.Checked = True
                End If
                .txtPorukaRacun.Text = "" & dgvMT.SelectedRows(0).Cells("PorukaRacun").Value
                ' The key field is disabled in this mode, so the number of the MT being edited
                ' cannot be changed on frmMT.
                .nudID.Enabled = False
                .btnNoviUnos.Enabled = False
                .btnSpremi.Enabled = True
                .btnBrisi.Enabled = True
                .btnOdustani.Enabled = True
                .txtNaziv.Select(0, Len(.txtNaziv.Text))
                .txtNaziv.Focus()
                ' ShowDialog blocks this handler until frmMT is closed.
                .ShowDialog()
            End With
        Else
            With frmMT
                .Postavi()
                .DisableKontrole()
                .lblStatus.Text = "0"
                .ShowDialog()
            End With
        End If
    End Sub
    Private Sub frmMTBrivovikPPOper_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Bound grids select their first row automatically. Clearing that selection means no MT
        ' counts as chosen until the user clicks one, which the PP, Brivovik and operator add
        ' buttons check for.
        dgvMT.ClearSelection()
        dgvPP.ClearSelection()
        dgvBrivovik.ClearSelection()
        dgvOperateri.ClearSelection()
    End Sub
    Private Sub btnNoviUnosPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnosPP.Click

        ' Opens frmMTPP only if some MT row is selected, stopping at the first one found. If rows
        ' exist but none is selected, a message asks the user to pick an MT. With an empty MT grid
        ' nothing happens.
        If dgvMT.RowCount > 0 Then
            Dim pmt As Integer = 0
            For i = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows(i).Selected = True Then
                    With frmMTPP
                        .DisableKontrole()
                        .Postavi()
                        .ShowDialog()
                    End With
                    Exit Sub
                End If
            Next
            If pmt = 0 Then
                XtraMessageBox.Show(ml_string(4639, "Odaberite mjesto troška."), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Re-reads the clicked MT from the database to get Vrsta, treating null as 1. Any exception,
    ''' such as a click when no row is selected, is swallowed and the grids keep their previous
    ''' content.
    ''' </summary>
    Private Sub dgvMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMT.Click
        Try
            Dim dt As DataTable = SelectResult("Select * from MT where MT = " & dgvMT.SelectedRows(0).Cells("MT").Value, Nothing, True)
            Dim pVrste As Integer
            If IsDBNull(dt.Rows(0).Item("Vrsta")) = False Then
                pVrste = dt.Rows(0).Item("Vrsta")
            Else
                pVrste = 1
            End If
            ' Vrsta 2, 3, 6 or 7 enables the PP group and loads its grid. Any other value, for
            ' example 1, empties and disables it. In both cases Brivovik and the unfiltered
            ' operator list are reloaded for this MT.
            If pVrste = 2 Or pVrste = 6 Or pVrste = 7 Or pVrste = 3 Then

                NapuniPP()
                NapuniBrivovik()
                NapuniOper("")
                gbPP.Enabled = True
            Else
                ' Clearing DataSource removes the PP rows of a previously clicked MT, so they are
                ' not left visible under a disabled group.
                dgvPP.DataSource = Nothing : dgvPP.Refresh()
                gbPP.Enabled = False
                NapuniBrivovik()
                NapuniOper("")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same rule as the PP button: frmBrivovik opens only when an MT row is selected, and otherwise
    ''' the choose-an-MT message appears.
    ''' </summary>
    Private Sub btnNoviUnosBrivovik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnosBrivovik.Click
        If dgvMT.RowCount > 0 Then
            Dim pmt As Integer = 0
            For i = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows(i).Selected = True Then
                    With frmBrivovik
                        .DisableKontrole()
                        .Postavi()
                        .ShowDialog()
                    End With
                    Exit Sub
                End If
            Next
            If pmt = 0 Then
                XtraMessageBox.Show(ml_string(4639, "Odaberite mjesto troška."), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Private Sub dgvPP_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPP.CellContentClick

    End Sub
    Private Sub dgvPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPP.Click

    End Sub
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        ' Master data may only be changed on the main database. When OvaBaza.IsGlavna is false,
        ' the save stops before the confirmation question.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Return
        End If
        If XtraMessageBox.Show(ml_string(4640, "JESTE LI SIGURNI DA ŽELITE SNIMITI PROMJENE ?"), ml_string(4641, "MJESTA TROŠKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' snimanje MTOperatera
        SnimiOper()
        ' This message appears after SnimiOper whatever happened to individual rows, because
        ' SnimiOper catches and reports each row's error by itself.
        Poruka(ml_string(4608, "PODACI MJESTA TROŠKA SNIMLJENI !"))

    End Sub
    ''' <summary>
    ''' Writes each PP row's tick back to MTPP.Aktivno, using 1 for ticked and 0 for unticked, then
    ''' reloads the PP grid. Each row is updated in its own Try, so one failing row shows a warning
    ''' and the loop goes on.
    ''' </summary>
    Private Sub SnimiPP()
        Dim sqlcmd As SqlCommand
        Dim sql As String = ""
        ' A single command object is reused for every row. Its parameters are cleared before each
        ' row, so adding @MT and @PPID again does not clash with the previous row's parameters.
        sqlcmd = New SqlCommand(sql, myConnection)
        If dgvPP.RowCount > 0 Then
            For i = 0 To dgvPP.RowCount - 1
                If dgvPP.Rows(i).Cells("OdabirPP").Value = False Then
                    Try
                        sql = " Update MTPP Set Aktivno = 0 " & _
                              "where MT = @MT" & _
                              " and PPID = @PPID"
                        sqlcmd.CommandText = sql
                        sqlcmd.Parameters.Clear()
                        sqlcmd.Parameters.AddWithValue("@MT", dgvPP.Rows(i).Cells("MTPP").Value)
                        sqlcmd.Parameters.AddWithValue("@PPID", dgvPP.Rows(i).Cells("PPID").Value)
                        sqlcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show(ml_string(4642, "GREŠKA PRI SNIMANJU PODATAKA MJESTA TROŠKA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    Try
                        sql = " Update MTPP Set Aktivno = 1 " & _
                              "where MT = @MT" & _
                              " and PPID = @PPID"
                        sqlcmd.CommandText = sql
                        sqlcmd.Parameters.Clear()
                        sqlcmd.Parameters.AddWithValue("@MT", dgvPP.Rows(i).Cells("MTPP").Value)
                        sqlcmd.Parameters.AddWithValue("@PPID", dgvPP.Rows(i).Cells("PPID").Value)
                        sqlcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show(ml_string(4642, "GREŠKA PRI SNIMANJU PODATAKA MJESTA TROŠKA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If
            Next
            NapuniPP()
        End If
    End Sub
    ''' <summary>
    ''' Goes through every operator row and brings MTOper in line with its tick for the selected MT,
    ''' then reloads the grid from the saved state. Each row runs in its own Try with no surrounding
    ''' transaction, so rows already written stay written when a later row fails.
    ''' </summary>
    Private Sub SnimiOper()
        Dim sqlcmd As SqlCommand
        Dim sql As String = ""
        Dim dtOper As DataTable
        Dim dt As DataTable

        sqlcmd = New SqlCommand(sql, myConnection)
        If dgvOperateri.RowCount > 0 Then
            For i = 0 To dgvOperateri.RowCount - 1
                ' Unticked: removes this operator's link to the selected MT. If no such link
                ' exists, the delete simply affects no rows.
                If dgvOperateri.Rows(i).Cells("OdabirMT").Value = False Then
                    Try
                        sql = " Delete from MTOper where MT=@MT" & _
                            " and IDOper=@IDOper"
                        sqlcmd.CommandText = sql
                        sqlcmd.Parameters.Clear()
                        sqlcmd.Parameters.AddWithValue("@MT", dgvMT.SelectedRows(0).Cells("MT").Value)
                        sqlcmd.Parameters.AddWithValue("@IDOper", dgvOperateri.Rows(i).Cells("ID").Value)
                        sqlcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        XtraMessageBox.Show(ml_string(4643, "GREŠKA PRI SNIMANJU PODATAKA DJELATNIKA - OPERATORA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    Try

                        ' Operators with PrebaciMTKasa = 1 are handled differently. They may have
                        ' only one MTOper row in total, and that row takes the MT stored on the
                        ' operator record, not the MT selected in the grid.
                        dtOper = SelectResult("Select * from Operateri where ID=" & dgvOperateri.Rows(i).Cells("ID").Value & " and PrebaciMTKasa = 1", Nothing, True)
                        If dtOper.Rows.Count > 0 Then
                            dt = SelectResult("Select * from MTOper where IDOper = " & dgvOperateri.Rows(i).Cells("ID").Value, Nothing, True)
                            ' The insert happens only when the operator has no MTOper row for any
                            ' MT. Otherwise a message says such an operator belongs to just one MT
                            ' and nothing is written. For example, with an existing row for MT 2,
                            ' ticking the operator under MT 5 leaves MTOper unchanged.
                            If dt.Rows.Count = 0 Then
                                sql = " Insert into MTOper ( MT, IDOper ) " & _
                                                       "Values ( @MT,@IDOper)"
                                sqlcmd.CommandText = sql
                                sqlcmd.Parameters.Clear()
                                sqlcmd.Parameters.AddWithValue("@MT", dtOper.Rows(0).Item("MT"))
                                sqlcmd.Parameters.AddWithValue("@IDOper", dgvOperateri.Rows(i).Cells("ID").Value)
                                sqlcmd.ExecuteNonQuery()
                                XtraMessageBox.Show(ml_string(4644, "Djelatnik ") & dgvOperateri.Rows(i).Cells("ImeOperatera").Value & ml_string(4645, " je postavljen na mjesto troška ") & dtOper.Rows(0).Item("MT") & ".", ml_string(4646, "Mjesta troška - operateri"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                XtraMessageBox.Show(ml_string(4647, "Vrsta djelatnika kao što je ") & dgvOperateri.Rows(i).Cells("ImeOperatera").Value & ml_string(4648, " može biti postavljen samo na jedno mjesto troška!"), ml_string(4646, "Mjesta troška - operateri"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Else
                            ' All other ticked operators are handled by delete followed by insert.
                            ' The selected MT therefore ends up with one link row for this
                            ' operator, whether or not one existed before.
                            sql = " Delete from MTOper where MT=@MT" & _
                            " and IDOper=@IDOper"
                            sqlcmd.CommandText = sql
                            sqlcmd.Parameters.Clear()
                            sqlcmd.Parameters.AddWithValue("@MT", dgvMT.SelectedRows(0).Cells("MT").Value)
                            sqlcmd.Parameters.AddWithValue("@IDOper", dgvOperateri.Rows(i).Cells("ID").Value)
                            sqlcmd.ExecuteNonQuery()

                            sql = " Insert into MTOper ( MT, IDOper ) " & _
                                  "Values ( @MT,@IDOper)"
                            sqlcmd.CommandText = sql
                            sqlcmd.Parameters.Clear()
                            sqlcmd.Parameters.AddWithValue("@MT", dgvMT.SelectedRows(0).Cells("MT").Value)
                            sqlcmd.Parameters.AddWithValue("@IDOper", dgvOperateri.Rows(i).Cells("ID").Value)
                            sqlcmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        XtraMessageBox.Show(ml_string(4643, "GREŠKA PRI SNIMANJU PODATAKA DJELATNIKA - OPERATORA !"), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If
            Next
        End If
        ' Reloads with an empty filter, so the grid shows every operator with ticks rebuilt from
        ' MTOper, even if text remains in txtPretragaPoImenu.
        NapuniOper("")
    End Sub
    Private Sub dgvBrivovik_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBrivovik.CellContentClick

    End Sub

    ''' <summary>
    ''' Flips the tick on the selected register in the grid only. Nothing is written to Brivovik here.
    ''' </summary>
    Private Sub dgvBrivovik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBrivovik.Click
        If dgvBrivovik.RowCount > 0 Then
            If dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True Then
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = False
            Else
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True
            End If
        End If
    End Sub

    Private Sub dgvOperateri_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOperateri.CellClick

    End Sub

    Private Sub dgvOperateri_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOperateri.CellContentClick

    End Sub

    ''' <summary>
    ''' Flips the selected operator's OdabirMT tick in memory only; SnimiOper writes it to the
    ''' database. Exceptions, such as a click with no selected row, are ignored.
    ''' </summary>
    Private Sub dgvOperateri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOperateri.Click
        Try
            If dgvOperateri.RowCount > 0 Then
                If dgvOperateri.SelectedRows(0).Cells("OdabirMT").Value = True Then
                    dgvOperateri.SelectedRows(0).Cells("OdabirMT").Value = False
                Else
                    dgvOperateri.SelectedRows(0).Cells("OdabirMT").Value = True
                End If


            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnNoviUnosOper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnosOper.Click
        If dgvMT.RowCount > 0 Then
            Dim pmt As Integer = 0
            For i = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows(i).Selected = True Then
                    With frmOperateri
                        .DisableKontrole()
                        .Postavi()
                        .ShowDialog()
                    End With
                    Exit Sub
                End If
            Next
            If pmt = 0 Then
                XtraMessageBox.Show(ml_string(4639, "Odaberite mjesto troška."), ml_string(1513, "Mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub dgvMT_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMT.CellContentClick

    End Sub

    Private Sub btnKopiranjeOpcija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiranjeOpcija.Click
        ' Opens the operator option copy dialog modally; this form's grids are not reloaded
        ' afterwards.
        frmKopiranjeOpcijaOperatera.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints all operators ordered by ImeOper through the rptOperateri report shown in frmCR. The
    ''' m-prefixed labels get text from ml_string, and the header parameters take the
    ''' mNazivKorisnika, mAdresaKorisnika, mTelefon, mFax, mZiro and mOIB values.
    ''' </summary>
    Private Sub btnIspisOper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisOper.Click
        Try

            ' poruka_radim is called with False before the work and with True only in the Catch.
            ' DoEvents lets the screen repaint before the query runs.
            poruka_radim(False, "", "")
            Application.DoEvents()

            Dim sqlstr As String = ""
            Dim dt As DataTable = Nothing

            sqlstr = " SELECT ImeOperatera,ImeOper,PrezimeOper,OIB FROM Operateri order by ImeOper "

            dt = SelectResult(sqlstr, Nothing, True)
            Dim cr As New rptOperateri


            cr.SetDataSource(dt)

            ' The report is attached to the viewer before its parameters are filled. frmCR is
            ' shown modeless and maximized, so this handler returns right away.
            frmCR.CrystalReportViewer1.ReportSource = cr
            cr.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            cr.SetParameterValue("mRB", ml_string(57, "RB"))
            cr.SetParameterValue("mImeDjelatnikaNaKasi", ml_string(6440, "Ime djelatnika na kasi"))
            cr.SetParameterValue("mImeDjelatnika", ml_string(1615, "Ime djelatnika"))
            cr.SetParameterValue("mPrezimeDjelatnika", ml_string(6441, "Prezime djelatnika"))
            cr.SetParameterValue("mOIB", ml_string(69, "OIB"))
            cr.SetParameterValue("NaslovDokumenta", ml_string(6442, "POPIS DJELATNIKA"))
            cr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            cr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            cr.SetParameterValue("Tel", mTelefon)
            cr.SetParameterValue("Fax", mFax)
            cr.SetParameterValue("Ziro", mZiro)
            cr.SetParameterValue("MB", mOIB)
            cr.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            cr.SetParameterValue("mFax", ml_string(23, "Fax:"))
            cr.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            cr.SetParameterValue("mMB", ml_string(15, "OIB:"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(552, "Operateri"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' After the main-database check and a confirmation, replaces all MTOper rows with every MT
    ''' paired with every operator, each with Promjena 0. For example, 3 MT rows and 10 operators
    ''' give 30 rows. Any links set by hand before are lost.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.Click
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Return
        End If
        If XtraMessageBox.Show(ml_string(4649, "Želite li zaista svim MT dodati sve operatere ? "), ml_string(1513, "Mjesta troška"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Application.DoEvents()
            Return
        End If
        Dim dtMT As DataTable = Nothing
        Dim dtOper As DataTable = Nothing

        Dim sqlcmd As SqlCommand = New SqlCommand("", myConnection)
        ' CommandTimeout 0 removes the time limit, so the delete and the cross-join insert can run
        ' as long as they need; the row count grows as MT count times operator count.
        sqlcmd.CommandTimeout = 0
        Dim tran As SqlTransaction = Nothing
        Try
            dtMT = SelectResult("Select MT from MT order by MT", Nothing, True)
            ' Both tables must have rows before anything is deleted. With MT rows but no
            ' operators, the existing MTOper rows stay and the success message still appears.
            If dtMT.Rows.Count > 0 Then
                dtOper = SelectResult("Select ID from Operateri order by ID", Nothing, True)
                If dtOper.Rows.Count > 0 Then
                    ' The delete and the insert share one transaction, so if the insert fails the
                    ' Catch rolls back the delete as well and the old links remain.
                    tran = myConnection.BeginTransaction()
                    sqlcmd.Transaction = tran
                    sqlcmd.CommandText = "DELETE from MTOper"
                    sqlcmd.ExecuteNonQuery()
                    sqlcmd.CommandText = "insert into MTOper (mt,IDOper,Promjena) select mt.mt,Operateri.ID,0 from mt cross join Operateri"
                    sqlcmd.ExecuteNonQuery()
                    tran.Commit()
                    ' Setting tran to Nothing after Commit stops the Catch from calling Rollback
                    ' on a transaction that has already been committed.
                    tran = Nothing
                End If

                XtraMessageBox.Show(ml_string(4650, "Uspješno uneseno"), ml_string(552, "Operateri"), MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            If tran IsNot Nothing Then tran.Rollback()
            XtraMessageBox.Show(ex.Message, ml_string(552, "Operateri"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub txtPretragaPoImenu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPretragaPoImenu.TextChanged

        ' Each keystroke runs the operator query again with the typed text as a name filter and
        ' rebuilds the ticks for the selected MT.
        NapuniOper(txtPretragaPoImenu.Text)
    End Sub

    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnBrisiPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnBrisiBrivovik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Applies the colours from postavi_boje after InitializeComponent has created the controls. It
    ''' then sets DevExpress's shared Localizer.Active to a MsgBoxLocalizer instance for message box
    ''' texts.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
