' Manages a cash register's small quick-key buttons: a fixed array of radio buttons is reset and
' then painted from Favoriti rows for the selected MT, Kasa and layer. Choosing an MT reloads the
' Kasa list from brivovik, then repaints layer 1 and calls PrikaziOdjele; choosing a Kasa,
' pressing Prikazi or clicking a layer repaints too. A grid with Boja and Odabir columns lets the
' user toggle rows and pick, reset or randomise colours. Deleting removes every small-button row
' for the chosen MT and Kasa, then repaints.
Imports DevExpress.XtraEditors

Partial Public Class frmAutoBrzeTipke
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents rbLayer3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbLayer2 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Slots run 0..134 (135 buttons). Postavi and NultoPostavljanje index this array directly, so
    ''' every slot must hold a button before either runs.
    ''' </summary>
    Private mButton(134) As RadioButton '' Deklarirane niz buttona
    Dim mLoaded As Boolean = False '' Flag koji sluzi za provjeru da li je forma ucitana

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to every DevExpress editor in the
        ' application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Clears all buttons first, so positions with no row for this layer stay blank. Each row then
    ''' sets its button: Tag gets IDArtikla, Text gets Tekst, and the colour comes from Boja. The
    ''' rows are read from Favoriti and are filtered by the selected MT and Kasa.
    ''' </summary>
    Public Sub Postavi(ByVal layer As Integer)

        NultoPostavljanje()

        Try

            ' CInt forces both combo values to integers before they are concatenated into the SQL;
            ' a value that cannot convert throws and ends up in the Catch.
            Dim dt As DataTable = SelectResult("Select * from Favoriti where MT=" & CInt(cboMT.SelectedValue) & " and Kasa=" & CInt(cboKasa.SelectedValue) & _
            " and Mali=1 and Layer=" & layer & " Order By Pozicija", Nothing, True) ''odnosi se samo na male brze gumbe

            For i = 0 To dt.Rows.Count - 1
                ' Pozicija indexes mButton directly, so it must lie in 0..134; a value outside
                ' that range throws, and the Catch reports it and leaves the remaining rows unpainted.
                mButton(dt.Rows(i)("Pozicija")).Tag = dt.Rows(i)("IDArtikla")
                ' The "" & prefix makes the caption a string, and a null Tekst gives an empty
                ' caption.
                mButton(dt.Rows(i)("Pozicija")).Text = "" & dt.Rows(i)("Tekst")
                ' Boja is a packed ARGB integer; for example -65536 (0xFFFF0000) gives opaque red.
                mButton(dt.Rows(i)("Pozicija")).BackColor = Color.FromArgb(dt.Rows(i)("Boja"))
            Next

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Tag 0 marks a button with no article and DarkGray marks it visually empty. Any error is
    ''' swallowed, so the reset stops at the failing index without a message.
    ''' </summary>
    Public Sub NultoPostavljanje()

        Try
            For i = 0 To 134
                mButton(i).Tag = 0
                mButton(i).Text = ""
                mButton(i).BackColor = Color.DarkGray
            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The first pass finds the first selected Boja cell and opens the colour dialog preset to its
    ''' current colour. On OK it stores the colour and clears the selection, so the second pass
    ''' finds nothing to toggle. On Cancel the search continues.
    ''' </summary>
    Private Sub dgv_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick


        'izbor boje artikla
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells.Item("Boja").Selected Then
                dlgColor.Color = dgv.Rows(i).Cells.Item("Boja").Style.BackColor

                If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'postavi boju u stupac boje
                    dgv.Rows(i).Cells.Item("Boja").Style.BackColor = dlgColor.Color
                    dgv.ClearSelection()
                    Exit For
                End If
            End If
        Next

        'postavljanje/uklanjanje oznake redka 
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells.Item("Odabir").Selected Then
                ' A cell with no value compares as not True, so the first click sets it to True.
                If dgv.Rows(i).Cells.Item("Odabir").Value = True Then
                    dgv.Rows(i).Cells.Item("Odabir").Value = False
                Else
                    dgv.Rows(i).Cells.Item("Odabir").Value = True
                End If
                Exit For
            End If
        Next

    End Sub

    Private Sub btnBriši_Click_1(sender As System.Object, e As System.EventArgs) Handles btnBriši.Click

        ' Deletion is allowed only on the main database and only for users who hold permission 46.
        ' The user must also confirm it.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If DozvolaOK(46, gUserID, True) = False Then Exit Sub



        If XtraMessageBox.Show(ml_string(3517, "OPREZ !!!") & vbCrLf & ml_string(3518, "ŽELITE LI OBRISATI SVE BRZE TIPKE ZA ODABRANU KASU ?"), "SmartOffice", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        '###############################################################################
        ' ovdje sad treba obrisati sva polja iz tabele Favoriti za određeni MT, Kasu,

        Dim mySQLCommand As SqlClient.SqlCommand
        mySQLCommand = New SqlClient.SqlCommand("", myConnection)
        Dim strSelect As String = ""


        Try

            ' There is no Layer condition, so small buttons on all layers of this MT and Kasa are
            ' removed.
            strSelect = "DELETE from Favoriti where MT=@MT and Kasa=@Kasa and Mali=1" ''odnosi se samo na brze gumbe
            mySQLCommand.CommandText = strSelect
            mySQLCommand.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            mySQLCommand.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)

            mySQLCommand.ExecuteNonQuery()

            ' Repaints layer 1 whatever layer radio is checked, so the now-empty grid is shown.
            Postavi(1)
            Poruka(ml_string(3519, "BRZE TIPKE USPJEŠNO OBRISANE !"))

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        '###############################################################################
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text on focus lets typing replace the current entry.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
        cboKasa.Select(0, Len(cboKasa.Text))
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub

    ''' <summary>
    ''' Maps the checked layer radio to 1..3. It falls back to 4 when none of the first three is
    ''' checked.
    ''' </summary>
    Private Function NađiLayer()
        If rbLayer1.Checked = True Then Return 1
        If rbLayer2.Checked = True Then Return 2
        If rbLayer3.Checked = True Then Return 3
        Return 4

    End Function

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted

        Try

            ' Postavi must run after ValueMember is set, so that SelectedValue holds BrBrivovik and
            ' not a whole DataRowView, which CInt cannot convert.
            Dim dt As DataTable = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & CInt(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            ' The data source is bound before DisplayMember and ValueMember are set. The new Kasa
            ' list is then used straight away by Postavi.
            cboKasa.DataSource = dt
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"

            Postavi(1)
            PrikaziOdjele()
            rbLayer1.Focus()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cboKasa_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.SelectionChangeCommitted
        Postavi(1)
        PrikaziOdjele()
        rbLayer1.Focus()

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim layer As Integer = NađiLayer()
        Postavi(layer)
    End Sub

    Private Sub rbLayer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLayer1.Click
        Postavi(1)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached with AddHandler. The same
    ''' holds for the layer 3 and layer 4 handlers below.
    ''' </summary>
    Private Sub rbLayer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Postavi(2)
    End Sub

    Private Sub rbLayer3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Postavi(3)
    End Sub

    Private Sub rbLayer4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Postavi(4)
    End Sub

    ''' <summary>
    ''' A right click resets each selected Boja cell to ButtonFace. ClearSelection after the first
    ''' match means later rows no longer count as selected.
    ''' </summary>
    Private Sub dgv_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseClick
        'ovaj dio sluzi za definiranje boja odjela
        If e.Button = Windows.Forms.MouseButtons.Right Then
            For i As Integer = 0 To dgv.RowCount - 1
                If dgv.Rows(i).Cells.Item("Boja").Selected Then
                    dgv.Rows(i).Cells.Item("Boja").Style.BackColor = SystemColors.ButtonFace
                    dgv.ClearSelection()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets or clears Odabir on every row to match the checkbox.
    ''' </summary>
    Private Sub chkOdaberiSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOdaberiSve.CheckedChanged
        'kod pritiska na gumb "Odaberi sve" odaberu se svi redci ili odznače
        If chkOdaberiSve.Checked = True Then
            For i As Integer = 0 To dgv.RowCount - 1
                dgv.Rows(i).Cells.Item("Odabir").Value = True
            Next
        Else
            For i As Integer = 0 To dgv.RowCount - 1
                dgv.Rows(i).Cells.Item("Odabir").Value = False
            Next
        End If
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' Each rebinding gives every row new random colours, which replaces any colours picked
        ' earlier.
        PostaviBojeOdjelima()
    End Sub
    Private Sub PostaviBojeOdjelima()
        ' Next(0, 256) excludes 256, so each channel falls in 0..255.
        Dim rand_boja As New Random
        For i As Integer = 0 To dgv.Rows.Count - 1
            dgv.Rows.Item(i).Cells.Item("Boja").Style.BackColor = Color.FromArgb(rand_boja.Next(0, 256), rand_boja.Next(0, 256), rand_boja.Next(0, 256))

        Next
    End Sub
    Private Sub btnPostaviBoje_Click(sender As System.Object, e As System.EventArgs) Handles btnPostaviBoje.Click
        PostaviBojeOdjelima()
    End Sub

    Private Sub rbArtikliSamoIzCjenika_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbArtikliSamoIzCjenika.CheckedChanged
        ' In this single-line If, both statements after Else run. MPC0 is unchecked before it is
        ' hidden, so it cannot stay checked while invisible.
        If rbArtikliSamoIzCjenika.Checked Then chkMPC0.Visible = True Else chkMPC0.Checked = False : chkMPC0.Visible = False
    End Sub
    Private Sub rbLayer1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbLayer1.CheckedChanged

    End Sub

    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub
End Class
