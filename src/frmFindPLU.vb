' Shows a modal article picker and returns the database ID of the chosen row, or 0 when the user
' cancels. FindPLU is the entry point: it stores the connection and supplier, builds the
' article-type filter gFilt, loads the first result set into the grid and then blocks in
' ShowDialog. While the dialog is open, typing in the name, EAN or code box re-runs a LIKE query
' that reuses gFilt, mDobavljac and AskDobavljac, and F10 rebuilds gFilt from the numeric boxes.
' Every close path sets mbCancel first, and FindPLU reads it after ShowDialog returns to decide
' between 0 and the selected row. Registry settings read through GetSetting choose the column set
' (DefApp), the query variant and how the result is resolved.
Imports System.Data.SqlClient
Public Class frmFindPLU
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Outcome flag shared between the close handlers and FindPLU. True means the dialog was
    ''' dismissed, False means the highlighted row is accepted. FindPLU sets it to True before
    ''' showing the form, so closing the window by any other means counts as a cancel.
    ''' </summary>
    Private mbCancel As Boolean
    ''' <summary>
    ''' gFilt holds a parenthesised OR list of article types that is appended with "and" to every
    ''' query this form runs. FindPLU builds it first, and F10 may replace it later.
    ''' </summary>
    Dim gFilt, gFiltDobav As String
    ''' <summary>
    ''' When True, queries join Artikli_Dobavljaci and keep only articles linked to mDobavljac.
    ''' FindPLU sets it from the Dobavljac argument, and F10 clears it.
    ''' </summary>
    Dim AskDobavljac As Boolean = False
    ''' <summary>
    ''' Supplier ID that the text-change handlers use once FindPLU has turned on AskDobavljac.
    ''' </summary>
    Dim mDobavljac As Long
    ''' <summary>
    ''' Connection passed to every SelectResult call. FindPLU overwrites it only when the caller
    ''' supplies a non-Nothing connection, so a value assigned earlier through this public field is
    ''' kept otherwise.
    ''' </summary>
    Public myRemConn As SqlClient.SqlConnection

    ''' <summary>
    ''' Applies the shared colour scheme and switches DevExpress editor texts to MsgBoxLocalizer
    ''' once the designer has created the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so typed text stays inside the quoted SQL literal; for example, O'Neil
    ''' becomes O''Neil. Percent and underscore characters typed by the user are not changed, so
    ''' they still act as LIKE wildcards.
    ''' </summary>
    Private Function EscapeSql(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus
    End Sub

    ''' <summary>
    ''' Up or Down hands focus to the grid so the arrow keys then move through rows. Escape closes
    ''' as a cancel, and Return closes and accepts whichever row is currently selected.
    ''' </summary>
    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

            Artikli1DataGridView.Select()

        ElseIf e.KeyCode = Keys.Escape Then

            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.Return Then

            mbCancel = False
            Me.Close()

        End If
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus
    End Sub

    ''' <summary>
    ''' Re-queries on every keystroke by matching the text anywhere in the article name ("Mlij"
    ''' gives Naziv like '%Mlij%'). Only active articles of the gFilt types are returned, further
    ''' limited to mDobavljac when AskDobavljac is set. If PretrazivanjePoSifri is neither "0" nor
    ''' "1", no query runs and the grid keeps its previous rows.
    ''' </summary>
    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            ' The supplier variants add an inner join on Artikli_Dobavljaci, so articles with no
            ' row for this supplier drop out.
            If Not AskDobavljac Then
                ' DefApp "0" or "2" selects the four-column shape (ID, Naziv, Sifra and the main
                ' EAN). Its inner join with EAN.GlavniEAN = 1 drops any article that has no main
                ' EAN. Other values return only ID and Naziv.
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                    SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where Naziv like '%" & EscapeSql(txtInput.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If Not AskDobavljac Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                    SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Naziv like '%" & EscapeSql(txtInput.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        End If
        ' Must follow each rebind because assigning a new DataSource regenerates the columns and
        ' discards the earlier widths and hidden state.
        Grid()
    End Sub

    ''' <summary>
    ''' A double-click accepts the current row in the same way as the Choose button.
    ''' </summary>
    Private Sub Artikli1DataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub


    ''' <summary>
    ''' Enter accepts and Escape cancels. F5, F6 and F7 move focus back to the name, EAN and code
    ''' boxes so the user can refine the search without the mouse.
    ''' </summary>
    Private Sub Artikli1DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Artikli1DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's default Enter action of moving to the next row,
            ' so the row the user was on is the one FindPLU reads.
            e.SuppressKeyPress = True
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
        End If
    End Sub


    ''' <summary>
    ''' Handles keys at form level: Escape cancels, F10 re-filters by the values now in the type
    ''' boxes, and F5 to F7 focus the search boxes.
    ''' </summary>
    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            ' F10 rebuilds the type filter from nud0 through nud6, where 999 marks an unused box.
            ' It also drops the supplier restriction. For example, nud0 = 1 and nud1 = 3 with the
            ' rest at 999 gives "(Vrsta = 1 OR VRSTA = 3)".
            AskDobavljac = False
            gFilt = "(Vrsta = " & nud0.Value
            If nud1.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud1.Value
            End If
            If nud2.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud2.Value
            End If
            If nud3.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud3.Value
            End If
            If nud4.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud4.Value
            End If
            If nud5.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud5.Value
            End If
            If nud6.Value <> 999 Then
                gFilt = gFilt & " OR VRSTA = " & nud6.Value
            End If
            gFilt = gFilt & ")"

            ' In the four-column layout, F10 lists every active article of the new types with a
            ' main EAN and ignores the search text. The two-column branch below keeps the current
            ' name text as a filter.
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
            Else
                Artikli1DataGridView.DataSource = _
            SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)

            End If
            ' Columns are regenerated by the new DataSource, so the layout is applied again.
            Grid()
        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
        ElseIf e.KeyCode = Keys.F6 Then
            txtEan.Select()
        ElseIf e.KeyCode = Keys.F7 Then
            txtSifra.Select()
        End If
    End Sub


    ''' <summary>
    ''' Accept button, the mouse counterpart of Enter.
    ''' </summary>
    Private Sub btnOdaberi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel button. FindPLU will return 0.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Public entry point. It takes up to seven article types, where 999 means unused, an optional
    ''' supplier ID (0 means any supplier) and an optional connection. It returns the chosen article
    ''' ID, or 0 on cancel, on an empty grid, or when ShowDialog throws. mMT and mVaga are accepted
    ''' but not read here.
    ''' </summary>
    Public Function FindPLU(ByVal VrstaArtikla As Integer, Optional ByVal Vrsta1 As Integer = 999, Optional ByVal Vrsta2 As Integer = 999, Optional ByVal Dobavljac As Long = 0, Optional ByVal Vrsta3 As Integer = 999, Optional ByVal Vrsta4 As Integer = 999, Optional ByVal Vrsta5 As Integer = 999, Optional ByVal mMT As Long = 0, Optional ByVal mVaga As Boolean = False, Optional ByVal Vrsta6 As Integer = 999, Optional ByVal mRemConn As SqlClient.SqlConnection = Nothing) As Long
        If Not (IsNothing(mRemConn)) Then
            myRemConn = mRemConn
        End If
        mDobavljac = Dobavljac
        ' The type boxes are filled with the arguments so that a later F10 starts from the same
        ' types the caller asked for.
        nud0.Value = VrstaArtikla
        nud1.Value = Vrsta1
        nud2.Value = Vrsta2
        nud3.Value = Vrsta3
        nud4.Value = Vrsta4
        nud5.Value = Vrsta5
        nud6.Value = Vrsta6

        ' Builds the type filter with table-qualified columns. For example, VrstaArtikla = 1 and
        ' Vrsta1 = 4 with the other arguments left at 999 gives "(Artikli.Vrsta = 1 OR
        ' Artikli.VRSTA = 4)". VrstaArtikla itself has no 999 check and is always included.
        gFilt = "(Artikli.Vrsta = " & VrstaArtikla
        If Vrsta1 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta1
        End If
        If Vrsta2 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta2
        End If
        If Vrsta3 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta3
        End If
        If Vrsta4 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta4
        End If
        If Vrsta5 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta5
        End If
        If Vrsta6 <> 999 Then
            gFilt = gFilt & " OR Artikli.VRSTA = " & Vrsta6
        End If
        gFilt = gFilt & ")"

        ' Only a non-zero supplier turns on the supplier join, both for the initial load and for
        ' later keystrokes.
        If Dobavljac <> 0 Then
            AskDobavljac = True
        Else
            AskDobavljac = False
        End If

        ' Initial load with the current contents of txtInput; when that box is empty the pattern
        ' '%%' matches every name, so all eligible articles appear. The two-column queries here
        ' have no ORDER BY, while the keystroke queries sort by Naziv.
        If Not AskDobavljac Then
            If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt, myRemConn, True)
                End If
            ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt, myRemConn, True)
                End If
            End If
        Else
            If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID,Artikli.Naziv,Artikli.Sifra,EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & Dobavljac & " and (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & Dobavljac & " and (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt, myRemConn, True)
                End If
            ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & Dobavljac & " and (Artikli.Naziv like '%" & EscapeSql(txtInput.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & Dobavljac & " and (Naziv like '%" & EscapeSql(txtInput.Text) & "%') and Aktivan = 1 and " & gFilt, myRemConn, True)
                End If
            End If
        End If

        ' Layout has to be applied before the form is shown because this is the first bind.
        Grid()

        Try
            ' Presetting the flag means any close that skips the explicit handlers, such as the
            ' window close box, is treated as a cancel. If ShowDialog throws, the empty Catch
            ' leaves the flag True and the call returns 0.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        ' Only reached after the modal dialog has closed, so the grid still holds the rows and
        ' selection the user left.
        If Not mbCancel Then
            ' With PretrazivanjePoIdentGrupe at "0", the ID of the selected row is returned
            ' directly. Otherwise the four-column layout may hand the choice on to frmFindIdent.
            If GetSetting("Bratenex", "OM", "PretrazivanjePoIdentGrupe", "0") = "0" Then
                ' An empty grid leaves the function unassigned, so it returns the Long default of
                ' 0, the same value as a cancel.
                If Artikli1DataGridView.Rows.Count = 0 Then Exit Function
                FindPLU = Artikli1DataGridView.SelectedRows(0).Cells("ID").Value

            ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                If Artikli1DataGridView.Rows.Count = 0 Then Exit Function
                ' A blank code means there is nothing to look up in the identifier groups, so the
                ' article's own ID is returned.
                If Artikli1DataGridView.SelectedRows(0).Cells("Sifra").Value = "" Then
                    FindPLU = Artikli1DataGridView.SelectedRows(0).Cells("ID").Value
                Else
                    ' frmFindIdent.FindIdent is given the IdentGrupe setting, the row's code and
                    ' its ID, and its result becomes the return value instead of the row's ID.
                    FindPLU = frmFindIdent.FindIdent(GetSetting("Bratenex", "OM", "IdentGrupe", "0"), Artikli1DataGridView.SelectedRows(0).Cells("Sifra").Value, Artikli1DataGridView.SelectedRows(0).Cells("ID").Value)
                End If

            Else
                If Artikli1DataGridView.Rows.Count = 0 Then Exit Function
                FindPLU = Artikli1DataGridView.SelectedRows(0).Cells("ID").Value
            End If
        Else
            ' An explicit 0 on cancel, matching the value returned for an empty grid.
            FindPLU = 0
        End If
        Me.Close()

    End Function

    ''' <summary>
    ''' Sizes columns by position, so it depends on the SELECT column order used throughout the
    ''' form: ID first, then Naziv, then Sifra and EAN in the four-column layout. It reads DefApp
    ''' with the same "0" or "2" test as the queries, so the shape it expects matches the rows
    ''' bound.
    ''' </summary>
    Sub Grid()
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            ' Column 0 is the ID; it stays bound for FindPLU to read but is hidden from the user.
            Artikli1DataGridView.Columns(0).Visible = False
            ' The three visible widths add up to 528 + 120 + 120 = 768, the same total the
            ' two-column layout gives its single name column, so the grid fills the same width in
            ' both modes.
            Artikli1DataGridView.Columns(1).Width = 528
            Artikli1DataGridView.Columns(2).Width = 120
            Artikli1DataGridView.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Artikli1DataGridView.Columns(3).Width = 120
            Artikli1DataGridView.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Else
            ' Two-column layout: the name column alone takes the full 768.
            Artikli1DataGridView.Columns(0).Visible = False
            Artikli1DataGridView.Columns(1).Width = 768
        End If
    End Sub

    Private Sub Artikli1DataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.SelectionChanged

    End Sub

    ''' <summary>
    ''' Alternating row colour for readability. The EAN and code boxes are shown only in the
    ''' four-column layout, the only layout whose queries return those fields.
    ''' </summary>
    Private Sub frmFindPLU_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Artikli1DataGridView.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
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


    Private Sub txtEan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.GotFocus
    End Sub

    Private Sub txtEan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEan.KeyDown
        ' Same key handling as the name box. Keys.Enter and Keys.Return are the same key value, so
        ' the accept behaviour matches.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

            Artikli1DataGridView.Select()

        ElseIf e.KeyCode = Keys.Escape Then

            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.Enter Then

            mbCancel = False
            Me.Close()

        End If
    End Sub

    Private Sub txtEan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.LostFocus
    End Sub

    ''' <summary>
    ''' Re-queries on every keystroke. In the four-column layout the text is matched anywhere in the
    ''' main EAN. In the two-column layout there is no EAN column, and the same text is matched
    ''' against Naziv.
    ''' </summary>
    Private Sub txtEan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEan.TextChanged
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            If Not AskDobavljac Then
                ' Only rows whose main EAN contains the typed digits are returned. Partial input
                ' such as "385" matches any EAN containing that sequence, not only those that
                ' start with it.
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (EAN.EAN like '%" & EscapeSql(txtEan.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtEan.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where EAN.EAN like '%" & EscapeSql(txtEan.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtEan.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If Not AskDobavljac Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (EAN.EAN like '%" & EscapeSql(txtEan.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtEan.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where EAN.EAN like '%" & EscapeSql(txtEan.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtEan.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        End If
        ' Re-applied because the new DataSource regenerated the columns.
        Grid()
    End Sub

    Private Sub txtSifra_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.GotFocus
    End Sub

    Private Sub txtSifra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSifra.KeyDown
        ' Same key handling as the other two search boxes, so focus can move between them and the
        ' grid with the same keys.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

            Artikli1DataGridView.Select()

        ElseIf e.KeyCode = Keys.Escape Then

            mbCancel = True
            Me.Close()

        ElseIf e.KeyCode = Keys.Enter Then

            mbCancel = False
            Me.Close()

        End If
    End Sub

    Private Sub txtSifra_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.LostFocus
    End Sub

    ''' <summary>
    ''' Re-queries on every keystroke. In the four-column layout the text is matched anywhere in
    ''' Artikli.Sifra. In the two-column layout the same text filters by name, as in the other
    ''' boxes.
    ''' </summary>
    Private Sub txtSifra_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra.TextChanged
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "0" Then
            If Not AskDobavljac Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    ' The code match still requires a main EAN because of the inner join on
                    ' EAN.GlavniEAN = 1, so articles without one cannot be found by code here.
                    Artikli1DataGridView.DataSource = _
SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Sifra like '%" & EscapeSql(txtSifra.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtSifra.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Sifra like '%" & EscapeSql(txtSifra.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtSifra.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        ElseIf GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            If Not AskDobavljac Then
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where (Artikli.Sifra like '%" & EscapeSql(txtSifra.Text) & "%') and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli where (Naziv like '%" & EscapeSql(txtSifra.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            Else
                If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Or GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select Artikli.ID, Artikli.Naziv, Artikli.Sifra, EAN.EAN from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Sifra like '%" & EscapeSql(txtSifra.Text) & "%' and Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and EAN.GlavniEAN = 1 and " & gFilt & " and Aktivan = 1 ORDER BY Naziv", myRemConn, True)
                Else
                    Artikli1DataGridView.DataSource = _
                SelectResult("Select ID,Naziv from Artikli INNER JOIN Artikli_Dobavljaci on Artikli.ID = Artikli_Dobavljaci.IDArtikla where Artikli_Dobavljaci.IDDobavljaca = " & mDobavljac & " and (Naziv like '%" & EscapeSql(txtSifra.Text) & "%') and Aktivan = 1 and " & gFilt & " ORDER BY Naziv", myRemConn, True)
                End If
            End If
        End If
        ' Re-applied because the new DataSource regenerated the columns.
        Grid()
    End Sub

    Private Sub Artikli1DataGridView_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Artikli1DataGridView.CellContentClick

    End Sub
End Class
