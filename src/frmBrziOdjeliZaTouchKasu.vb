' Lets the user assign departments to the numbered quick-key buttons of a touch till, separately
' for each cost centre and till. Loading fills the cost-centre combo, then the tills for that cost
' centre, then the grid of active departments. It also relabels the panel buttons from the
' OdjeliBrzeTipke rows for that cost centre and till. Dragging a grid row with the right mouse
' button onto a button saves that department on the button's key and reloads everything. Clicking
' a button picks the key that the single-key delete removes.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmBrziOdjeliZaTouchKasu

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        'BACKCOLOR = POSTAVKE_BOJA PROZORA
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so the MsgBoxLocalizer applies to every
        ' editor and message box created after this point, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmBrziOdjeliZaTouchKasu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without any cost centre the handler returns before the till lookup, so both combos stay
        ' empty.
        If PostojiMT() = True Then
            cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' The default cost centre comes from the saved setting DefMT; a missing value gives
            ' "0", and CLng turns it into a Long to match the MT value member.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Else
            XtraMessageBox.Show(ml_string(3635, "MJESTA TROŠKA NISU DEFINIRANA."), ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' The till list and the departments are built for the cost centre selected at this point,
        ' as when the user picks one.
        cboMT_SelectionChangeCommitted(cboMT, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' The till list follows the cost centre chosen in the combo; without tills the departments
    ''' are not listed.
    ''' </summary>
    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        If PostojiKasa(cboMT.SelectedValue) = True Then
            ' The till number (BrBrivovik) becomes the combo value that every later query and
            ' write uses as Kasa.
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            ' Departments are loaded only after the till list is bound, because NapuniOdjele reads
            ' cboKasa.SelectedValue.
            NapuniOdjele()
        Else
            ' With no data source, no till is selected, and the buttons keep the captions from the
            ' previous selection.
            cboKasa.DataSource = Nothing
            XtraMessageBox.Show(ml_string(3637, "ZA ODABRANO MJESTO TROŠKA NE POSTOJE DEFINIRANA NAPLATNA MJESTA - BRIVOVIK."), ml_string(3636, "BRZE TIPKE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub NapuniOdjele()
        ' The grid lists active departments only; its first two columns (ID as OdjelID, then
        ' Naziv) are what Grid formats and what the drag handler reads by position.
        dgOdjeli.DataSource = SelectResult(" Select ID as 'OdjelID',Naziv from Odjeli where Aktivan=1 order by ID", Nothing, True)
        Grid()

        Dim dt As DataTable = Nothing
        ' The right join returns every department and attaches a key only when a row exists for
        ' this exact cost centre and till; departments without one come back with Tipka 0 and
        ' empty TipkaTekst.
        dt = SelectResult(" Select Odjeli.ID as 'OdjelID',Odjeli.Naziv,Odjeli.StraniNaziv as 'Strani naziv', " & _
                          " isnull(OdjeliBrzeTipke.Tipka,0) as Tipka, isnull(OdjeliBrzeTipke.TipkaTekst,'') as TipkaTekst from OdjeliBrzeTipke " & _
                          " right join Odjeli on OdjeliBrzeTipke.ID=Odjeli.ID  and OdjeliBrzeTipke.MT=" & cboMT.SelectedValue & " and OdjeliBrzeTipke.Kasa=" & cboKasa.SelectedValue & _
                          " order by Odjeli.ID", Nothing, True)

        ' Each button inside a Panel first shows its Tag (the key number), then takes the
        ' TipkaTekst of the first row whose Tipka equals that Tag. Rows with Tipka 0 are skipped,
        ' so an unassigned department never labels a button. For example, a row with Tipka 5
        ' relabels the button whose Tag is 5, and the button tagged 6 with no matching row shows
        ' 6.
        If dt.Rows.Count > 0 Then
            For Each Control In Me.Controls
                If TypeOf Control Is Panel Then
                    For Each Button In Control.controls
                        If TypeOf Button Is Button Then
                            Button.text = Button.tag
                            For i = 0 To dt.Rows.Count - 1
                                If dt.Rows(i).Item("Tipka") <> 0 Then
                                    If dt.Rows(i).Item("Tipka") = Button.tag Then
                                        Button.text = dt.Rows(i).Item("TipkaTekst")
                                        Exit For
                                    End If
                                End If
                            Next

                        End If
                    Next
                End If

            Next
        End If

        ' Resetting the selected key after every reload means the single-key delete does nothing
        ' until a button is clicked again.
        nudTipka.Value = False
    End Sub

    ''' <summary>
    ''' The column indexes rely on the column order of the grid query in NapuniOdjele.
    ''' </summary>
    Private Sub Grid()
        dgOdjeli.Columns(0).Width = 84
        dgOdjeli.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgOdjeli.Columns(0).HeaderText = "Odjel"

        dgOdjeli.Columns(1).Width = 300
        dgOdjeli.Columns(1).HeaderText = "Naziv odjela"
    End Sub

    Private Sub frmBrziOdjeliZaTouchKasu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' On any database other than the main one the form closes as soon as it appears, so these
        ' assignments are edited only on the main database.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub dgOdjeli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgOdjeli.MouseDown

        ' Only the right mouse button starts a drag, so left clicks still select rows normally.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgOdjeli.HitTest(e.X, e.Y)
            If hti.RowIndex >= 0 Then

                ' The bound DataRowView is the drag payload; Button_DragDrop accepts only that
                ' type.
                Dim dc As DataRowView = dgOdjeli.Rows(hti.RowIndex).DataBoundItem

                If Not dc Is Nothing Then
                    dgOdjeli.DoDragDrop(dc, DragDropEffects.Copy)
                End If
            End If
        End If
    End Sub

    Private Sub Button_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        Button1.DragDrop, Button2.DragDrop, Button3.DragDrop, Button4.DragDrop, Button5.DragDrop, Button6.DragDrop, Button7.DragDrop _
        , Button8.DragDrop, Button9.DragDrop, Button10.DragDrop _
        , Button11.DragDrop, Button12.DragDrop, Button13.DragDrop, Button14.DragDrop, Button15.DragDrop, Button16.DragDrop, Button17.DragDrop _
        , Button18.DragDrop, Button19.DragDrop, Button20.DragDrop, Button21.DragDrop, Button22.DragDrop, Button23.DragDrop, Button24.DragDrop

        ' Drops carrying any other data are ignored.
        If e.Data.GetDataPresent(GetType(DataRowView)) Then

            Dim com As SqlCommand = New SqlCommand("", myConnection)

            Dim Id As Long = 0

            Dim btn As Button = sender

            Dim drView As DataRowView = CType(e.Data.GetData(GetType(DataRowView)), DataRowView)

            ' Item(0) is the department ID and Item(1) its name, which is shown on the button
            ' before the save runs.
            Id = Convert.ToInt64(drView.Item(0))
            btn.Text = drView.Item(1)

            Try

                ' The DELETE first frees this key for the cost centre and till, so a key holds at
                ' most one department there. The INSERT then stores the department's own
                ' TipkaTekst when it is non-empty, otherwise its Naziv, with colour 0. Both
                ' statements go to the server as one batch.
                com.CommandText = " DELETE FROM OdjeliBrzeTipke where MT=@MT and Kasa=@Kasa and Tipka=@Tipka;" &
                                    " INSERT INTO OdjeliBrzeTipke (ID,MT,Kasa,Tipka,TipkaTekst,TipkaBoja) Select @ID,@MT,@Kasa,@Tipka," &
                                    " (select case when len(tipkatekst) > 0 then TipkaTekst else Naziv end as TipkaTekst from Odjeli where ID=@ID),0 "
                com.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                com.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                ' The button's Tag is the key number stored as Tipka.
                com.Parameters.AddWithValue("@Tipka", btn.Tag)
                com.Parameters.AddWithValue("@ID", Id)
                com.ExecuteNonQuery()
            Catch ex As Exception
                ' If saving fails, the caption goes back to the key number.
                btn.Text = btn.Tag
                XtraMessageBox.Show(ml_string(3638, "GREŠKA PRI SPREMANJU PODATAKA!") + vbNewLine + vbNewLine + ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The reload re-reads the captions from the database, so the button shows the saved
            ' text. The dropped department is then selected and scrolled into view.
            NapuniOdjele()

            For i = 0 To dgOdjeli.Rows.Count - 1
                If dgOdjeli.Rows(i).Cells("OdjelID").Value = Id Then
                    dgOdjeli.Rows(i).Selected = True
                    dgOdjeli.FirstDisplayedScrollingRowIndex = dgOdjeli.SelectedRows(0).Index()
                    Exit For
                End If
            Next

        End If

    End Sub

    Private Sub Button_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        Button1.DragEnter, Button2.DragEnter, Button3.DragEnter, Button4.DragEnter, Button5.DragEnter, Button6.DragEnter, Button7.DragEnter _
         , Button8.DragEnter, Button9.DragEnter, Button10.DragEnter _
         , Button11.DragEnter, Button12.DragEnter, Button13.DragEnter, Button14.DragEnter, Button15.DragEnter, Button16.DragEnter, Button17.DragEnter _
         , Button18.DragEnter, Button19.DragEnter, Button20.DragEnter, Button21.DragEnter, Button22.DragEnter, Button23.DragEnter, Button24.DragEnter
        ' Any drag over a quick-key button is offered as a copy whatever it carries; the drop
        ' handler checks the type.
        e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        NapuniOdjele()
    End Sub

    Private Sub btnBrisiTipku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiTipku.Click
        Try

            ' A key of 0 means no button was clicked since the last reload, so nothing is deleted.
            If Not nudTipka.Value = 0 Then

                If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(3640, "BRISANJE ODABRANE TIPKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    Dim com As SqlCommand = New SqlCommand("", myConnection)
                    ' Only the assignment row for this cost centre, till and key is removed; the
                    ' department itself stays.
                    com.CommandText = "DELETE FROM OdjeliBrzeTipke where MT=@MT and Kasa=@Kasa and Tipka=@Tipka"
                    com.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                    com.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                    com.Parameters.AddWithValue("@Tipka", nudTipka.Value)
                    com.ExecuteNonQuery()
                    NapuniOdjele()
                End If
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3641, "GREŠKA PRI BRISANJU BRZE TIPKE ODJELA") + vbNewLine + vbNewLine + ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click, Button11.Click, Button10.Click, Button9.Click, Button8.Click, Button7.Click, Button6.Click, Button5.Click, Button4.Click, Button3.Click, Button24.Click, Button23.Click, Button22.Click, Button21.Click, Button20.Click, Button2.Click, Button19.Click, Button18.Click, Button17.Click, Button16.Click, Button15.Click, Button14.Click, Button13.Click, Button1.Click
        ' The clicked button's Tag becomes the key number used by the single-key delete.
        nudTipka.Value = sender.tag

        For Each Control In Me.Controls
            If TypeOf Control Is Panel Then
                For Each Button In Control.controls
                    If TypeOf Button Is Button Then
                        ' Every other button in the panels is painted LemonChiffon, while the
                        ' clicked one keeps its current colour, which marks it as selected.
                        If Not Button.tag = nudTipka.Value Then
                            Button.backcolor = Color.LemonChiffon
                        End If
                    End If
                Next
            End If

        Next
    End Sub

    Private Sub btnBrisiSveTipke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiSveTipke.Click
        Try
            If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(3642, "BRISANJE SVIH BRZIH ODJELA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                Dim com As SqlCommand = New SqlCommand("", myConnection)
                ' Every key assignment of the chosen cost centre and till is removed, and other
                ' tills keep theirs.
                com.CommandText = "DELETE FROM OdjeliBrzeTipke where MT=@MT and Kasa=@Kasa"
                com.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                com.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                com.ExecuteNonQuery()
                NapuniOdjele()
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3643, "GREŠKA PRI BRISANJU SVIH BRZIH TIPAKA ODJELA") + vbNewLine + vbNewLine + ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
