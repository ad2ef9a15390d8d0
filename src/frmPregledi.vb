' Maintains groups stored in PreglediGrupe, and which rows of Pregledi and Operateri belong to
' each group through the link tables PreglediGrupePregledi and PreglediOper. UcitajSve fills three
' grids from the database. Clicking a group copies its ID and name into nudIDGrupe and
' txtNazivGrupe, and UcitajPreglede and UcitajPregledeOper then tick the linked rows. nudIDGrupe
' holds the shared state: its Value is the current group, with 0 meaning none, and its Enabled
' flag decides whether btnSpremiGrupu inserts a new group or renames the selected one. Ticks
' change only the grids until btnSpremi rewrites both link tables for the group, and btnBrisiGrupu
' removes the group together with its links.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmPregledi

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub frmPreglediProfili_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UcitajSve()
    End Sub
    ''' <summary>
    ''' Rebinds all three grids from the database and runs on load and after a group is saved or
    ''' deleted. Rebinding replaces the rows, so ticks in the OdabirPregledi and OdabirOper columns,
    ''' which the queries do not return, are lost until a group is clicked again.
    ''' </summary>
    Private Sub UcitajSve()
        Dim dtPregledi As DataTable = Nothing
        Dim dtOper As DataTable
        Dim dtSviPregledi As DataTable = Nothing
        dtOper = Nothing

        Try
            dtPregledi = SelectResult("Select IDGrupe, NazivGrupe from PreglediGrupe order by IDGrupe", Nothing, True)
            dgvGrupePregleda.DataSource = dtPregledi

            dtSviPregledi = SelectResult("Select ID, Naziv from Pregledi order by ID", Nothing, True)
            dgvPregledi.DataSource = dtSviPregledi

            ' Aliasing ID as IDOper makes the grid column name match PreglediOper.IDOper, which
            ' UcitajPregledeOper and btnSpremi_Click read by that name. Under SQL Server's default
            ' null-concatenation setting, an operator with a NULL first or last name gets a NULL
            ' ImeOperatera.
            dtOper = SelectResult("Select ID as IDOper, ImeOper + ' ' + PrezimeOper as ImeOperatera from Operateri order by ImeOper", Nothing, True)
            dgvOper.DataSource = dtOper
            ' SelectResult returns Nothing when its query fails, and the user is told.
            If dtPregledi Is Nothing Or dtSviPregledi Is Nothing Or dtOper Is Nothing Then XtraMessageBox.Show(MLString.ml_string(3719, "GREŠKA PRI UČITAVANJU PREGLEDA !"), MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Clearing the selection after binding leaves no row highlighted, so no group appears
            ' chosen before the user clicks one.
            dgvGrupePregleda.ClearSelection()
            dgvPregledi.ClearSelection()
            dgvOper.ClearSelection()


        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3719, "GREŠKA PRI UČITAVANJU PREGLEDA !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub dgvGrupePregleda_Click(sender As Object, e As System.EventArgs) Handles dgvGrupePregleda.Click
        ' A click that leaves no selected row, for example on an empty grid, exits here, because
        ' SelectedRows(0) would otherwise throw.
        If dgvGrupePregleda.RowCount = 0 OrElse dgvGrupePregleda.SelectedRows.Count = 0 Then Exit Sub

        nudIDGrupe.Value = dgvGrupePregleda.SelectedRows(0).Cells("IDGrupe").Value
        txtNazivGrupe.Text = dgvGrupePregleda.SelectedRows(0).Cells("NazivGrupe").Value

        ' Disabling the ID puts the form in edit mode. btnSpremiGrupu then issues an UPDATE for
        ' this ID instead of an INSERT, and the ID cannot be retyped to point at another group.
        nudIDGrupe.Enabled = False

        btnBrisiGrupu.Visible = True

        txtNazivGrupe.SelectAll()
        txtNazivGrupe.Focus()

        ' Both loaders filter by nudIDGrupe.Value, which was set from the same cell just above, so
        ' the ID passed here matches what they query.
        UcitajPreglede(dgvGrupePregleda.SelectedRows(0).Cells("IDGrupe").Value)
        UcitajPregledeOper(dgvGrupePregleda.SelectedRows(0).Cells("IDGrupe").Value)

    End Sub
    ''' <summary>
    ''' Ticks each row of dgvPregledi whose ID appears in PreglediGrupePregledi for the current
    ''' group. It first clears every tick so nothing carries over from the previously clicked group.
    ''' Then, for each grid row, it scans the link rows and stops at the first match. For example,
    ''' with link rows 2 and 5, the grid rows with ID 2 and 5 are ticked and all others stay clear.
    ''' An empty dgvPregledi shows a message and returns without changing anything.
    ''' </summary>
    Private Sub UcitajPreglede(IDGrupe As Integer)
        If dgvPregledi.RowCount = 0 Then
            Poruka(MLString.ml_string(4991, "U BAZI PODATAKA NE POSTOJE PREGLEDI"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim dtGrupePregleda As DataTable = Nothing
        Dim btn As Integer
        Dim bb As Integer
        Try
            For i As Integer = 0 To dgvPregledi.RowCount - 1
                dgvPregledi.Rows(i).Cells("OdabirPregledi").Value = False
            Next
            dtGrupePregleda = SelectResult("Select * from PreglediGrupePregledi where IDGrupe=" & nudIDGrupe.Value & " order by IDPregleda", Nothing, True)
            ' If SelectResult returns Nothing here, reading Rows raises an exception that the
            ' Catch below reports.
            If dtGrupePregleda.Rows.Count > 0 Then
                For btn = 0 To dgvPregledi.RowCount - 1
                    For bb = 0 To dtGrupePregleda.Rows.Count - 1
                        ' Both sides are Object values, so the late-bound comparison matches
                        ' numeric IDs by value even when they are boxed as different numeric
                        ' types.
                        If dgvPregledi.Rows(btn).Cells("ID").Value = dtGrupePregleda.Rows(bb).Item("IDPregleda") Then
                            dgvPregledi.Rows(btn).Cells("OdabirPregledi").Value = True
                            Exit For
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3719, "GREŠKA PRI UČITAVANJU PREGLEDA !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same pattern as UcitajPreglede for operators. It clears OdabirOper on every row,
    ''' then ticks the rows whose IDOper appears in PreglediOper for the current group. With no
    ''' operators in the grid it shows a message and returns.
    ''' </summary>
    Private Sub UcitajPregledeOper(IDGrupe As Integer)
        If dgvOper.RowCount = 0 Then
            Poruka(MLString.ml_string(4993, "U BAZI PODATAKA NE POSTOJE OPERATERI"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim dtGrupePregledaOper As DataTable = Nothing
        Dim btn As Integer
        Dim bb As Integer

        Try
            For i As Integer = 0 To dgvOper.RowCount - 1
                dgvOper.Rows(i).Cells("OdabirOper").Value = False
            Next
            dtGrupePregledaOper = SelectResult("Select * from PreglediOper where IDGrupe=" & nudIDGrupe.Value & " order by IDOper", Nothing, True)
            If dtGrupePregledaOper.Rows.Count > 0 Then
                For btn = 0 To dgvOper.RowCount - 1
                    For bb = 0 To dtGrupePregledaOper.Rows.Count - 1
                        If dgvOper.Rows(btn).Cells("IDOper").Value = dtGrupePregledaOper.Rows(bb).Item("IDOper") Then
                            dgvOper.Rows(btn).Cells("OdabirOper").Value = True
                            Exit For
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4994, "GREŠKA PRI UČITAVANJU PREGLEDA OPERATERA !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares entry of a new group. It enables the ID field, which switches btnSpremiGrupu to
    ''' insert mode, hides the delete button, clears the name and proposes the next ID.
    ''' </summary>
    Private Sub btnNoviUnosGrupe_Click(sender As System.Object, e As System.EventArgs) Handles btnNoviUnosGrupe.Click
        Dim dtsel As DataTable = Nothing

        Try
            btnBrisiGrupu.Visible = False
            nudIDGrupe.Enabled = True
            txtNazivGrupe.Clear()

            Dim Vrijednost As Integer = 0
            dtsel = SelectResult("Select max(IDGrupe) as Br from PreglediGrupe", Nothing, True)
            ' MAX over an empty table returns NULL, so the first group gets 1. Otherwise the
            ' proposal is one above the largest ID: existing IDs 1, 2 and 7 give 8. Gaps such as 3
            ' to 6 are never proposed, but they can be typed by hand.
            If IsDBNull(dtsel.Rows(0).Item("Br")) Then
                Vrijednost = 1
            Else
                Vrijednost = dtsel.Rows(0).Item("Br") + 1
            End If
            nudIDGrupe.Value = Vrijednost
            nudIDGrupe.Select(1, 10)
            nudIDGrupe.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the name of the group in nudIDGrupe. In insert mode (ID enabled) it first refuses an
    ''' ID that already exists, showing that group's name, and otherwise inserts a new row. In edit
    ''' mode it updates the name of the group chosen in the grid. The name goes in as a parameter,
    ''' while the ID is concatenated from the numeric control. After success the grids are reloaded
    ''' and the ID is reset to 0, so btnSpremi and btnBrisiGrupu ask for a group until one is
    ''' clicked again.
    ''' </summary>
    Private Sub btnSpremiGrupu_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremiGrupu.Click
        Dim Command As String = ""
        ' The command runs on the shared myConnection with no transaction attached. A
        ' CommandTimeout of 0 removes the time limit.
        Dim myCommand As SqlCommand = New SqlCommand(Command, myConnection)
        myCommand.CommandTimeout = 0
        Dim dtsel As DataTable

        Try
            btnBrisiGrupu.Visible = False

            If nudIDGrupe.Enabled = True Then
                dtsel = Nothing
                dtsel = SelectResult("Select IDGrupe, NazivGrupe from PreglediGrupe where IDGrupe=" & nudIDGrupe.Value, Nothing, True)
                If dtsel.Rows.Count > 0 Then
                    XtraMessageBox.Show(MLString.ml_string(4995, "GRUPA VEĆ POSTOJI !") & vbCrLf & vbCrLf & dtsel.Rows(0).Item("NazivGrupe"), MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If


            If nudIDGrupe.Enabled = True Then
                Command = "INSERT INTO PreglediGrupe (IDGrupe, NazivGrupe) Values ( " & nudIDGrupe.Value & ",@NazivGrupe)"
                myCommand.CommandText = Command
                myCommand.Parameters.AddWithValue("@NazivGrupe", txtNazivGrupe.Text)
                myCommand.ExecuteNonQuery()
            Else
                Command = "UPDATE PreglediGrupe SET NazivGrupe=@NazivGrupe where IDGrupe=" & nudIDGrupe.Value
                myCommand.CommandText = Command
                myCommand.Parameters.AddWithValue("@NazivGrupe", txtNazivGrupe.Text)
                myCommand.ExecuteNonQuery()
            End If
            UcitajSve()
            nudIDGrupe.Value = 0
            txtNazivGrupe.Clear()
            btnNoviUnosGrupe.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(4996, "GREŠKA PRI SPREMANJU GRUPE PREGLEDA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    Private Sub nudIDProfila_GotFocus(sender As Object, e As System.EventArgs) Handles nudIDGrupe.GotFocus
        ' Selecting all the text on focus lets a typed value replace the ID instead of being
        ' appended to it.
        nudIDGrupe.Select(0, Len(nudIDGrupe.Text))
    End Sub
    Private Sub nudIDProfila_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudIDGrupe.KeyDown
        ' Enter is turned into Tab, so pressing Enter moves focus to the next control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudIDProfila_LostFocus(sender As Object, e As System.EventArgs) Handles nudIDGrupe.LostFocus
    End Sub

    Private Sub nudIDProfila_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudIDGrupe.ValueChanged
    End Sub
    Private Sub txtNazivProfila_GotFocus(sender As Object, e As System.EventArgs) Handles txtNazivGrupe.GotFocus
        ' Selects the whole name on focus, so typing replaces it.
        txtNazivGrupe.Select(0, Len(txtNazivGrupe.Text))
    End Sub
    Private Sub txtNazivProfila_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNazivGrupe.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNazivProfila_LostFocus(sender As Object, e As System.EventArgs) Handles txtNazivGrupe.LostFocus
    End Sub

    Private Sub txtNazivProfila_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNazivGrupe.TextChanged
    End Sub

    Private Sub dgvPregledi_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPregledi.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles the tick on the selected row whenever the grid is clicked anywhere, not only on the
    ''' check cell. A tick cell that is still empty compares as False and becomes True. Exceptions,
    ''' for instance when no row is selected, are ignored.
    ''' </summary>
    Private Sub dgvPregledi_Click(sender As System.Object, e As System.EventArgs) Handles dgvPregledi.Click
        If dgvPregledi.RowCount = 0 Then Exit Sub
        Try
            If dgvPregledi.RowCount > 0 Then
                If dgvPregledi.SelectedRows(0).Cells("OdabirPregledi").Value = True Then
                    dgvPregledi.SelectedRows(0).Cells("OdabirPregledi").Value = False
                Else
                    dgvPregledi.SelectedRows(0).Cells("OdabirPregledi").Value = True
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies the same toggle to the operator grid, using the OdabirOper column.
    ''' </summary>
    Private Sub dgvOper_Click(sender As System.Object, e As System.EventArgs) Handles dgvOper.Click
        If dgvOper.RowCount = 0 Then Exit Sub
        Try
            If dgvOper.RowCount > 0 Then
                If dgvOper.SelectedRows(0).Cells("OdabirOper").Value = True Then
                    dgvOper.SelectedRows(0).Cells("OdabirOper").Value = False
                Else
                    dgvOper.SelectedRows(0).Cells("OdabirOper").Value = True
                End If
            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub dgvGrupePregleda_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGrupePregleda.CellContentClick

    End Sub
    ''' <summary>
    ''' Writes the ticked pregledi and operators as the full membership of the current group. It
    ''' asks for confirmation, then requires a group (ID not 0) and non-empty grids. The two flags
    ''' record whether anything is ticked at all. Operators are inserted only when at least one
    ''' pregled is ticked, so saving with 0 pregledi and 3 operators ticked leaves the group with no
    ''' rows in either link table.
    ''' </summary>
    Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        If nudIDGrupe.Value = 0 Then
            Poruka(MLString.ml_string(4997, "ODABERITE GRUPU PREGLEDA"))
            Exit Sub
        End If
        ' Or evaluates all three counts, and any empty grid ends the save with no message.
        If dgvGrupePregleda.RowCount = 0 Or dgvPregledi.RowCount = 0 Or dgvOper.RowCount = 0 Then Exit Sub

        Dim Command As String = ""
        Dim myCommand As SqlCommand = New SqlCommand(Command, myConnection)
        myCommand.CommandTimeout = 0
        Dim myTransaction As SqlTransaction = Nothing
        Dim Pregledi As Boolean = False
        For i As Integer = 0 To dgvPregledi.RowCount - 1
            If dgvPregledi.Rows(i).Cells("OdabirPregledi").Value = True Then
                Pregledi = True
                Exit For
            End If
        Next

        Dim Oper As Boolean = False
        For i As Integer = 0 To dgvOper.RowCount - 1
            If dgvOper.Rows(i).Cells("OdabirOper").Value = True Then
                Oper = True
                Exit For
            End If
        Next

        Try
            ' The group's links are replaced by deleting them and inserting every ticked row
            ' again. All statements run in one transaction on the shared connection, so a failure
            ' partway keeps none of them.
            myTransaction = myConnection.BeginTransaction()
            ' Every following ExecuteNonQuery must carry this transaction, because SqlClient
            ' rejects commands on a connection with a pending local transaction unless they are
            ' enlisted in it. BeginTransaction also requires the shared connection to be open
            ' already, since it is not opened here.
            myCommand.Transaction = myTransaction
            Command = "DELETE from PreglediGrupePregledi where IDGrupe=" & nudIDGrupe.Value
            myCommand.CommandText = Command
            myCommand.ExecuteNonQuery()
            If Pregledi = True Then
                For i As Integer = 0 To dgvPregledi.RowCount - 1
                    If dgvPregledi.Rows(i).Cells("OdabirPregledi").Value = True Then
                        Command = "INSERT INTO PreglediGrupePregledi ( IDGrupe, IDPregleda) Values (" & nudIDGrupe.Value & "," & dgvPregledi.Rows(i).Cells("ID").Value & ")"
                        myCommand.CommandText = Command
                        myCommand.ExecuteNonQuery()
                    End If
                Next
            End If
            Command = "DELETE from PreglediOper where IDGrupe=" & nudIDGrupe.Value
            myCommand.CommandText = Command
            myCommand.ExecuteNonQuery()
            ' The DELETE above clears the group's operators in every case, but new operator rows
            ' are written only alongside at least one pregled.
            If Oper = True And Pregledi = True Then
                For i As Integer = 0 To dgvOper.RowCount - 1
                    If dgvOper.Rows(i).Cells("OdabirOper").Value = True Then
                        Command = "INSERT INTO PreglediOper ( IDGrupe, IDOper) Values (" & nudIDGrupe.Value & "," & dgvOper.Rows(i).Cells("IDOper").Value & ")"
                        myCommand.CommandText = Command
                        myCommand.ExecuteNonQuery()
                    End If
                Next
            End If
            myTransaction.Commit()
            Poruka(MLString.ml_string(4998, "PODACI PREGLEDA USPJEŠNO SPREMLJENI"))
            Application.DoEvents()

        Catch ex As Exception
            ' After Commit, the transaction's Connection becomes Nothing. This check therefore
            ' skips Rollback when the failure happens later, such as while showing the success
            ' message.
            If myTransaction IsNot Nothing AndAlso myTransaction.Connection IsNot Nothing Then myTransaction.Rollback()
            XtraMessageBox.Show(MLString.ml_string(4999, "GREŠKA PRI SPREMANJU PREGLEDA!") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4992, "DEFINIRANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the group and all its links after a confirmation. It opens its own connection from
    ''' the shared connection string, which shadows myConnection inside this method, so this
    ''' transaction is separate from the shared connection. Link rows in PreglediOper and
    ''' PreglediGrupePregledi are deleted first and the group row last, all committed together.
    ''' </summary>
    Private Sub btnBrisiGrupu_Click(sender As System.Object, e As System.EventArgs) Handles btnBrisiGrupu.Click
        If nudIDGrupe.Value = 0 Then
            Poruka(MLString.ml_string(4997, "ODABERITE GRUPU PREGLEDA"))
            Exit Sub
        End If

        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5000, "BRISANJE GRUPE PREGLEDA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        '******************START TRANSACTION*****************************************
        Dim Command As String = ""
        Dim myConnection As SqlConnection = New SqlConnection(modSmartOffice.myConnection.ConnectionString)
        Dim myCommand As SqlCommand = New SqlCommand(Command, myConnection)
        Dim myTransaction As SqlTransaction = Nothing
        Try
            myConnection.Open()
            myTransaction = myConnection.BeginTransaction()
            myCommand.Transaction = myTransaction
            myCommand.CommandTimeout = 0

            Command = "DELETE FROM PreglediOper where IDGrupe=" & nudIDGrupe.Value
            myCommand.CommandText = Command
            myCommand.ExecuteNonQuery()

            Command = "DELETE FROM PreglediGrupePregledi where IDGrupe=" & nudIDGrupe.Value
            myCommand.CommandText = Command
            myCommand.ExecuteNonQuery()

            Command = "DELETE FROM PreglediGrupe where IDGrupe=" & nudIDGrupe.Value
            myCommand.CommandText = Command
            myCommand.ExecuteNonQuery()

            myTransaction.Commit()

            ' The private connection is closed once committed; the Catch closes it on failure as
            ' well.
            If myConnection.State = ConnectionState.Open Then myConnection.Close()

            UcitajSve()

            btnBrisiGrupu.Visible = False
            ' Resetting to 0 means a later save or delete requires picking a group again.
            nudIDGrupe.Value = 0
            txtNazivGrupe.Clear()
            btnNoviUnosGrupe.Focus()

            Poruka(MLString.ml_string(5001, "GRUPA PREGLEDA USPJEŠNO OBRISANA"))
            Application.DoEvents()


        Catch ex As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()

            If myConnection.State = ConnectionState.Open Then myConnection.Close()

            XtraMessageBox.Show(MLString.ml_string(5002, "GREŠKA PRI BRISANJU GRUPE PREGLEDA") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5003, "BRISANJE PREGLEDA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '*******************END TRANSACTION******************************************

    End Sub

    ''' <summary>
    ''' Ticks every pregled in the grid. Like the other three tick buttons, it changes only the
    ''' grid, and nothing reaches the database until btnSpremi is pressed.
    ''' </summary>
    Private Sub btnOznaci_Click(sender As System.Object, e As System.EventArgs) Handles btnOznaci.Click
        If dgvPregledi.Rows.Count = 0 Then Exit Sub
        Try
            If dgvPregledi.RowCount > 0 Then
                For br As Integer = 0 To dgvPregledi.Rows.Count - 1
                    dgvPregledi.Rows(br).Cells("OdabirPregledi").Value = True
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears every pregled tick in the grid only.
    ''' </summary>
    Private Sub btnOdznaci_Click(sender As System.Object, e As System.EventArgs) Handles btnOdznaci.Click
        If dgvPregledi.Rows.Count = 0 Then Exit Sub
        Try
            If dgvPregledi.RowCount > 0 Then
                For br As Integer = 0 To dgvPregledi.Rows.Count - 1
                    dgvPregledi.Rows(br).Cells("OdabirPregledi").Value = False
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ticks every operator in the grid only.
    ''' </summary>
    Private Sub btnOznaciOper_Click(sender As System.Object, e As System.EventArgs) Handles btnOznaciOper.Click
        If dgvOper.Rows.Count = 0 Then Exit Sub
        Try
            If dgvOper.RowCount > 0 Then
                For br As Integer = 0 To dgvOper.Rows.Count - 1
                    dgvOper.Rows(br).Cells("OdabirOper").Value = True
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears every operator tick in the grid only.
    ''' </summary>
    Private Sub btnOdznaciOper_Click(sender As System.Object, e As System.EventArgs) Handles btnOdznaciOper.Click
        If dgvOper.Rows.Count = 0 Then Exit Sub
        Try
            If dgvOper.RowCount > 0 Then
                For br As Integer = 0 To dgvOper.Rows.Count - 1
                    dgvOper.Rows(br).Cells("OdabirOper").Value = False
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so replacing it here affects
        ' XtraEditors texts across the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub


End Class
