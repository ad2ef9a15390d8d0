''' <summary>
''' Lets the user pick one or more articles from a searchable grid and returns their IDs as a
''' comma-separated string. FindPLU turns the given Vrsta values into the shared SQL condition
''' gFilt, loads the grid, shows the form modally and, once it closes, collects the IDs of rows
''' ticked in OdabirPLU. While the dialog is open, each edit of the name, EAN or Sifra box reruns
''' the query with gFilt plus a LIKE match, then calls Grid to lay out the columns again. The stored
''' DefApp setting picks a layout with Sifra and EAN or a name-only one. mbCancel, set by each close
''' path, decides whether ticks count.
''' </summary>
Public Class frmFindPLU1

    ''' <summary>
    ''' True when the dialog was left without confirming. FindPLU reads it after ShowDialog returns
    ''' to choose between the ticked IDs and an empty result.
    ''' </summary>
    Private mbCancel As Boolean
    ''' <summary>
    ''' Parenthesised OR-list of Vrsta conditions built by FindPLU. Every search handler splices it
    ''' into its WHERE clause, so FindPLU must run before any text box can requery.
    ''' </summary>
    Private gFilt As String
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)            'promijenjeno zbog boje iz Svojstava 25.05.2006.
        ' Localizer.Active is shared, so this replaces the active localizer for every DevExpress
        ' editor in the process, not just this form's.
        Dim loc As DevExpress.XtraEditors.Controls.Localizer = New MsgBoxLocalizer()
        DevExpress.XtraEditors.Controls.Localizer.Active = loc

    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus

    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' Kao da promijeni aktivni prozor kad je originalni Cancel=True
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then Artikli1DataGridView.Select()
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus

    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        ' The grid is re-queried on every keystroke. A typed ' is doubled to '' so it stays inside
        ' the SQL literal, and an empty box matches every article allowed by gFilt. A setting
        ' value other than "0" or "1" leaves the data source unchanged and only reapplies the
        ' layout.
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                ' The inner join keeps only EAN rows with GlavniEAN = 1, so an article that has no
                ' such row drops out of this layout.
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                ' The name-only layout reads just ID and Naziv, which matches the two-column
                ' branch in Grid.
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        End If
        ' A new DataSource rebuilds the generated columns with default width and visibility, so
        ' Grid must follow each rebind. Rebinding also recreates the rows, so ticks made before
        ' the text changed are not kept.
        Grid()
    End Sub

    Private Sub Artikli1DataGridView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.Click
        'odznaciti ako je već označeno
        If Artikli1DataGridView.RowCount > 0 AndAlso Artikli1DataGridView.HitTest(Artikli1DataGridView.PointToClient(Control.MousePosition).X, Artikli1DataGridView.PointToClient(Control.MousePosition).Y).RowIndex >= 0 Then
            ' An unset cell compares as not equal to True, so a row that was never ticked becomes
            ' ticked on the first click.
            If Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = True Then
                Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = False
            Else
                Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = True
            End If
        End If
    End Sub
    Private Sub Artikli1DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Artikli1DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid's default Enter handling from moving to the next row before the form
            ' closes.
            e.SuppressKeyPress = True
            ' Enter confirms the dialog. FindPLU then returns the ticked rows, not the highlighted
            ' one.
            mbCancel = False
            Me.Close()

        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()

        ElseIf e.KeyCode = Keys.F6 Then
            txtEan.Select()

        ElseIf e.KeyCode = Keys.F7 Then
            txtSifra.Select()

        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Capital Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.ControlKey Then
            Exit Sub

        ElseIf e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            ' Backspace and Delete both drop the last character. Len returning zero counts as
            ' False, so an empty box is left alone.
            If Len(txtInput.Text) Then txtInput.Text = Mid(txtInput.Text, 1, Len(txtInput.Text) - 1)

        ElseIf e.KeyCode = Keys.OemSemicolon Then
            txtInput.Text = txtInput.Text & "Č"

        ElseIf e.KeyCode = Keys.OemOpenBrackets Then
            txtInput.Text = txtInput.Text & "Š"

        ElseIf e.KeyCode = Keys.OemCloseBrackets Then
            txtInput.Text = txtInput.Text & "Đ"

        ElseIf e.KeyCode = Keys.OemPipe Then
            txtInput.Text = txtInput.Text & "Ž"

        ElseIf e.KeyCode = Keys.OemQuotes Then
            txtInput.Text = txtInput.Text & "Ć"

        ElseIf e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
            ' Turns a numpad key into its digit. For example, NumPad7 has code 103 and NumPad0 has
            ' code 96, so 103 − 96 + 48 gives 55, which is "7".
            txtInput.Text = txtInput.Text & Chr(CInt(e.KeyCode) - CInt(Keys.NumPad0) + Asc("0"))

        Else
            ' Uses the key code as a character. Letter keys give uppercase letters (A is 65) and
            ' top-row digit keys give digits (48 to 57).
            txtInput.Text = txtInput.Text & Chr(e.KeyCode)
        End If

    End Sub

    ''' <summary>
    ''' Repeats the grid's Escape and F5 to F7 shortcuts. Enter is not handled here, so confirming
    ''' from a text box needs the button or the grid.
    ''' </summary>
    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()

        ElseIf e.KeyCode = Keys.F6 Then
            txtEan.Select()

        ElseIf e.KeyCode = Keys.F7 Then
            txtSifra.Select()

        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each optional Vrsta parameter defaulting to 999 counts as absent. For example, FindPLU(3, 5)
    ''' builds gFilt "(Vrsta = 3 OR VRSTA = 5)". Returns "" on cancel, on an empty grid, or when
    ''' nothing is ticked.
    ''' </summary>
    Public Function FindPLU(ByVal VrstaArtikla As Integer, Optional ByVal Vrsta1 As Integer = 999, Optional ByVal Vrsta2 As Integer = 999, Optional ByVal Dobavljac As Long = 0, Optional ByVal Vrsta3 As Integer = 999, Optional ByVal Vrsta4 As Integer = 999, Optional ByVal Vrsta5 As Integer = 999, Optional ByVal Vrsta6 As Integer = 999, Optional ByVal Vrsta7 As Integer = 999, Optional ByVal Vrsta8 As Integer = 999, Optional ByVal Vrsta9 As Integer = 999) As String

        FindPLU = ""
        'Popunjava grid

        gFilt = "(Vrsta = " & VrstaArtikla
        If Vrsta1 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta1
        If Vrsta2 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta2
        If Vrsta3 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta3
        If Vrsta4 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta4
        If Vrsta5 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta5
        If Vrsta6 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta6
        If Vrsta7 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta7
        If Vrsta8 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta8
        If Vrsta9 <> 999 Then gFilt = gFilt & " OR VRSTA = " & Vrsta9
        gFilt = gFilt & ")"

        lblFilter.Text = gFilt

        ' The initial load applies only gFilt, with no text match, so every active article of the
        ' chosen Vrsta values is listed.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
        Else
            Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where Aktivan = 1 and " & gFilt & " ORDER BY Naziv", Nothing, True)
        End If
        ' The keystroke is queued and delivered once the dialog's message loop runs. It lands on
        ' whichever control then has focus, and a Down in any text box moves focus to the grid.
        SendKeys.Send("{DOWN}")
        Grid()

        ' Defaults to cancelled, so closing through the window frame or any path that does not
        ' clear the flag yields "".
        mbCancel = True
        Try
            ' Any exception raised while the dialog runs is discarded, and the outcome then rests
            ' on mbCancel alone.
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If mbCancel = False Then
            If Artikli1DataGridView.Rows.Count = 0 Then GoTo exitSub
            Dim i As Int32
            ' Joins the IDs of ticked rows in grid order. For example, ticked rows with IDs 12 and
            ' 40 give "12,40".
            For i = 0 To Artikli1DataGridView.RowCount - 1
                If Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = True Then
                    If FindPLU = "" Then
                        FindPLU = FindPLU & Artikli1DataGridView.Rows(i).Cells("ID").Value
                    Else
                        FindPLU = FindPLU & "," & Artikli1DataGridView.Rows(i).Cells("ID").Value
                    End If
                End If
            Next
        Else
            FindPLU = ""
        End If
        Me.Close()
