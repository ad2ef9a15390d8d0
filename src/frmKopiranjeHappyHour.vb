' Lets the user pick a source cost center and register, tick target registers in a grid, and copy
' every HH row of the source to each ticked target. The source combos drive the target grid: a new
' source cost center reloads its registers, and a new source register or target cost center
' reloads the grid, leaving out the source register when both cost centers match. The copy runs
' only on the main database and only after a confirmation. For each ticked register it rewrites
' that register's HH rows inside one transaction on the shared myConnection, and it commits
' register by register.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Copies one register's happy-hour rows from table HH to the registers ticked in dgvBrivovik at the
''' target cost center.
''' </summary>
Public Class frmKopiranjeHappyHour

    ''' <summary>
    ''' The source combos are filled first because the target grid query in
    ''' cboMTNa_SelectedValueChanged reads cboKasaSa.SelectedValue to leave out the source register.
    ''' Both cost centers start at the DefMT value from the user's stored settings, and Val turns a
    ''' missing or non-numeric setting into 0.
    ''' </summary>
    Private Sub frmBrzeTipkeKopiraj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMTSa.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMTSa.DisplayMember = "NazivMT"
        cboMTSa.ValueMember = "MT"
        cboMTSa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Calling the handler directly fills cboKasaSa whether or not the SelectedValue assignment
        ' above raised SelectedValueChanged.
        cboMTSa_SelectedValueChanged(cboMTSa, EventArgs.Empty)

        cboMTNa.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMTNa.DisplayMember = "NazivMT"
        cboMTNa.ValueMember = "MT"
        cboMTNa.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMTNa_SelectedValueChanged(cboMTNa, EventArgs.Empty)

        ' The progress controls stay hidden until btnKopiraj_Click shows them for a copy.
        lblPricekajte.Visible = False
        lblProgArtikli.Visible = False
        prog.Visible = False

        Postavi()
    End Sub

    ''' <summary>
    ''' Enables btnKopiraj once both a source cost center and a source register exist. It only ever
    ''' sets Enabled to True, so the button keeps whatever state the designer gave it until that
    ''' happens.
    ''' </summary>
    Private Sub Postavi()
        If cboMTSa.Items.Count = 0 Then
            Exit Sub
        End If
        If cboKasaSa.Items.Count = 0 Then
            Exit Sub
        End If

        btnKopiraj.Enabled = True
    End Sub

    Private Sub cboMTSa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTSa.GotFocus

    End Sub

    Private Sub cboMTSa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTSa.KeyDown
        ' Enter moves focus to the next control by sending a Tab keystroke. The other combos use
        ' the same key handling.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMTSa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTSa.LostFocus

    End Sub

    ''' <summary>
    ''' Reloads the source registers for the chosen cost center and clears the select-all box. Any
    ''' exception is swallowed, so a failed query leaves the previous register list in place.
    ''' </summary>
    Private Sub cboMTSa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectedIndexChanged
        Try
            cboKasaSa.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", , True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
            chkOznaciSveBrivovik.Checked = False
        Catch ex As Exception
        End Try
        Postavi()
    End Sub

    Private Sub cboKasaSa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasaSa.GotFocus

    End Sub

    Private Sub cboKasaSa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasaSa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboKasaSa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasaSa.LostFocus

    End Sub

    Private Sub cboMTNa_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTNa.GotFocus

    End Sub

    Private Sub cboMTNa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMTNa.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub cboMTNa_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTNa.LostFocus

    End Sub

    ''' <summary>
    ''' Rebuilds the target grid from the chosen target cost center. When it equals the source cost
    ''' center, the source register is excluded, so a register cannot be picked as its own target.
    ''' ClearSelection keeps the grid from starting with a highlighted row that dgvBrivovik_Click
    ''' would toggle.
    ''' </summary>
    Private Sub cboMTNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectedIndexChanged
        Try
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            End If
            ' Unchecking the select-all box raises its CheckedChanged only if it was checked, and
            ' that handler then clears every tick in the grid.
            chkOznaciSveBrivovik.Checked = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        ' Copying is refused on any database where OvaBaza.IsGlavna is False, before anything is
        ' read or written.
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Counts the ticked rows so the user is stopped before the confirmation when nothing is
        ' ticked. The count is only taken when the grid has rows.
        If dgvBrivovik.RowCount > 0 Then
            Dim BrojOznacenih As Integer = 0
            For i As Integer = 0 To dgvBrivovik.RowCount - 1
                If dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True Then
                    BrojOznacenih = BrojOznacenih + 1
                End If
            Next
            If BrojOznacenih = 0 Then
                XtraMessageBox.Show(MLString.ml_string(3626, "Odaberite brivovik na koje želite kopirati"), MLString.ml_string(1361, "Kopiranje Happy Hour opcija"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4435, "KOPIRANJE HAPPY HOUR OPCIJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' One command object is reused for every DELETE and INSERT, so the @UserName parameter is
        ' added once and applies to each statement. The code expects myConnection to be open
        ' already.
        Dim myCommand = New SqlCommand("", myConnection)
        myCommand.Parameters.AddWithValue("@UserName", gUserName)
        Dim myQuery As String
        Dim DataT As DataTable = Nothing

        prog.Visible = True
        lblPricekajte.Visible = True
        lblProgArtikli.Visible = True
        prog.Value = 0
        ' The whole form is disabled during the copy. The Finally block re-enables it on success,
        ' on error and on the early Exit Sub.
        Me.Enabled = False

        Try

            For i As Integer = 0 To dgvBrivovik.RowCount - 1

                If dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True Then

                    ' ICITAVANJE ZAHTJEVA
                    DataT = SelectResultThread("Select * from HH where MT=" & cboMTSa.SelectedValue & " and Kasa=" & cboKasaSa.SelectedValue & " order by ID")

                    If DataT.Rows.Count = 0 Then
                        XtraMessageBox.Show(MLString.ml_string(4436, "HAPPY HOUR NIJE POSTAVLJEN") & vbNewLine & vbNewLine &
                                            MLString.ml_string(3630, "Mjesto troška: ") & cboMTSa.Text & vbNewLine &
                                            MLString.ml_string(3631, "Kasa: ") & cboKasaSa.Text,
                                            MLString.ml_string(4435, "KOPIRANJE HAPPY HOUR OPCIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        lblPricekajte.Visible = False
                        lblProgArtikli.Visible = False
                        prog.Visible = False
                        Exit Sub

                    Else

                        ' Targets are replaced, not merged. All rows for this cost center and
                        ' register are deleted before the source rows are inserted. This runs only
                        ' after the source is confirmed to be non-empty. The delete and the inserts
                        ' of one register run in one transaction, so a failure puts its rows back.
                        Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
                        ' The target cost center comes from cboMTNa and the register number from
                        ' the grid row, so each target gets its own delete.
                        myQuery = "DELETE FROM HH WHERE MT = " & cboMTNa.SelectedValue & " AND Kasa = " & dgvBrivovik.Rows(i).Cells("BrBrivovik").Value
                        myCommand.CommandText = myQuery
                        myCommand.ExecuteNonQuery()

                        For j As Integer = 0 To DataT.Rows.Count - 1

                            lblProgArtikli.Text = "Kasa: " & dgvBrivovik.Rows(i).Cells("BrBrivovik").Value
                            Application.DoEvents()

                            ' The percentage is based on the row index, so it never reaches 100
                            ' inside the loop. For example, with 3 source rows the steps are 0,
                            ' 33.3 and 66.7, which are stored as 0, 33 and 67. The 20 ms sleep
                            ' keeps each step visible.
                            prog.Value = j * (100 / DataT.Rows.Count)
                            System.Threading.Thread.Sleep(20)

                            ' The ID is copied from the source row, and MT and Kasa are switched
                            ' to the target. Automatski is always written as 1. DatumOd is set to
                            ' 00:00:00 and DatumDo to 23:59:59, so the copied range covers whole
                            ' days. The per-day hour fields keep date, hour and minute. Creator
                            ' and last editor are both the current user, and both times are the
                            ' same Now value.
                            myQuery = " INSERT INTO HH ( ID, MT, Kasa, Automatski, Aktivan, DatumOd, DatumDo, DaniUTjednu, " &
                                      " PonSatOd, UtoSatOd, SriSatOd, CetSatOd, PetSatOd, SubSatOd, NedSatOd, " &
                                      " PonSatDo, UtoSatDo, SriSatDo, CetSatDo, PetSatDo, SubSatDo, NedSatDo, " &
                                      " PrikaziOstaleArtikle, UserOrg, DatumOrg, UserLast, DatumLast ) " &
                                      "Values ( " & DataT.Rows(j)("ID") & "," & cboMTNa.SelectedValue & "," & dgvBrivovik.Rows(i).Cells("BrBrivovik").Value & ",1," &
                                      IIf(DataT.Rows(j)("Aktivan"), 1, 0) & ",'" &
                                      Format(DataT.Rows(j)("DatumOd"), "yyyy-MM-dd 00:00:00") & "','" & Format(DataT.Rows(j)("DatumDo"), "yyyy-MM-dd 23:59:59") & "'," &
                                      DataT.Rows(j)("DaniUTjednu") & ",'" & Format(DataT.Rows(j)("PonSatOd"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("UtoSatOd"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("SriSatOd"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("CetSatOd"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("PetSatOd"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("SubSatOd"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("NedSatOd"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("PonSatDo"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("UtoSatDo"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("SriSatDo"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("CetSatDo"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("PetSatDo"), "yyyy-MM-dd HH:mm") & "','" & Format(DataT.Rows(j)("SubSatDo"), "yyyy-MM-dd HH:mm") & "','" &
                                      Format(DataT.Rows(j)("NedSatDo"), "yyyy-MM-dd HH:mm") & "'," & IIf(DataT.Rows(j)("PrikaziOstaleArtikle"), 1, 0) &
                                      ",@UserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                            myCommand.CommandText = myQuery
                            myCommand.ExecuteNonQuery()

                        Next
                        ' Each register commits on its own. If a later register fails, the
                        ' registers already committed keep their new rows.
                        Call New SqlCommand("COMMIT", myConnection).ExecuteNonQuery()

                    End If

                End If

            Next

            ' On success Postavi is called again and a confirmation is shown. The progress
            ' controls are hidden after the Try block.
            Postavi()

            Poruka(MLString.ml_string(3632, "KOPIRANJE USPJEŠNO !"))

        Catch ex As Exception
            ' The ROLLBACK runs only when a transaction is still open, so a failure that happens
            ' outside BEGIN TRAN and COMMIT does not raise a second error here.
            If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            lblPricekajte.Visible = False
            lblProgArtikli.Visible = False
            prog.Visible = False
            XtraMessageBox.Show(MLString.ml_string(4437, "GREŠKA KOD KOPIRANJA HAPPY HOUR OPCIJA.") & vbNewLine & ex.Message, MLString.ml_string(4435, "KOPIRANJE HAPPY HOUR OPCIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Enabled = True
        End Try

        lblPricekajte.Visible = False
        lblProgArtikli.Visible = False
        prog.Visible = False
    End Sub

    ''' <summary>
    ''' Performs the same reload as cboMTSa_SelectedIndexChanged but leaves the select-all box
    ''' alone. Load calls it directly to fill the source registers.
    ''' </summary>
    Private Sub cboMTSa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectedValueChanged
        Try
            cboKasaSa.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", , True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
        Catch ex As Exception

        End Try
        Postavi()
    End Sub

    ''' <summary>
    ''' Runs only when the user commits a choice, and repeats the source register reload.
    ''' </summary>
    Private Sub cboMTSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTSa.SelectionChangeCommitted
        Try
            cboKasaSa.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMTSa.SelectedValue & " order by BrBrivovik", , True)
            cboKasaSa.DisplayMember = "NazivBrivovik"
            cboKasaSa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
        Postavi()
    End Sub

    ''' <summary>
    ''' A new source register changes which register the target grid must exclude, so the grid is
    ''' rebuilt through the target handler.
    ''' </summary>
    Private Sub cboKasaSa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasaSa.SelectionChangeCommitted
        cboMTNa_SelectedIndexChanged(sender, e)
        Postavi()
    End Sub

    ''' <summary>
    ''' Uses the same grid query as cboMTNa_SelectedIndexChanged but does not reset the select-all
    ''' box. Load calls it directly to fill the grid.
    ''' </summary>
    Private Sub cboMTNa_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectedValueChanged

        Try
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvBrivovik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBrivovik.Click
        ' The hit test uses the current mouse position, so clicks on headers or on empty space
        ' below the rows change nothing.
        If dgvBrivovik.HitTest(dgvBrivovik.PointToClient(Control.MousePosition).X, dgvBrivovik.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub
        If dgvBrivovik.RowCount > 0 AndAlso dgvBrivovik.SelectedRows.Count > 0 Then
            ' Flips the tick of the first selected row. It relies on the click having selected the
            ' row under the mouse.
            If dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True Then
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = False
            Else
                dgvBrivovik.SelectedRows(0).Cells("OdabirKasa").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the user commits a target cost center, and rebuilds the grid the same way as
    ''' the other target handlers.
    ''' </summary>
    Private Sub cboMTNa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMTNa.SelectionChangeCommitted
        Try
            If cboMTNa.SelectedValue = cboMTSa.SelectedValue Then
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " and BrBrivovik <> " & cboKasaSa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            Else
                dgvBrivovik.DataSource = modSmartOffice.SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMTNa.SelectedValue & " order by BrBrivovik", , True)
                dgvBrivovik.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets or clears the tick on every grid row and swaps the caption between mark-all and
    ''' unmark-all. With an empty grid, neither the ticks nor the caption change.
    ''' </summary>
    Private Sub chkOznaciSveBrivovik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSveBrivovik.CheckedChanged
        If chkOznaciSveBrivovik.Checked = True Then
            'POSTAVI DA JE SVE ODABRANO
            If dgvBrivovik.RowCount > 0 Then
                chkOznaciSveBrivovik.Text = MLString.ml_string(3634, "Odznači sve brivovik")
                For i As Integer = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = True
                Next
            End If
        Else
            'POSTAVI DA JE SVE ISKLJUČENO
            If dgvBrivovik.RowCount > 0 Then
                chkOznaciSveBrivovik.Text = MLString.ml_string(485, "Označi sve brivovik")
                For i As Integer = 0 To dgvBrivovik.RowCount - 1
                    dgvBrivovik.Rows(i).Cells("OdabirKasa").Value = False
                Next
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' affects all XtraEditors in the process, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
