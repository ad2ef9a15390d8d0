''' <summary>
''' Lists rows of Artikli in the left grid, filtered by kind (rbProdajniArtikli, rbSastojci,
''' rbProizvodniArtikli), by Aktivan state and optionally by a name pattern, and shows norm lines
''' for the selected row in two right grids: dgvDesno for NormG vrsta 'U' and dgvDesnoP for vrsta
''' 'P'. Any filter change, the name box and form activation call btnPrikazi_Click, which rebuilds
''' the left list and clears its selection. Entering a left cell or changing cboMT calls Prikaz,
''' which reads the current row's ID and the chosen MT. Both paths read the same radio buttons, so
''' the kind chosen decides what the left rows are and how Prikaz reads them. If the chosen MT has
''' no lines, Prikaz falls back to MT -1, the row added to cboMT in Load.
''' </summary>
Public Class frmPregledArtikalaNormativa

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim sSQL As String = ""
        ' Single quotes are doubled so the name can sit inside a SQL string literal, e.g. O'Brien
        ' becomes O''Brien; the emptiness test below still uses the raw text.
        Dim sNaziv As String = Me.txtNaziv.Text.Replace("'", "''")
        ' With no name text, the match-mode buttons are ignored. With text present but neither
        ' rbPocetak nor rbSredina checked, sSQL stays an empty string.
        If txtNaziv.Text = "" Then
            ' Kind maps to vrsta: rbProdajniArtikli to 0 or 4, rbSastojci to 2,
            ' rbProizvodniArtikli to 3. Within each kind, rbAktivni adds Aktivan = 1, rbNeaktivni
            ' adds Aktivan = 0, and otherwise no Aktivan condition is added.
            If rbProdajniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    ' The parentheses keep the OR inside, so Aktivan = 1 applies to both vrsta
                    ' values; without them, vrsta=0 rows would pass whatever their Aktivan value.
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where ( vrsta=0 or vrsta=4 ) and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where ( vrsta=0 or vrsta=4 ) and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=0 or vrsta=4 order by Naziv"
                End If
            ElseIf rbSastojci.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=2 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=2 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=2 order by Naziv"
                End If
            ElseIf rbProizvodniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=3 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=3 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where vrsta=3 order by Naziv"
                End If
            End If
        ElseIf rbPocetak.Checked = True Then
            If rbProdajniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    ' Prefix match: typing "Ka" gives the pattern 'Ka%', which matches names that
                    ' start with Ka.
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and (vrsta=0 or vrsta=4) and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and (vrsta=0 or vrsta=4) and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and (vrsta=0 or vrsta=4) order by Naziv"
                End If
            ElseIf rbSastojci.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=2 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=2 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=2 order by Naziv"
                End If
            ElseIf rbProizvodniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=3 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=3 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '" & sNaziv & "%' and vrsta=3 order by Naziv"
                End If
            End If
        ElseIf rbSredina.Checked = True Then
            If rbProdajniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    ' Substring match: typing "ka" gives '%ka%', which matches the text anywhere
                    ' in the name.
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and (vrsta=0 or vrsta=4) and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and (vrsta=0 or vrsta=4) and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and (vrsta=0 or vrsta=4) order by Naziv"
                End If
            ElseIf rbSastojci.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=2 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=2 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=2 order by Naziv"
                End If
            ElseIf rbProizvodniArtikli.Checked = True Then
                If rbAktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=3 and Aktivan = 1 order by Naziv"
                ElseIf rbNeaktivni.Checked = True Then
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=3 and Aktivan = 0 order by Naziv"
                Else
                    sSQL = "Select ID,Naziv,Aktivan from Artikli where naziv like '%" & sNaziv & "%' and vrsta=3 order by Naziv"
                End If
            End If
        End If
        ' Every query returns ID, Naziv and Aktivan. PofarbajNeaktivne needs Aktivan, and Prikaz
        ' reads ID from the selected row.
        dgvLijevo.DataSource = SelectResult(sSQL, Nothing, True)
        ' Colouring runs after binding because the row styles are set on the rows the new data
        ' source just created.
        PofarbajNeaktivne()
        ' With no row selected, a following Prikaz call clears both right grids instead of showing
        ' lines for a row chosen automatically.
        dgvLijevo.ClearSelection()

    End Sub
    ''' <summary>
    ''' Paints every row whose Aktivan cell is 0 white on red. It returns at once for an empty grid.
    ''' </summary>
    Private Sub PofarbajNeaktivne()
        If dgvLijevo.RowCount = 0 Then Exit Sub
        For iRow As Integer = 0 To dgvLijevo.RowCount - 1
            If dgvLijevo.Rows(iRow).Cells("Aktivan").Value = 0 Then
                dgvLijevo.Rows(iRow).DefaultCellStyle.ForeColor = Color.White
                dgvLijevo.Rows(iRow).DefaultCellStyle.BackColor = Color.Red
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills both right grids for the first selected left row and the MT in cboMT, then sets their
    ''' column layout.
    ''' </summary>
    Public Sub Prikaz()


        Try
            ' Before any list is loaded (for example while cboMT is bound in Load), this returns
            ' and leaves the right grids untouched.
            If dgvLijevo.RowCount = 0 Then Exit Sub
            If dgvLijevo.SelectedRows.Count = 0 Then
                dgvDesno.DataSource = Nothing
                dgvDesnoP.DataSource = Nothing
                Exit Sub
            End If
            ' For sold and production kinds, the selected row is the product, so the queries list
            ' the ingredients: NormS lines whose idNorm belongs to a NormG header for that
            ' IDArtikla. For the ingredient kind, the lookup runs the other way (see the Else
            ' branch).
            If rbProdajniArtikli.Checked = True Or rbProizvodniArtikli.Checked = True Then
                ' This is a T-SQL IF NOT EXISTS batch. If the chosen MT has no 'U' lines for the
                ' product, the MT = -1 lines are returned instead. Example: MT 5 with no 'U' norm
                ' for article 12 shows the -1 lines for 12. When cboMT is already -1, both
                ' branches select the same rows.
                dgvDesno.DataSource = SelectResult("If not exists(Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='U' and MT=" & cboMT.SelectedValue & " and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ") )" & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='U' and MT=-1 and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ")" & _
                    "else " & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='U' and MT=" & cboMT.SelectedValue & " and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ")", Nothing, True)

                ' Same batch with vrsta 'P' feeds dgvDesnoP, so each grid falls back to MT -1 on
                ' its own: one grid can show MT-specific lines while the other shows the -1 lines.
                dgvDesnoP.DataSource = SelectResult("if not exists (Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='P' and MT=" & cboMT.SelectedValue & " and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ") )" & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='P' and MT=-1 and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ")" & _
                    "else " & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "left join artikli on artikli.ID=NormS.IDSastojka " & _
                    "where NormS.idNorm in (Select idNorm from NormG where vrsta='P' and MT=" & cboMT.SelectedValue & " and IDArtikla=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ")", Nothing, True)
            Else
                ' Reverse lookup for an ingredient. NormS rows that use the selected ID are joined
                ' to their NormG header for the MT, and the articles join on NormG.IDArtikla, so
                ' the grid lists the products whose norms contain it, with the quantity per
                ' product.
                dgvDesno.DataSource = SelectResult("if not exists (Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='U' and MT=" & cboMT.SelectedValue & ") NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ") " & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='U' and MT=-1) NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & " " & _
                    "else " & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='U' and MT=" & cboMT.SelectedValue & ") NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value, Nothing, True)

                ' Vrsta 'P' version of the reverse lookup, with the same fallback to MT -1 when
                ' the chosen MT has no match.
                dgvDesnoP.DataSource = SelectResult("if not exists (Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='P' and MT=" & cboMT.SelectedValue & ") NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & ")" & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='P' and MT=-1) NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value & " " & _
                    "else " & _
                    "Select ID,Naziv,NormativNeto " & _
                    "from NormS " & _
                    "inner join (Select * from NormG where vrsta='P' and MT=" & cboMT.SelectedValue & ") NormG  on NormS.IdNorm=NormG.IdNorm " & _
                    "left join artikli on artikli.ID=NormG.IDArtikla " & _
                    "where NormS.IDSastojka=" & dgvLijevo.SelectedRows(0).Cells("ID").Value, Nothing, True)

            End If
            ' Layout comes after both bindings because the columns exist only once a data source
            ' is set. The names ID, Naziv and NormativNeto must match the columns every query
            ' above selects.
            dgvDesno.Columns("ID").Width = 80
            dgvDesno.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDesno.Columns("Naziv").Width = 333
            dgvDesno.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvDesno.Columns("NormativNeto").Width = 100
            dgvDesno.Columns("NormativNeto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDesnoP.Columns("ID").Width = 80
            dgvDesnoP.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDesnoP.Columns("Naziv").Width = 333
            dgvDesnoP.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvDesnoP.Columns("NormativNeto").Width = 100
            dgvDesnoP.Columns("NormativNeto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgvLijevo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLijevo.CellContentClick

    End Sub

    ''' <summary>
    ''' CellEnter fires whenever the current cell moves, by mouse or keyboard, so the right grids
    ''' follow the current row.
    ''' </summary>
    Private Sub dgvLijevo_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLijevo.CellEnter
        Prikaz()
    End Sub

    Private Sub dgvLijevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLijevo.Click

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refilters on every keystroke. Unlike the kind and Aktivan changes, this leaves the right
    ''' grids as they were, though the left selection is cleared.
    ''' </summary>
    Private Sub txtNaziv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged
        Try
            btnPrikazi_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the product type clears both norm grids, so they do not show lines for a
    ''' product from the previous list.
    ''' </summary>
    Private Sub rbProdajniArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProdajniArtikli.CheckedChanged
        Try
            btnPrikazi_Click(sender, e)
            ' The grids are cleared after the rebuild, so lines from the old list never stay
            ' beside the new one.
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being checked and for the one being unchecked.
    ''' Switching between two kinds that both have handlers therefore rebuilds the list twice; the
    ''' second run sees the final state.
    ''' </summary>
    Private Sub rbSastojci_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSastojci.CheckedChanged
        Try
            btnPrikazi_Click(sender, e)
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the name pattern changes here, so the right grids are not cleared. With an empty name
    ''' box, the rebuilt list is the same as before.
    ''' </summary>
    Private Sub rbPocetak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPocetak.CheckedChanged
        Try
            btnPrikazi_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rbSredina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSredina.CheckedChanged
        Try
            btnPrikazi_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The refresh for rbAktivni runs from its Click handler instead, so it runs once, for the
    ''' button the user clicked.
    ''' </summary>
    Private Sub rbAktivni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivni.CheckedChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the list with the Aktivan filter just chosen, then clears the norm grids.
    ''' </summary>
    Private Sub rbAktivni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivni.Click
        Try
            btnPrikazi_Click(sender, e)
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rbNeaktivni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNeaktivni.CheckedChanged

    End Sub

    ''' <summary>
    ''' Same as rbAktivni_Click, with the filter Aktivan = 0.
    ''' </summary>
    Private Sub rbNeaktivni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNeaktivni.Click
        Try
            btnPrikazi_Click(sender, e)
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rbSvi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSvi.CheckedChanged

    End Sub

    ''' <summary>
    ''' This choice falls into the Else branches above, which apply no Aktivan condition.
    ''' </summary>
    Private Sub rbSvi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSvi.Click
        Try
            btnPrikazi_Click(sender, e)
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Activated fires on the first show after Load and again each time the form regains focus.
    ''' Each time, the list is requeried, so a selection made before switching away is lost and the
    ''' right grids are emptied.
    ''' </summary>
    Private Sub frmPregledArtikalaNormativa_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            btnPrikazi_Click(sender, e)
            dgvDesno.DataSource = Nothing
            dgvDesnoP.DataSource = Nothing
        Catch ex As Exception

        End Try
        ' Focus moves to the button, so typing does not go straight into txtNaziv and trigger a
        ' filter.
        btnPrikazi.Focus()
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to every DevExpress editor in the
        ' process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledArtikalaNormativa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with MT -1 to the active MT rows. The norm queries use -1 both as a
        ' selectable MT and as the fallback.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the -1 row, so the first Prikaz calls query MT -1 until the user picks
        ' another.
        cboMT.SelectedValue = -1L
    End Sub

    ''' <summary>
    ''' This also fires while Load binds the combo. At that point the left grid is still empty, so
    ''' Prikaz returns at its first check.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Prikaz()
    End Sub
End Class