exitSub:
        Exit Function

    End Function
    ''' <summary>
    ''' Column indexes assume one column sits ahead of the query's columns, so index 1 is the hidden
    ''' ID. In the detailed layout, 498 + 120 + 120 = 738, matching the single name column's width,
    ''' so both layouts fill the same total width.
    ''' </summary>
    Public Sub Grid()

        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then

            Artikli1DataGridView.Columns(1).Visible = False
            Artikli1DataGridView.Columns(2).Width = 498
            Artikli1DataGridView.Columns(3).Width = 120
            Artikli1DataGridView.Columns(4).Width = 120

        Else

            Artikli1DataGridView.Columns(1).Visible = False
            Artikli1DataGridView.Columns(2).Width = 738

        End If

    End Sub

    ''' <summary>
    ''' Ticks or unticks every row and flips the caption to offer the opposite action. On an empty
    ''' grid the caption is left unchanged.
    ''' </summary>
    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim i As Int32

        If chkOznaciSve.Checked Then
            If Artikli1DataGridView.RowCount > 0 Then
                chkOznaciSve.Text = "Odznači sve artikle"
                For i = 0 To Artikli1DataGridView.RowCount - 1
                    Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = True
                Next
            End If
        Else
            If Artikli1DataGridView.RowCount > 0 Then
                chkOznaciSve.Text = "Označi sve artikle"
                For i = 0 To Artikli1DataGridView.RowCount - 1
                    Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = False
                Next
            End If
        End If
    End Sub

    Private Sub Artikli1DataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Artikli1DataGridView.CellContentClick

    End Sub

    Private Sub frmFindPLU1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DefApp "0" or "2" shows the EAN and Sifra search boxes. Any other value leaves only the
        ' name search, matching the name-only query and layout.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            lblNaziv.Visible = True
            lblEan.Visible = True
            lblSifra.Visible = True
            txtInput.Visible = True
            txtEan.Visible = True
            txtSifra.Visible = True
        Else
            lblNaziv.Visible = True
            lblEan.Visible = False
            lblSifra.Visible = False
            txtInput.Visible = True
            txtEan.Visible = False
            txtSifra.Visible = False
        End If
    End Sub

    Private Sub Artikli1DataGridView_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.SelectionChanged

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub txtEan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.GotFocus

    End Sub

    Private Sub txtEan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEan.KeyDown
        ' Kao da promijeni aktivni prozor kad je originalni Cancel=True
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then Artikli1DataGridView.Select()
    End Sub

    Private Sub txtEan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.LostFocus

    End Sub

    Private Sub txtEan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.TextChanged
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                ' Substring match on the main EAN, so a partial barcode lists every article whose
                ' main EAN contains it.
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (EAN.EAN like '%" & txtEan.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                ' In the name-only layout this box is hidden by the Load handler, and the query
                ' matches Naziv instead of EAN.
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtEan.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (EAN.EAN like '%" & txtEan.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtEan.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        End If
        Grid()
    End Sub

    Private Sub txtSifra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.GotFocus

    End Sub

    Private Sub txtSifra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        ' Kao da promijeni aktivni prozor kad je originalni Cancel=True
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then Artikli1DataGridView.Select()
    End Sub

    Private Sub txtSifra_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus

    End Sub

    Private Sub txtSifra_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                ' Substring match on Artikli.Sifra, with the rest of the filter and layout the
                ' same as the EAN search.
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Sifra like '%" & txtSifra.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                ' Matches Naziv here too, since the Sifra box is hidden in the name-only layout.
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtSifra.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Sifra like '%" & txtSifra.Text.Replace("'", "''") & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", Nothing, True)
            Else
                Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & txtSifra.Text.Replace("'", "''") & "%') and Aktivan = 1 and " & gFilt, Nothing, True)
            End If
        End If
        Grid()
    End Sub
End Class
