''' <summary>
''' Order of departments (Vrsta 0) and of the articles of one department (Vrsta 1) on the touch
''' POS of one MT, register and sub-register (Sortiranje, RB = position). frmSortiranjeKopiranje
''' copies a finished order to another register.
''' </summary>
Public Class frmSortiranjeOdjelaArtikala

    ''' <summary>
    ''' Lets the user keep, in the Sortiranje table, the order of departments or of one department's
    ''' articles for one MT, register (cboKasa) and sub-number (nudPodBroj). Ucitaj reads the saved
    ''' order into the DataTable mdt, which the grid shows. btnNoviUnos_Click appends missing
    ''' entries, Pomakni swaps neighbouring rows and btnBrisi_Click removes one. Spremi then
    ''' rewrites every row of that selection, numbering them from 1 in grid order. mUcitano stays
    ''' False until the Load handler has filled the combo boxes, so the change handlers do not
    ''' reload while the form is still being set up.
    ''' </summary>
    Private mUcitano As Boolean = False
    ''' <summary>
    ''' Holds the list now shown. Its row order is exactly the order Spremi saves, and each call to
    ''' Ucitaj replaces it with a new table.
    ''' </summary>
    Private mdt As DataTable

    Private Sub frmSortiranjeOdjelaArtikala_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmSortiranjeOdjelaArtikala_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting DataSource can raise SelectedIndexChanged on these combo boxes, but mUcitano is
        ' still False here, so those handlers return without loading anything.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT" : cboMT.ValueMember = "MT"
        cboOdjel.DataSource = SelectResult("Select ID, Naziv from Odjeli order by Naziv", Nothing, True)
        cboOdjel.DisplayMember = "Naziv" : cboOdjel.ValueMember = "ID"
        PostaviBrivovik()
        ' The CheckedChanged this raises is ignored while mUcitano is False, so the next line sets
        ' cboOdjel.Enabled itself instead of leaving it to Filter_Changed.
        rbOdjeli.Checked = True
        cboOdjel.Enabled = False
        mUcitano = True
        Ucitaj()
    End Sub

    Private Sub PostaviBrivovik()
        Try
            ' MT goes into the SQL text through CLng, so the query always gets a number. Any
            ' failure, such as a value CLng cannot convert, is ignored, and cboKasa then keeps its
            ' previous list.
            cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik" : cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        If Not mUcitano Then Exit Sub
        PostaviBrivovik()
        Ucitaj()
    End Sub

    Private Sub Filter_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged, nudPodBroj.ValueChanged, cboOdjel.SelectedIndexChanged, rbOdjeli.CheckedChanged
        If Not mUcitano Then Exit Sub
        ' The department choice matters only for article lists, so the combo box is usable only
        ' while rbArtikli is checked.
        cboOdjel.Enabled = rbArtikli.Checked
        Ucitaj()
    End Sub

    Private Function Vrsta() As Integer
        ' 1 selects articles and 0 selects departments. Spremi stores the same number in
        ' Sortiranje.Vrsta, and Ucitaj filters on it.
        Return IIf(rbArtikli.Checked, 1, 0)
    End Function

    ''' <summary>
    ''' Shows the saved order of the chosen register: departments, or the articles of the chosen
    ''' department.
    ''' </summary>
    Public Sub Ucitaj()
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        vcmd.Parameters.AddWithValue("@MT", CLng(IIf(cboMT.SelectedValue Is Nothing, 0, cboMT.SelectedValue)))
        vcmd.Parameters.AddWithValue("@BrBrivovik", CInt(IIf(cboKasa.SelectedValue Is Nothing, 0, cboKasa.SelectedValue)))
        vcmd.Parameters.AddWithValue("@PodBrBrivovik", CInt(nudPodBroj.Value))
        If Vrsta() = 0 Then
            ' Both queries alias their key as ID, so btnNoviUnos_Click and Spremi read either kind
            ' of list through one column name. The left join keeps order rows whose department is
            ' gone from Odjeli, and for those Naziv comes back NULL.
            vcmd.CommandText = "Select Sortiranje.IDOdjela as ID, Odjeli.Naziv from Sortiranje left join Odjeli on Sortiranje.IDOdjela = Odjeli.ID " & _
                               "where Sortiranje.MT=@MT and Sortiranje.BrBrivovik=@BrBrivovik and Sortiranje.PodBrBrivovik=@PodBrBrivovik and Sortiranje.Vrsta=0 order by Sortiranje.RB"
        Else
            ' This parameter is added only for article lists, because only the second query refers
            ' to it.
            vcmd.Parameters.AddWithValue("@IDOdjela", CInt(IIf(cboOdjel.SelectedValue Is Nothing, 0, cboOdjel.SelectedValue)))
            vcmd.CommandText = "Select Sortiranje.IDArtikla as ID, Artikli.Naziv from Sortiranje left join Artikli on Sortiranje.IDArtikla = Artikli.ID " & _
                               "where Sortiranje.MT=@MT and Sortiranje.BrBrivovik=@BrBrivovik and Sortiranje.PodBrBrivovik=@PodBrBrivovik and Sortiranje.Vrsta=1 and Sortiranje.IDOdjela=@IDOdjela order by Sortiranje.RB"
        End If
        Try
            mdt = New DataTable
            Dim rdr As SqlClient.SqlDataReader = vcmd.ExecuteReader()
            mdt.Load(rdr)
            ' The reader is closed at once, because the shared myConnection cannot run another
            ' command while a reader is open on it, unless MARS is enabled.
            rdr.Close()
            ' Rows are moved by swapping their values, so no column may stay read-only.
            For Each c As DataColumn In mdt.Columns
                c.ReadOnly = False
            Next
            dgv.DataSource = mdt
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds at the end of the list the departments (or the department's articles) that are not in
    ''' it yet; Spremi writes them.
    ''' </summary>
    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        If mdt Is Nothing Then Exit Sub
        Dim dt As DataTable
        If Vrsta() = 0 Then
            ' Departments come from the whole Odjeli table ordered by ID, while articles come only
            ' from the chosen department, ordered by name. New entries are appended in that order.
            dt = SelectResult("Select ID, Naziv from Odjeli order by ID", Nothing, True)
        Else
            If cboOdjel.SelectedValue Is Nothing Then Exit Sub
            dt = SelectResult("Select ID, Naziv from Artikli where Odjel=" & CInt(cboOdjel.SelectedValue) & " order by Naziv", Nothing, True)
        End If
        For Each r As DataRow In dt.Rows
            ' Only IDs not yet in mdt are appended, so a second click adds nothing. Example: the
            ' list holds departments 3 and 7 and Odjeli has 3, 5 and 7, so only 5 goes to the end.
            ' Values are added by position, ID then Naziv, which matches the two columns Ucitaj
            ' selects.
            If mdt.Select("ID=" & r("ID")).Length = 0 Then mdt.Rows.Add(r("ID"), r("Naziv"))
        Next
    End Sub

    Private Sub Pomakni(ByVal smjer As Integer)
        If mdt Is Nothing OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        ' The grid row index is used as the mdt row index, which holds only while the grid shows
        ' mdt in its own row order.
        Dim i As Integer = dgv.SelectedRows(0).Index
        Dim j As Integer = i + smjer
        ' Moving the first row up or the last row down stops here. Example: with 4 rows and row 3
        ' selected, Pomakni(1) gives j = 4, and nothing changes.
        If j < 0 OrElse j >= mdt.Rows.Count Then Exit Sub
        ' The rows swap their values rather than their positions. Copying row i's ItemArray first
        ' keeps those values before the next line overwrites them.
        Dim tmp() As Object = mdt.Rows(i).ItemArray
        mdt.Rows(i).ItemArray = mdt.Rows(j).ItemArray
        mdt.Rows(j).ItemArray = tmp
        ' The selection follows the moved entry to row j, so repeated clicks keep moving the same
        ' entry.
        dgv.ClearSelection()
        dgv.Rows(j).Selected = True
        dgv.CurrentCell = dgv.Rows(j).Cells(0)
    End Sub

    Private Sub btnGore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGore.Click
        Pomakni(-1)
    End Sub

    Private Sub btnDolje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDolje.Click
        Pomakni(1)
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If Spremi() Then
            ' The list is reloaded so the grid shows the order as it is now stored.
            Ucitaj()
            Poruka(ml_string(3316, "PODACI USPJEŠNO SPREMLJENI"))
        End If
    End Sub

    ''' <summary>
    ''' Replaces the saved order of the chosen register (and department) with the list as shown,
    ''' RB 1 for the first row. No register, or no department for articles, is refused.
    ''' </summary>
    Public Function Spremi() As Boolean
        If cboMT.SelectedValue Is Nothing OrElse cboKasa.SelectedValue Is Nothing Then
            Poruka("ODABERITE MJESTO TROŠKA I KASU !")
            Return False
        End If
        If Vrsta() = 1 AndAlso cboOdjel.SelectedValue Is Nothing Then
            Poruka(ml_string(3425, "ODABERITE ODJEL !"))
            Return False
        End If
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        Try
            vcmd.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            vcmd.Parameters.AddWithValue("@BrBrivovik", CInt(cboKasa.SelectedValue))
            vcmd.Parameters.AddWithValue("@PodBrBrivovik", CInt(nudPodBroj.Value))
            vcmd.Parameters.AddWithValue("@Vrsta", Vrsta())
            If Vrsta() = 0 Then
                ' Every saved row of the selection is deleted first and the list is then inserted
                ' again. As a result, entries removed from mdt also disappear from the table.
                vcmd.CommandText = "DELETE FROM Sortiranje WHERE MT=@MT and BrBrivovik=@BrBrivovik and PodBrBrivovik=@PodBrBrivovik and Vrsta=0"
            Else
                ' This is named @IDOdjelaSort because the INSERT below adds @IDOdjela to this same
                ' command, and the command keeps all its parameters for both statements.
                vcmd.Parameters.AddWithValue("@IDOdjelaSort", CInt(cboOdjel.SelectedValue))
                vcmd.CommandText = "DELETE FROM Sortiranje WHERE MT=@MT and BrBrivovik=@BrBrivovik and PodBrBrivovik=@PodBrBrivovik and Vrsta=1 and IDOdjela=@IDOdjelaSort"
            End If
            vcmd.ExecuteNonQuery()
            vcmd.CommandText = "INSERT INTO Sortiranje (MT,BrBrivovik,PodBrBrivovik,Vrsta,IDOdjela,IDArtikla,RB) VALUES (@MT,@BrBrivovik,@PodBrBrivovik,@Vrsta,@IDOdjela,@IDArtikla,@RB)"
            ' These three parameters are created once, and only their values change from row to
            ' row. The four added earlier stay the same for every INSERT.
            Dim pOdjel As SqlClient.SqlParameter = vcmd.Parameters.Add("@IDOdjela", SqlDbType.Int)
            Dim pArtikl As SqlClient.SqlParameter = vcmd.Parameters.Add("@IDArtikla", SqlDbType.BigInt)
            Dim pRB As SqlClient.SqlParameter = vcmd.Parameters.Add("@RB", SqlDbType.Int)
            For i As Integer = 0 To mdt.Rows.Count - 1
                If Vrsta() = 0 Then
                    pOdjel.Value = CInt(mdt.Rows(i)("ID"))
                    ' Department rows are stored with 0 as the article ID.
                    pArtikl.Value = 0
                Else
                    pOdjel.Value = CInt(cboOdjel.SelectedValue)
                    pArtikl.Value = CLng(mdt.Rows(i)("ID"))
                End If
                ' RB follows the grid order starting at 1, so the third row shown is saved with RB
                ' 3.
                pRB.Value = i + 1
                vcmd.ExecuteNonQuery()
            Next
            ' GetSetting returns "0" when nothing is stored, so the UPDATE runs only where this
            ' setting is "1". It then sets PotrebanInit=1 on every row of that table.
            If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
                vcmd.CommandText = "UPDATE Orderman SET PotrebanInit=1"
                vcmd.ExecuteNonQuery()
            End If
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbNewLine & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes the selected row out of the order and saves the rest.
    ''' </summary>
    Private Sub btnBrisi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisi.Click
        If mdt Is Nothing OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Only mdt loses the row. Spremi then writes the whole remaining list, so any unsaved
        ' moves or additions are saved as well and the positions close up. Example: from A, B and
        ' C with B deleted, A is saved with RB 1 and C with RB 2.
        mdt.Rows.RemoveAt(dgv.SelectedRows(0).Index)
        If Spremi() Then
            Ucitaj()
            Poruka(ml_string(3824, "PODATAK USPJEŠNO OBRISAN"))
        End If
    End Sub

    ''' <summary>
    ''' Opens the copy screen with this register as the source.
    ''' </summary>
    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        If cboMT.SelectedValue Is Nothing OrElse cboKasa.SelectedValue Is Nothing Then
            Poruka("ODABERITE MJESTO TROŠKA I KASU !")
            Exit Sub
        End If
        With frmSortiranjeKopiranje
            ' The source goes over as the text "MT,register,sub-number", for example "5,2,0". The
            ' labels below repeat it in readable form.
            .lblCopyFrom.Text = cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & nudPodBroj.Value
            .lblMT.Text = cboMT.Text
            .lblKasa.Text = cboKasa.Text
            .lblPodbroj.Text = nudPodBroj.Value
            ' ShowDialog blocks this form until the copy screen closes.
            .ShowDialog()
        End With
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
