' Keeps the OrdermanScanCode table, which maps a scan code on one Orderman serial number to an
' article, a department or the half-half function. The kind is stored in Vrsta as the index of
' cboVrsta (0 article, 1 department, 2 function), and the target ID is stored in IDStavke. The
' serial number chosen in cboOrderman drives Grid, which lists that device's mappings. Choosing a
' scan code or clicking a grid row loads an existing mapping back into cboVrsta and cboStavka.
' Button1 saves the current pair, Button2 deletes it, and btnKopiraj overwrites one device's
' mappings with another's. Every change ends in Grid, and when its binding completes the matching
' row is reselected.
Imports System.Data.SqlClient

Public Class frmOrdermanScanCodes

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so the localizer applies to every
        ' DevExpress editor shown after this form is built, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmScanCodes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each of the three device combos gets its own DataTable. Combos bound to the same table
        ' share one currency manager, so choosing a device in one would move the others. Binding
        ' cboOrderman raises its SelectedIndexChanged, so Grid already runs here.
        cboOrderman.DataSource = SelectResult("select ID,SerijskiBroj from Orderman", Nothing, True)
        cboOrderman.DisplayMember = "SerijskiBroj"
        cboOrderman.ValueMember = "ID"

        cboOrdermanSa.DataSource = SelectResult("select ID,SerijskiBroj from Orderman", Nothing, True)
        cboOrdermanSa.DisplayMember = "SerijskiBroj"
        cboOrdermanSa.ValueMember = "ID"

        cboOrdermanNa.DataSource = SelectResult("select ID,SerijskiBroj from Orderman", Nothing, True)
        cboOrdermanNa.DisplayMember = "SerijskiBroj"
        cboOrdermanNa.ValueMember = "ID"

        ' Both combos need at least one design-time item, or setting index 0 throws. Setting the
        ' scan code first loads any existing mapping for it. Setting the kind to 0 afterwards
        ' loads the article list and shows txtEAN.
        cboScanCode.SelectedIndex = 0
        cboVrsta.SelectedIndex = 0
    End Sub

    Private Sub cboOrderman_GotFocus(sender As Object, e As System.EventArgs) Handles cboOrderman.GotFocus
        ' Selecting all the text on focus lets typed input replace the old value. The other
        ' GotFocus handlers below follow the same pattern.
        cboOrderman.Select(0, Len(cboOrderman.Text))
    End Sub
    Private Sub cboOrderman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboOrderman.KeyDown
        ' Enter acts like Tab, so keyboard entry moves to the next control in tab order.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboOrderman_LostFocus(sender As Object, e As System.EventArgs) Handles cboOrderman.LostFocus
    End Sub
    Private Sub cboOrderman_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOrderman.SelectedIndexChanged
        Grid()
    End Sub

    Private Sub cboScanCode_GotFocus(sender As Object, e As System.EventArgs) Handles cboScanCode.GotFocus
        cboScanCode.Select(0, Len(cboScanCode.Text))
    End Sub
    Private Sub cboScanCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboScanCode.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboScanCode_LostFocus(sender As Object, e As System.EventArgs) Handles cboScanCode.LostFocus
    End Sub
    Private Sub cboScanCode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboScanCode.SelectedIndexChanged
        Try
            Dim dt As DataTable
            ' Serial number and scan code are joined into the SQL without quotes, so both must be
            ' numeric text. Otherwise the query fails and the empty Catch leaves the form as it
            ' was.
            dt = SelectResult("Select * from OrdermanScanCode where OrdermanSerNo=" & cboOrderman.Text & " and ScanCode=" & cboScanCode.Text, Nothing, True)
            If dt.Rows.Count > 0 Then
                ' Assigning the stored kind fires cboVrsta_SelectedIndexChanged only when the
                ' index actually changes. The branch below rebinds cboStavka itself, so the list
                ' is right even when the kind is unchanged.
                cboVrsta.SelectedIndex = dt.Rows(0).Item("Vrsta")
                If cboVrsta.SelectedIndex = 0 Then
                    cboStavka.DataSource = SelectResult("Select ID,Naziv from Artikli where orderman=1 and (Artikli.Vrsta=0 or Artikli.Vrsta=1 or Artikli.Vrsta=4 or Artikli.Vrsta=9 or Artikli.Vrsta=96 or Artikli.Vrsta=22) order by naziv", Nothing, True)
                ElseIf cboVrsta.SelectedIndex = 1 Then
                    cboStavka.DataSource = SelectResult("Select ID,Naziv from Odjeli order by naziv", Nothing, True)
                ElseIf cboVrsta.SelectedIndex = 2 Then
                    ' The function kind has one fixed entry with ID 1. The query returns one such
                    ' row per row in Config.
                    cboStavka.DataSource = SelectResult("Select 1 as ID, 'POLA-POLA' as Naziv from Config", Nothing, True)
                End If
                cboStavka.DisplayMember = "Naziv"
                cboStavka.ValueMember = "ID"
                ' This is set after ValueMember, so the match is by ID: a stored IDStavke of 15
                ' selects the entry whose ID is 15. It also fires cboStavka_SelectedIndexChanged,
                ' which copies the ID into nudIDArtikla for articles.
                cboStavka.SelectedValue = dt.Rows(0).Item("IDStavke")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboVrsta_GotFocus(sender As Object, e As System.EventArgs) Handles cboVrsta.GotFocus
        cboVrsta.Select(0, Len(cboVrsta.Text))
    End Sub
    Private Sub cboVrsta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboVrsta.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboVrsta_LostFocus(sender As Object, e As System.EventArgs) Handles cboVrsta.LostFocus
    End Sub
    Private Sub cboVrsta_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged

        ' Each kind has its own choice list. The EAN box is shown only for articles, because only
        ' articles are looked up by barcode.
        If cboVrsta.SelectedIndex = 0 Then
            cboStavka.DataSource = SelectResult("Select ID,Naziv from Artikli where orderman=1 and (Artikli.Vrsta=0 or Artikli.Vrsta=1 or Artikli.Vrsta=4 or Artikli.Vrsta=9 or Artikli.Vrsta=96 or Artikli.Vrsta=22) order by naziv", Nothing, True)
            txtEAN.Visible = True
        ElseIf cboVrsta.SelectedIndex = 1 Then
            cboStavka.DataSource = SelectResult("Select ID,Naziv from Odjeli order by naziv", Nothing, True)
            txtEAN.Visible = False
        ElseIf cboVrsta.SelectedIndex = 2 Then
            cboStavka.DataSource = SelectResult("Select 1 as ID, 'POLA-POLA' as Naziv from Config", Nothing, True)
            txtEAN.Visible = False
        End If
        cboStavka.DisplayMember = "Naziv"
        cboStavka.ValueMember = "ID"
        ' This runs after rebinding has already fired cboStavka_SelectedIndexChanged, so it
        ' overrides any ID that handler copied in and leaves no stale article from the previous
        ' list.
        txtEAN.Clear()
        nudIDArtikla.Value = 0
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim cm As New SqlClient.SqlCommand("", myConnection)
        Try
            ' This is an upsert keyed on serial number plus scan code. No row leads to an insert;
            ' an existing row leads to an update of its item and kind.
            Dim dt As DataTable = SelectResult("Select * from OrdermanScanCode where OrdermanSerNo=" & cboOrderman.Text & " and ScanCode=" & cboScanCode.Text, Nothing, True)
            If dt.Rows.Count = 0 Then
                ' CInt makes non-numeric serial or scan code text throw before the insert runs,
                ' and the Catch shows the message. Vrsta is saved as cboVrsta's index, and for the
                ' function kind IDStavke becomes 1.
                cm.CommandText = "Insert Into OrdermanScanCode" & _
                    " (OrdermanSerNo, ScanCode, IDStavke, Vrsta)" & _
                    " values (" & CInt(cboOrderman.Text) & "," & CInt(cboScanCode.Text) & "," & cboStavka.SelectedValue & "," & cboVrsta.SelectedIndex & ")"
            Else
                cm.CommandText = "Update OrdermanScanCode set IDStavke=" & cboStavka.SelectedValue & "," & _
                    "Vrsta=" & cboVrsta.SelectedIndex & _
                    " where OrdermanSerNo=" & cboOrderman.Text & _
                    " and ScanCode=" & cboScanCode.Text
            End If
            cm.ExecuteNonQuery()
            ' After a successful save, focus returns to the scan code box, ready for the next
            ' code.
            txtEAN.Clear()
            cboScanCode.Focus()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Grid runs whether the save succeeded or failed, so the list always shows what the
        ' database holds.
        Grid()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim cm As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Deleting a pair that has no row affects nothing and raises no error.
            cm.CommandText = "Delete from OrdermanScanCode  where OrdermanSerNo=" & cboOrderman.Text & " and ScanCode=" & cboScanCode.Text
            cm.ExecuteNonQuery()
            txtEAN.Clear()
            cboScanCode.Focus()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Grid()
    End Sub

    ''' <summary>
    ''' Three SELECTs are joined with UNION ALL, one per kind, and each is labelled in the Vrsta
    ''' column. The article part filters the left-joined Artikli with the same Vrsta values and
    ''' Orderman=1 as the article list, so a mapping whose article fails these filters is not
    ''' listed. A department that is missing still shows, with an empty Naziv. On failure the empty
    ''' Catch keeps the previous grid.
    ''' </summary>
    Public Sub Grid()
        Try
            DataGridView1.DataSource = SelectResult("Select OrdermanSerNo as Orderman,ScanCode,IDStavke, 'Artikl' as Vrsta,Naziv from OrdermanScanCode Left Join Artikli on OrdermanScanCode.IDStavke=Artikli.ID where (Artikli.Vrsta=0 or Artikli.Vrsta=1 or Artikli.Vrsta=4 or Artikli.Vrsta=9 or Artikli.Vrsta=96 or Artikli.Vrsta=22) and Artikli.Orderman=1 and OrdermanScanCode.OrdermanSerNo=" & cboOrderman.Text & " and OrdermanScanCode.Vrsta=0 " & _
                                             "UNION all Select OrdermanSerNo as Orderman,ScanCode,IDStavke,'Odjel' as Vrsta ,Naziv from OrdermanScanCode Left Join Odjeli on OrdermanScanCode.IDStavke=Odjeli.ID where OrdermanScanCode.OrdermanSerNo=" & cboOrderman.Text & " and OrdermanScanCode.Vrsta=1 " & _
                                             "UNION all Select OrdermanSerNo as Orderman,ScanCode,IDStavke,'Funkcija' as Vrsta , 'Pola/Pola' as Naziv from OrdermanScanCode where OrdermanScanCode.OrdermanSerNo=" & cboOrderman.Text & " and OrdermanScanCode.Vrsta=2 " & _
                                             "Order by ScanCode", Nothing, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnKopiraj_Click(sender As System.Object, e As System.EventArgs) Handles btnKopiraj.Click
        ' Both a source and a target device must be chosen before copying.
        If cboOrdermanNa.Text = "" Or cboOrdermanSa.Text = "" Then
            Exit Sub
        End If
        ' This check matters because the copy first deletes the target's rows: with source equal
        ' to target, the rows would be deleted before they could be copied.
        If cboOrdermanSa.Text = cboOrdermanNa.Text Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4751, "ODABRALI STE ISTE SERIJSKE BROJEVE !"), ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If
        Dim cm As New SqlClient.SqlCommand("", myConnection)
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4752, "KOPIRANJE SCAN CODOVA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The target's mappings are removed first, so after the copy the target holds exactly
            ' the source's scan codes. The INSERT…SELECT then copies each source row with the
            ' target's serial number.
            cm.CommandText = "Delete from OrdermanSCanCode where OrdermanSerNo=" & CInt(cboOrdermanNa.Text)
            cm.ExecuteNonQuery()
            cm.CommandText = "Insert Into OrdermanScanCode" & _
                               " (OrdermanSerNo, ScanCode, IDStavke, Vrsta)" & _
                               " Select " & CInt(cboOrdermanNa.Text) & ",ScanCode, IDStavke, Vrsta from OrdermanScanCode where OrdermanSerNo=" & CInt(cboOrdermanSa.Text)
            cm.ExecuteNonQuery()
            ' Grid refreshes for the device in cboOrderman, which may be neither the source nor
            ' the target.
            Grid()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4753, "SCAN CODOVI KOPIRANI !"), ml_string(4530, "KOPIRANJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4754, "GREŠKA PRI KOPIRANJU SCAN CODOVA !") & vbNewLine & vbNewLine & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As System.EventArgs) Handles DataGridView1.Click
        Try
            Dim dt As DataTable
            ' The first selected row supplies the scan code. If no row is selected, Item(0) throws
            ' and the empty Catch ignores the click.
            dt = SelectResult("Select * from OrdermanScanCode where OrdermanSerNo=" & cboOrderman.Text & " and ScanCode=" & DataGridView1.SelectedRows().Item(0).Cells("ScanCode").Value, Nothing, True)
            If dt.Rows.Count > 0 Then
                cboVrsta.SelectedIndex = dt.Rows(0).Item("Vrsta")
                If cboVrsta.SelectedIndex = 0 Then
                    cboStavka.DataSource = SelectResult("Select ID,Naziv from Artikli where orderman=1 and (Artikli.Vrsta=0 or Artikli.Vrsta=1 or Artikli.Vrsta=4 or Artikli.Vrsta=9 or Artikli.Vrsta=96 or Artikli.Vrsta=22) order by naziv", Nothing, True)
                ElseIf cboVrsta.SelectedIndex = 1 Then
                    cboStavka.DataSource = SelectResult("Select ID,Naziv from Odjeli order by naziv", Nothing, True)
                ElseIf cboVrsta.SelectedIndex = 2 Then
                    cboStavka.DataSource = SelectResult("Select 1 as ID, 'POLA-POLA' as Naziv from Config", Nothing, True)
                End If
                cboStavka.DisplayMember = "Naziv"
                cboStavka.ValueMember = "ID"
                cboStavka.SelectedValue = dt.Rows(0).Item("IDStavke")
                ' The scan code box is synced to the clicked row, so Button1 and Button2 then act
                ' on that mapping.
                cboScanCode.Text = DataGridView1.SelectedRows().Item(0).Cells("ScanCode").Value
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboStavka_GotFocus(sender As Object, e As System.EventArgs) Handles cboStavka.GotFocus
        cboStavka.Select(0, Len(cboStavka.Text))
    End Sub
    Private Sub cboStavka_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboStavka.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub cboStavka_LostFocus(sender As Object, e As System.EventArgs) Handles cboStavka.LostFocus
    End Sub
    ''' <summary>
    ''' Only the article kind has a meaningful ID in nudIDArtikla; the other kinds reset it to 0.
    ''' The Catch covers a SelectedValue that cannot convert, such as Nothing or a DataRowView while
    ''' the list is rebound before ValueMember is set.
    ''' </summary>
    Private Sub cboStavka_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboStavka.SelectedIndexChanged
        Try
            If cboVrsta.SelectedIndex = 0 Then
                nudIDArtikla.Value = cboStavka.SelectedValue
            Else
                nudIDArtikla.Value = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtEAN_GotFocus(sender As Object, e As EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter with text looks the barcode up in the EAN table. Enter on an empty box opens the
        ' article search instead.
        If e.KeyCode = Keys.Enter Then
            If txtEAN.Text <> "" Then
                Dim dt As DataTable
                Try
                    ' Single quotes are doubled so a barcode that contains a quote stays inside
                    ' the SQL string literal.
                    dt = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' The first matching EAN row gives the article ID. Setting SelectedValue picks
                    ' that article in cboStavka if it is in the current list.
                    nudIDArtikla.Value = CDec(dt.Rows(0).Item("IDArtikla"))
                    cboStavka.SelectedValue = nudIDArtikla.Value
                Catch ex As Exception
                    Poruka(ml_string(4755, "GREŠKA PRI TRAŽENJU ARTIKLA !") & vbNewLine & vbNewLine & ex.Message)
                    Exit Sub
                End Try

            Else
                ' The search form is preset with the same six Vrsta values the article list uses.
                ' FindPLU returns the chosen article ID, and 0 means nothing was chosen.
                frmFindPLU.nud0.Value = 0
                frmFindPLU.nud1.Value = 1
                frmFindPLU.nud2.Value = 4
                frmFindPLU.nud3.Value = 9
                frmFindPLU.nud4.Value = 96
                frmFindPLU.nud5.Value = 22
                nudIDArtikla.Value = frmFindPLU.FindPLU(0, 1, 4, 0, 9, 96, 22, 0, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then
                    'nemoj nista 
                    Exit Sub
                End If
                ' The box shows the article's main barcode if one exists, or else its first
                ' barcode. For example, rows (A, not main) and (B, main) show B. An article with
                ' no barcodes leaves the box empty.
                Dim nasao As Boolean = False
                Dim dt As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        If dt.Rows(i).Item("GlavniEAN") = True Then
                            txtEAN.Text = dt.Rows(i).Item("EAN")
                            nasao = True
                            Exit For
                        Else
                            nasao = False
                        End If
                    Next
                    If nasao = False Then
                        txtEAN.Text = dt.Rows(0).Item("EAN")
                    End If
                End If
                cboStavka.SelectedValue = nudIDArtikla.Value

            End If
            ' Both successful paths move focus on, just as Enter does in the other fields.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtEAN_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEAN.LostFocus


    End Sub
    Private Sub txtEAN_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEAN.TextChanged


    End Sub
  
    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboOrdermanSa_GotFocus(sender As System.Object, e As System.EventArgs) Handles cboOrdermanSa.GotFocus
        cboOrdermanSa.Select(0, Len(cboOrdermanSa.Text))
    End Sub
    Private Sub cboOrdermanNa_GotFocus(sender As System.Object, e As System.EventArgs) Handles cboOrdermanNa.GotFocus
        cboOrdermanNa.Select(0, Len(cboOrdermanNa.Text))

    End Sub
    Private Sub cboOrdermanSa_LostFocus(sender As System.Object, e As System.EventArgs) Handles cboOrdermanSa.LostFocus

    End Sub

    Private Sub cboOrdermanSa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOrdermanSa.SelectedIndexChanged

    End Sub

    Private Sub cboOrdermanNa_LostFocus(sender As System.Object, e As System.EventArgs) Handles cboOrdermanNa.LostFocus

    End Sub

    Private Sub cboOrdermanNa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOrdermanNa.SelectedIndexChanged

    End Sub

    Private Sub DataGridView1_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        Try
            ' Clearing first removes the grid's default first-row selection.
            DataGridView1.ClearSelection()
            If DataGridView1.RowCount = 0 Then Exit Sub
            For i = 0 To DataGridView1.RowCount - 1
                ' Selects the first row whose item and scan code match the current editors. And
                ' evaluates both sides, so non-numeric scan code text makes CInt throw, and the
                ' Catch leaves nothing selected.
                If (DataGridView1.Rows(i).Cells("IDStavke").Value = cboStavka.SelectedValue And DataGridView1.Rows(i).Cells("ScanCode").Value = CInt(cboScanCode.Text)) Then
                    DataGridView1.Rows(i).Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
