''' <summary>
''' Shows a modal picker of UreIre entries where Ura = 1 and MT and Godina match the caller's
''' values, with each entry joined to Adresar for its company name. FindUlazniRacun stores those
''' values, loads the unfiltered list, styles the grid through Grid and blocks on ShowDialog. While
''' the dialog is open, typing in txtInput re-runs the same query with a company-name filter. The
''' choice and cancel handlers only set mbCancel and close the form. FindUlazniRacun then reads that
''' flag and builds a one-row DataTable from the selected grid row, or a default row.
''' </summary>
Public Class frmFindUlazniRacuni
    ''' <summary>
    ''' Set by FindUlazniRacun before ShowDialog and cleared only by a choice, then read after it.
    ''' </summary>
    Private mbCancel As Boolean
    ''' <summary>
    ''' gMT and gGodina are copied from FindUlazniRacun's arguments and read by
    ''' txtInput_TextChanged, so they stay 0 until that method runs.
    ''' </summary>
    Private gMT As Integer = 0
    Private gGodina As Integer = 0

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus

    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' Up or Down in the filter box moves focus into the grid so the arrows then browse
        ' results; F5 in the grid moves focus back.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            dgvUlazniRacuni.Select()
        End If
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus

    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged

        ' Rebuilds the list on every keystroke with the same columns as the initial load, plus a
        ' LIKE match anywhere in the company name. Doubling each apostrophe keeps a typed quote
        ' inside the SQL literal, so ab'c becomes ab''c. An empty box gives '%%', which matches
        ' every non-null name.
        dgvUlazniRacuni.DataSource = SelectResult("Select Adresar.NazivTvrtke as 'Naziv tvrtke', CONVERT(VARCHAR(10),UreIre.Datum, 104) AS Datum ,UreIre.Iznos, UreIre.Broj as 'Ulazni broj',UreIre.BrRacuna as 'Broj računa', UreIre.IDVanjski as 'Vanjski ID', UreIre.PDV as Porez, UreIre.DatumKnjizenja as 'Datum knjiženja'  from UreIre inner join Adresar on UreIre.Partner = Adresar.ID where UreIre.Ura = 1 and UreIre.MT=" & gMT & " and UreIre.Godina=" & gGodina & " and Adresar.NazivTvrtke like '%" & txtInput.Text.Replace("'", "''") & "%' order by UreIre.Broj", Nothing, True)
        ' The new data source brings new columns, so widths and formats are applied again.
        Grid()
    End Sub

    Private Sub dgvUlazniRacuni_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvUlazniRacuni.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub dgvUlazniRacuni_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvUlazniRacuni.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the key as handled so the grid does not also act on Enter before the form
            ' closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
        End If
    End Sub

    Private Sub frmFindUlazniRacuni_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape anywhere on the form cancels, as btnOdustani does.
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()

    End Sub


    ''' <summary>
    ''' Takes MT and Godina, shows the picker modally and returns a table with one row whose
    ''' BrojRacuna, Iznos, DatumKnjizenja and Porez carry either the chosen entry or defaults.
    ''' </summary>
    Public Function FindUlazniRacun(ByVal mMT As Integer, ByVal mGodina As Integer) As DataTable
        gMT = mMT
        gGodina = mGodina

        Dim dtDT As New DataTable("dtDT")
        Dim dcBrojRacuna As New DataColumn("BrojRacuna", GetType(System.String))
        Dim dcIznos As New DataColumn("Iznos", GetType(System.Decimal))
        Dim dcDatumKnjizenja As New DataColumn("DatumKnjizenja", GetType(System.DateTime))
        Dim dcPorez As New DataColumn("Porez", GetType(System.Decimal))
        dtDT.Columns.Add(dcBrojRacuna)
        dtDT.Columns.Add(dcIznos)
        dtDT.Columns.Add(dcDatumKnjizenja)
        dtDT.Columns.Add(dcPorez)

        dgvUlazniRacuni.DataSource = SelectResult("Select Adresar.NazivTvrtke as 'Naziv tvrtke', CONVERT(VARCHAR(10),UreIre.Datum, 104) AS Datum, UreIre.Iznos, UreIre.Broj as 'Ulazni broj',UreIre.BrRacuna as 'Broj računa', UreIre.IDVanjski as 'Vanjski ID', UreIre.PDV as Porez, UreIre.DatumKnjizenja as 'Datum knjiženja'  from UreIre inner join Adresar on UreIre.Partner = Adresar.ID where UreIre.Ura = 1 and UreIre.MT=" & gMT & " and UreIre.Godina=" & gGodina & " order by UreIre.Broj", Nothing, True)
        Grid()

        Try
            ' Cancel is assumed until a choice handler clears it, so closing the window any other
            ' way counts as cancel. An exception during the dialog is swallowed, and the flag is
            ' read as it stands.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If mbCancel = False Then
            ' A choice made while the filter shows no rows has nothing to read. It yields the same
            ' default row as cancelling: empty number, zero amount and tax, and the current time.
            If dgvUlazniRacuni.Rows.Count = 0 Then
                Dim drDR2 As DataRow = dtDT.NewRow
                drDR2.Item("BrojRacuna") = ""
                drDR2.Item("Iznos") = 0
                drDR2.Item("DatumKnjizenja") = Date.Now
                drDR2.Item("Porez") = 0

                dtDT.Rows.Add(drDR2)
                Return dtDT
            Else

                Dim drDR As DataRow = dtDT.NewRow
                ' Joins the invoice number and external ID, so Broj računa 17 with Vanjski ID 5
                ' gives "17 - ( 5 )".
                drDR.Item("BrojRacuna") = dgvUlazniRacuni.SelectedRows(0).Cells("Broj računa").Value & " - ( " & dgvUlazniRacuni.SelectedRows(0).Cells("Vanjski ID").Value & " )"
                drDR.Item("Iznos") = dgvUlazniRacuni.SelectedRows(0).Cells("Iznos").Value
                drDR.Item("DatumKnjizenja") = dgvUlazniRacuni.SelectedRows(0).Cells("Datum knjiženja").Value
                drDR.Item("Porez") = dgvUlazniRacuni.SelectedRows(0).Cells("Porez").Value

                dtDT.Rows.Add(drDR)
                FindUlazniRacun = dtDT
            End If
        Else
            Dim drDR2 As DataRow = dtDT.NewRow
            drDR2.Item("BrojRacuna") = ""
            drDR2.Item("Iznos") = 0
            drDR2.Item("DatumKnjizenja") = Date.Now
            drDR2.Item("Porez") = 0

            dtDT.Rows.Add(drDR2)
            FindUlazniRacun = dtDT
        End If

        Me.Close()

    End Function

    ''' <summary>
    ''' Column keys here are the aliases from both queries, so renaming an alias there means
    ''' changing it here too, or the lookup by name fails.
    ''' </summary>
    Public Sub Grid()
        dgvUlazniRacuni.Columns.Item("Naziv tvrtke").Width = 274
        dgvUlazniRacuni.Columns.Item("Datum").Width = 100
        dgvUlazniRacuni.Columns.Item("Datum knjiženja").Width = 100
        dgvUlazniRacuni.Columns.Item("Porez").Width = 100
        dgvUlazniRacuni.Columns.Item("Iznos").Width = 100
        dgvUlazniRacuni.Columns.Item("Ulazni broj").Width = 100
        dgvUlazniRacuni.Columns.Item("Broj računa").Width = 100
        dgvUlazniRacuni.Columns.Item("Vanjski ID").Width = 100

        ' Datum knjiženja keeps its date type and is shown as month and year. Datum arrives as
        ' text already formatted by the query's CONVERT style 104, so it gets no grid format.
        dgvUlazniRacuni.Columns.Item("Datum knjiženja").DefaultCellStyle.Format = "MM - yyyy"
        dgvUlazniRacuni.Columns.Item("Datum knjiženja").DefaultCellStyle.NullValue = ""
        dgvUlazniRacuni.Columns.Item("Porez").DefaultCellStyle.Format = "N2"
        ' Null tax and amount cells display 0 instead of a blank.
        dgvUlazniRacuni.Columns.Item("Porez").DefaultCellStyle.NullValue = 0
        dgvUlazniRacuni.Columns.Item("Iznos").DefaultCellStyle.Format = "N2"
        dgvUlazniRacuni.Columns.Item("Iznos").DefaultCellStyle.NullValue = 0

        dgvUlazniRacuni.Columns.Item("Naziv tvrtke").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvUlazniRacuni.Columns.Item("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvUlazniRacuni.Columns.Item("Datum knjiženja").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvUlazniRacuni.Columns.Item("Porez").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvUlazniRacuni.Columns.Item("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvUlazniRacuni.Columns.Item("Ulazni broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvUlazniRacuni.Columns.Item("Broj računa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvUlazniRacuni.Columns.Item("Vanjski ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        Me.BackColor = postavi_boje(Me)

        ' Replaces the library's active localizer with a new MsgBoxLocalizer each time this form
        ' is constructed.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
