' Keeps Artikli_pretvorba links between an output article (IDArtikla) and its input articles
' (IDArtiklaUlaz), one set per MT, and prints them as a report. The output article is chosen in
' txtEANArtikla, by barcode or through the frmFindPLU picker. Prikaz then lists its inputs in
' dgvArtikliUlaz. An input is chosen the same way in txtEANArtiklaUlaz, where frmFindPLU1 can
' return several IDs at once; these are parked in lblPLU as a comma-separated string, with "0"
' meaning no multi-selection. btnDodaj reads either lblPLU or nudIDArtiklaUlaz, inserts the links
' and refreshes the grid. The grid's selection handlers fill nudIDArtiklaUlaz, which the Delete
' key then uses to remove one link.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmArtikli_pretvorba

    Public Sub New()
        InitializeComponent()
        ' The form colour comes from the shared style module. Localizer.Active is a static
        ' DevExpress setting, so the message-box localizer applies to every XtraEditors control in
        ' the process, not only to this form.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmArtikli_pretvorba_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtDataSource As DataTable

        ' Active MT rows are combined with a synthetic row 0 whose caption is "SVA MJESTA TROŠKA".
        ' btnIspis treats SelectedValue 0 as "no MT filter".
        dtDataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)

        cboMT.DataSource = dtDataSource
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default comes from the VB registry settings under DefMT. Val turns a missing or
        ' non-numeric value into 0, which selects the synthetic row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' "0" is the marker btnDodaj checks to choose the single-input path over the multi-ID
        ' path.
        lblPLU.Text = "0"

    End Sub

    Private Sub txtEANArtikla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANArtikla.GotFocus
        ' Selecting all the text lets a new scan or entry replace the previous barcode instead of
        ' appending to it.
        txtEANArtikla.Select(0, Len(txtEANArtikla.Text))
    End Sub

    Private Sub txtEANArtikla_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEANArtikla.KeyDown
        Dim dtData As DataTable

        ' Enter resets the name label and ID first, so a failed lookup leaves no stale article
        ' behind.
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            nudIDArtikla.Value = 0

            If txtEANArtikla.Text <> "" Then
                Try
                    ' Quotes are doubled so a barcode containing an apostrophe still forms a valid
                    ' string literal. If several EAN rows match, the first row's IDArtikla is
                    ' used.
                    dtData = SelectResult("Select * from EAN where EAN='" & Replace(txtEANArtikla.Text, "'", "''") & "'", Nothing, True)

                    If dtData.Rows.Count = 0 Then
                        dtData = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' PostaviArtikl is called with False so it fills the output-side label and
                    ' barcode box. If the article has several barcodes, it rewrites the box with
                    ' the GlavniEAN one.
                    nudIDArtikla.Value = dtData.Rows(0).Item("IDArtikla")

                    PostaviArtikl(nudIDArtikla.Value, False)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The picker's numeric controls are preset before FindPLU is called. The same
                ' numbers are also passed as arguments; the code gives them no meaning beyond
                ' this.
                frmFindPLU.nud0.Value = 2
                frmFindPLU.nud1.Value = 5
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(2, 5, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

                ' A returned 0 is treated as "nothing picked", and the handler stops without
                ' touching the grid.
                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl(nudIDArtikla.Value, False)

            End If


            ' This step is shared by both branches. If the barcode branch hit its catch,
            ' nudIDArtikla may still be 0, no Artikli row is found, and the grid is left
            ' unchanged.
            dtData = SelectResult("Select * from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)

            If dtData.Rows.Count > 0 Then
                lblNazivArtikla.Text = dtData.Rows(0).Item("Naziv")
                ' Loads the input list for the current MT and the chosen output article, then Tab
                ' moves focus onward.
                Prikaz(cboMT.SelectedValue, nudIDArtikla.Value)
                SendKeys.Send(vbTab)
            End If

        End If
    End Sub
    
    Private Sub txtEANArtikla_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANArtikla.LostFocus

    End Sub

    Private Sub txtEANArtikla_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEANArtikla.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the inputs linked to one output article in one MT. The LEFT JOIN keeps a link row even
    ''' when its input has no Artikli row; Naziv is then empty. ClearSelection leaves no row
    ''' highlighted after the rebind.
    ''' </summary>
    Public Sub Prikaz(ByVal MT As Integer, ByVal IDArtikla As Long)
        Dim dtData As DataTable

        dtData = SelectResult("Select MT, IDArtiklaUlaz, Naziv from Artikli_pretvorba LEFT JOIN Artikli ON Artikli_pretvorba.IDArtiklaUlaz = Artikli.ID where MT=" & MT & " and IDArtikla=" & IDArtikla, Nothing, True)
        dgvArtikliUlaz.DataSource = dtData

        dgvArtikliUlaz.ClearSelection()
    End Sub

    Private Sub btnDodaj_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDodaj.Click
        ' Both IDs must be non-zero. A group pick sets nudIDArtiklaUlaz to -1, so it passes this
        ' check while the real IDs come from lblPLU.
        If nudIDArtikla.Value = 0 Or nudIDArtiklaUlaz.Value = 0 Then Exit Sub

        Dim mText As String = ""
        Dim cmdCommand As New SqlCommand("", myConnection)
        Dim dtData, dtDataArtikli As DataTable

        ' dtDuple collects, for display only, each input that already has a link in this MT. Each
        ' row holds the input's ID, name and barcode, the "JE VEZAN NA" text, and the existing
        ' output's ID, name and barcode.
        Dim dtDuple As New DataTable

        Dim dtColIDArtiklaUlaz As New DataColumn("IDArtiklaUlaz", GetType(System.Int64))
        Dim dtColNazivArtiklaUlaz As New DataColumn("NazivArtiklaUlaz", GetType(System.String))
        Dim dtColEANArtiklaUlaz As New DataColumn("EANArtiklaUlaz", GetType(System.String))
        Dim dtColVeza As New DataColumn("Veza", GetType(System.String))
        Dim dtColIDArtikla As New DataColumn("IDArtikla", GetType(System.Int64))
        Dim dtColNazivArtikla As New DataColumn("NazivArtikla", GetType(System.String))
        Dim dtColEANArtikla As New DataColumn("EANArtikla", GetType(System.String))

        dtDuple.Columns.Add(dtColIDArtiklaUlaz)
        dtDuple.Columns.Add(dtColNazivArtiklaUlaz)
        dtDuple.Columns.Add(dtColEANArtiklaUlaz)
        dtDuple.Columns.Add(dtColVeza)
        dtDuple.Columns.Add(dtColIDArtikla)
        dtDuple.Columns.Add(dtColNazivArtikla)
        dtDuple.Columns.Add(dtColEANArtikla)

        Dim mniz(0) As String
        Dim drTempRow As DataRow
        Dim mDuple As Boolean
        Dim mIskljuci As Boolean
        Dim ii As Integer
        Dim dtDataEAN As New DataTable

        Try
            mDuple = False

            ' Split always yields at least one element, even for "0". So the lblPLU.Text <> "0"
            ' test is what actually picks the branch. For example, "12,15" gives two IDs and takes
            ' the loop.
            mniz = Split(lblPLU.Text, ",")

            If mniz.Count > 0 And lblPLU.Text <> "0" Then
                For ii = 0 To mniz.Count - 1
                    ' The existence check filters on MT and IDArtiklaUlaz only. An input may
                    ' therefore be linked to just one output per MT, whichever output article is
                    ' currently chosen.
                    dtData = SelectResult("Select * from Artikli_pretvorba where MT=" & cboMT.SelectedValue & " and IDArtiklaUlaz=" & mniz(ii), Nothing, True)

                    If dtData.Rows.Count = 0 Then
                        ' Each free input is inserted right away, one statement per ID. If a later
                        ' ID throws, the earlier inserts stay in the table and the catch shows
                        ' only the generic error.
                        mText = "INSERT INTO Artikli_pretvorba (MT, IDArtikla, IDArtiklaUlaz) VALUES (" & cboMT.SelectedValue & "," & nudIDArtikla.Value & "," & mniz(ii) & ")"

                        cmdCommand.CommandText = mText
                        cmdCommand.ExecuteScalar()
                    Else


                        drTempRow = dtDuple.NewRow
                        drTempRow("IDArtiklaUlaz") = mniz(ii)

                        dtDataArtikli = SelectResult("select * from Artikli where ID=" & mniz(ii), Nothing, True)
                        ' Takes Rows(0) directly, so an ID with no Artikli row throws and ends the
                        ' whole loop in the catch.
                        drTempRow("NazivArtiklaUlaz") = dtDataArtikli.Rows(0).Item("Naziv")
                        drTempRow("Veza") = ml_string(3386, "JE VEZAN NA")

                        mIskljuci = False

                        ' Barcode choice for the input: the first row with GlavniEAN True wins and
                        ' stops the loop. If there is none, mIskljuci stays False and the first
                        ' EAN row is used. An article with no EAN rows leaves the column null.
                        dtDataEAN = SelectResult("Select * from EAN where IDArtikla=" & mniz(ii), Nothing, True)

                        If dtDataEAN.Rows.Count > 0 Then
                            For i = 0 To dtDataEAN.Rows.Count - 1
                                If dtDataEAN.Rows(i).Item("GlavniEAN") = True Then

                                    drTempRow("EANArtiklaUlaz") = dtDataEAN.Rows(i).Item("EAN")

                                    mIskljuci = True

                                    Exit For
                                Else
                                    mIskljuci = False
                                End If

                            Next
                            If mIskljuci = False Then
                                drTempRow("EANArtiklaUlaz") = dtDataEAN.Rows(0).Item("EAN")
                            End If
                        End If

                        ' The existing link's output article is reported from dtData, the link row
                        ' just found, not from nudIDArtikla.
                        drTempRow("IDArtikla") = dtData.Rows(0).Item("IDArtikla")

                        dtDataArtikli = SelectResult("select * from Artikli where ID=" & dtData.Rows(0).Item("IDArtikla"), Nothing, True)
                        drTempRow("NazivArtikla") = dtDataArtikli.Rows(0).Item("Naziv")

                        mIskljuci = False

                        ' The same GlavniEAN-first, else first-row rule picks the barcode of the
                        ' output article that already holds the link.
                        dtDataEAN = SelectResult("Select * from EAN where IDArtikla=" & dtData.Rows(0).Item("IDArtikla"), Nothing, True)

                        If dtDataEAN.Rows.Count > 0 Then
                            For i = 0 To dtDataEAN.Rows.Count - 1
                                If dtDataEAN.Rows(i).Item("GlavniEAN") = True Then

                                    drTempRow("EANArtikla") = dtDataEAN.Rows(i).Item("EAN")

                                    mIskljuci = True

                                    Exit For
                                Else
                                    mIskljuci = False
                                End If

                            Next
                            If mIskljuci = False Then
                                drTempRow("EANArtikla") = dtDataEAN.Rows(0).Item("EAN")
                            End If
                        End If

                        dtDuple.Rows.Add(drTempRow)
                    End If
                Next
            Else
                ' Single-input path: the same MT plus IDArtiklaUlaz uniqueness check, but a
                ' conflict is reported at once with a message box instead of being collected.
                dtData = SelectResult("Select * from Artikli_pretvorba where MT=" & cboMT.SelectedValue & " and IDArtiklaUlaz=" & nudIDArtiklaUlaz.Value, Nothing, True)

                If dtData.Rows.Count = 0 Then

                    mText = "INSERT INTO Artikli_pretvorba (MT, IDArtikla, IDArtiklaUlaz) VALUES (" & cboMT.SelectedValue & "," & nudIDArtikla.Value & "," & nudIDArtiklaUlaz.Value & ")"

                    cmdCommand.CommandText = mText
                    cmdCommand.ExecuteScalar()
                Else
                    ' The message appends lblNazivArtikla, which is the currently chosen output
                    ' article, not the one the input is already linked to.
                    XtraMessageBox.Show(ml_string(3387, "ODABRANI ULAZNI ARTIKL JE VEĆ VEZAN ZA ARTIKL ") & lblNazivArtikla.Text, ml_string(3388, "ARTIKLI PRETVORBA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

            ' The grid is refreshed and the input fields and lblPLU are reset before the
            ' duplicates dialog opens. The next add therefore starts clean even if the dialog is
            ' dismissed.
            Prikaz(cboMT.SelectedValue, nudIDArtikla.Value)
            nudIDArtiklaUlaz.Value = 0
            txtEANArtiklaUlaz.Text = ""
            lblNazivArtiklaUlaz.Text = ""

            lblPLU.Text = "0"

            If dtDuple.Rows.Count > 0 Then
                ' The conflict table is handed to the default instance of the duplicates form and
                ' shown modally, only when at least one input was skipped.
                frmArtikli_pretvorba_dupli.dgvDupliArtikli.DataSource = dtDuple
                frmArtikli_pretvorba_dupli.ShowDialog()
            End If


        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3389, "GREŠKA PRI UPISU TRANSFORMACIJE ARTIKLA"), ml_string(3388, "ARTIKLI PRETVORBA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Focus returns to the input barcode box so the next input can be entered straight away.
        txtEANArtiklaUlaz.Focus()
    End Sub

   
    Private Sub txtEANArtiklaUlaz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANArtiklaUlaz.Enter
    End Sub

    Private Sub txtEANArtiklaUlaz_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANArtiklaUlaz.GotFocus
        ' Selecting all the text lets the next scan overwrite the previous input barcode.
        txtEANArtiklaUlaz.Select(0, Len(txtEANArtiklaUlaz.Text))
    End Sub

    Private Sub txtEANArtiklaUlaz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEANArtiklaUlaz.KeyDown
        Dim dtData As DataTable

        If e.KeyCode = Windows.Forms.Keys.Enter Then
            lblNazivArtiklaUlaz.Text = ""
            nudIDArtiklaUlaz.Value = 0
            ' lblPLU is reset along with the ID so that a multi-selection from an earlier pick
            ' cannot leak into btnDodaj.
            lblPLU.Text = "0"

            If txtEANArtiklaUlaz.Text <> "" Then
                Try
                    ' Quotes are doubled for the literal, and the first matching EAN row decides
                    ' the input article.
                    dtData = SelectResult("Select * from EAN where EAN='" & Replace(txtEANArtiklaUlaz.Text, "'", "''") & "'", Nothing, True)

                    If dtData.Rows.Count = 0 Then
                        dtData = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    nudIDArtiklaUlaz.Value = dtData.Rows(0).Item("IDArtikla")

                    PostaviArtikl(nudIDArtiklaUlaz.Value, True)
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The picker's result is stored as text. It may be a single ID, a comma-separated
                ' list or an empty string, and the code below branches on which one it is.
                lblPLU.Text = frmFindPLU1.FindPLU(2, 5, 3, 0, 9, 999, 999, 999, 999, 999, 999)

                Dim mniz(0) As String
                mniz = Split(lblPLU.Text, ",")

                ' With more than one ID, the label shows "GRUPA ARTIKALA" and the ID becomes -1.
                ' The real IDs stay in lblPLU for btnDodaj to loop over.
                If mniz.Count > 1 Then
                    lblNazivArtiklaUlaz.Text = ml_string(3390, "GRUPA ARTIKALA")
                    nudIDArtiklaUlaz.Value = -1
                    SendKeys.Send(vbTab)
                Else
                    ' An empty result ends the handler. lblPLU then holds "" and nudIDArtiklaUlaz
                    ' holds 0, so btnDodaj exits at its first check.
                    If lblPLU.Text = "" Then Exit Sub
                    ' A single ID is copied from lblPLU into the numeric field. lblPLU keeps that
                    ' same ID instead of "0", so btnDodaj takes its list path with one element.
                    nudIDArtiklaUlaz.Value = CDec(lblPLU.Text)

                    If nudIDArtiklaUlaz.Value = 0 Then Exit Sub
                    PostaviArtikl(nudIDArtiklaUlaz.Value, True)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the name label and barcode box of one side. mArtiklUlaz True targets the input
    ''' controls, and False targets the output controls. If no Artikli row exists, Rows(0) throws
    ''' and the catch shows the error text.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long, ByVal mArtiklUlaz As Boolean)
        Dim dtData, dtDataEAN As DataTable
        Dim mIskljuci As Boolean

        Try
            dtData = SelectResult("Select * From Artikli where ID=" & ID, Nothing, True)

            If mArtiklUlaz = True Then
                lblNazivArtiklaUlaz.Text = dtData.Rows(0).Item("Naziv")
            Else
                lblNazivArtikla.Text = dtData.Rows(0).Item("Naziv")
            End If

            'EAN
            mIskljuci = False

            ' The barcode is chosen as in btnDodaj: the first row flagged GlavniEAN, else the
            ' first EAN row.
            dtDataEAN = SelectResult("Select * from EAN where IDArtikla=" & ID, Nothing, True)

            If dtDataEAN.Rows.Count > 0 Then
                For i = 0 To dtDataEAN.Rows.Count - 1
                    If dtDataEAN.Rows(i).Item("GlavniEAN") = True Then
                        If mArtiklUlaz = True Then
                            txtEANArtiklaUlaz.Text = dtDataEAN.Rows(i).Item("EAN")
                        Else
                            txtEANArtikla.Text = dtDataEAN.Rows(i).Item("EAN")
                        End If

                        mIskljuci = True
                        Exit For
                    Else
                        mIskljuci = False
                    End If
                Next
                If mArtiklUlaz = True Then
                    If mIskljuci = False Then
                        txtEANArtiklaUlaz.Text = dtDataEAN.Rows(0).Item("EAN")
                    End If
                Else
                    If mIskljuci = False Then
                        txtEANArtikla.Text = dtDataEAN.Rows(0).Item("EAN")
                    End If
                End If
                ' Tab is sent only when the article has at least one EAN row. For an article
                ' without barcodes, focus stays where it is.
                SendKeys.Send(vbTab)
            End If
            dtDataEAN = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgvArtikliUlaz_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles dgvArtikliUlaz.ChangeUICues
    End Sub

    Private Sub dgvArtikliUlaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikliUlaz.Click
        Try
            nudIDArtikla.Value = nudIDArtikla.Value
            ' Copies the clicked grid row into the input fields that the Delete key relies on.
            ' With no row selected, SelectedRows(0) throws and the empty catch leaves the fields
            ' as they were.
            nudIDArtiklaUlaz.Value = dgvArtikliUlaz.SelectedRows(0).Cells("IDArtiklaUlaz").Value
            lblNazivArtiklaUlaz.Text = dgvArtikliUlaz.SelectedRows(0).Cells("NazivArtikla").Value
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvArtikliUlaz_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikliUlaz.Enter
        
    End Sub

    Private Sub dgvArtikliUlaz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvArtikliUlaz.KeyDown
        Dim cmdCommand As SqlCommand
        Dim mText As String


        ' An empty grid has nothing to delete, so the key is ignored before the confirmation
        ' prompt.
        If dgvArtikliUlaz.RowCount = 0 Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3391, "Brisanje ulaznog artikla"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Try
                mText = ""

                cmdCommand = New SqlCommand("", myConnection)

                ' The row to remove is identified by the current MT, the chosen output article and
                ' nudIDArtiklaUlaz, which the grid's click and selection handlers set.
                mText = "Delete from Artikli_pretvorba where MT=" & cboMT.SelectedValue & " and IDArtikla=" & nudIDArtikla.Value & " and IDArtiklaUlaz=" & nudIDArtiklaUlaz.Value

                cmdCommand.CommandText = mText
                cmdCommand.ExecuteNonQuery()

                ' After the delete, the grid is rebuilt and the input fields are cleared so a
                ' second Delete cannot target the same IDs.
                Prikaz(cboMT.SelectedValue, nudIDArtikla.Value)

                lblNazivArtiklaUlaz.Text = ""
                nudIDArtiklaUlaz.Value = 0
                txtEANArtiklaUlaz.Focus()
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(3392, "Greška bri brisanju podataka!"), ml_string(474, "Brisanje"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub dgvArtikliUlaz_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikliUlaz.CellContentClick

    End Sub

    Private Sub dgvArtikliUlaz_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikliUlaz.RowEnter
    End Sub

    Private Sub txtEANArtiklaUlaz_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEANArtiklaUlaz.TextChanged

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab, so the MT choice can be confirmed from the keyboard.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
      
    End Sub

    
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim dtData As DataTable
        Dim rptIzlaz As rptArtikliPretvorba

        Try
            ' poruka_radim is called with False before the work, and its errors are ignored. The
            ' catch below calls it again with True.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try

        Try
            ' SelectedValue 0 is the synthetic "all" row, so this query omits the MT filter that
            ' the else branch adds.
            If cboMT.SelectedValue = 0 Then
                ' The first half of the UNION gives one row per output article, with IDArtiklaUlaz
                ' 0 and that article's name. The second half gives one row per link, with the
                ' input's name. For example, output 10 with inputs 20 and 21 in MT 1 gives
                ' (1,10,0,name of 10), (1,10,20,name of 20) and (1,10,21,name of 21).
                dtData = SelectResult(" SELECT MT.NazivMT, Artikli_Pretvorba.MT, Artikli_Pretvorba.IDArtikla, 0 as IDArtiklaUlaz, Artikli.Naziv " & _
                                      " FROM Artikli INNER JOIN  Artikli_Pretvorba ON Artikli.ID = Artikli_Pretvorba.IDArtikla  INNER JOIN MT on Artikli_Pretvorba.MT=MT.MT " & _
                                      " group by MT.NazivMT,Artikli_Pretvorba.MT, Artikli_Pretvorba.IDArtikla, Artikli.Naziv " & _
                                      " UNION ALL " & _
                                      " SELECT MT.NazivMT, Artikli_Pretvorba.MT,Artikli_Pretvorba.IDArtikla, Artikli_Pretvorba.IDArtiklaUlaz, Artikli.Naziv " & _
                                      " FROM Artikli INNER JOIN  Artikli_Pretvorba ON Artikli.ID = Artikli_Pretvorba.IDArtiklaUlaz  INNER JOIN MT on Artikli_Pretvorba.MT=MT.MT " & _
                                      " group by MT.NazivMT,Artikli_Pretvorba.MT,Artikli_Pretvorba.IDArtikla, Artikli_Pretvorba.IDArtiklaUlaz, Artikli.Naziv ", Nothing, True)
            Else
                dtData = SelectResult(" SELECT MT.NazivMT, Artikli_Pretvorba.MT, Artikli_Pretvorba.IDArtikla, 0 as IDArtiklaUlaz, Artikli.Naziv " & _
                                     " FROM Artikli INNER JOIN  Artikli_Pretvorba ON Artikli.ID = Artikli_Pretvorba.IDArtikla  INNER JOIN MT on Artikli_Pretvorba.MT=MT.MT " & _
                                     " where Artikli_Pretvorba.MT = " & cboMT.SelectedValue & _
                                     " group by MT.NazivMT,Artikli_Pretvorba.MT, Artikli_Pretvorba.IDArtikla, Artikli.Naziv " & _
                                     " UNION ALL " & _
                                     " SELECT MT.NazivMT, Artikli_Pretvorba.MT,Artikli_Pretvorba.IDArtikla, Artikli_Pretvorba.IDArtiklaUlaz, Artikli.Naziv " & _
                                     " FROM Artikli INNER JOIN " & _
                                     " Artikli_Pretvorba ON Artikli.ID = Artikli_Pretvorba.IDArtiklaUlaz " & _
                                     " INNER JOIN MT on Artikli_Pretvorba.MT=MT.MT " & _
                                     " where Artikli_Pretvorba.MT = " & cboMT.SelectedValue & _
                                     " group by MT.NazivMT,Artikli_Pretvorba.MT,Artikli_Pretvorba.IDArtikla, Artikli_Pretvorba.IDArtiklaUlaz, Artikli.Naziv ", Nothing, True)

            End If


            rptIzlaz = New rptArtikliPretvorba
            ' Every label parameter takes its text from ml_string with a fallback. Company details
            ' come from the shared variables, and Datum is today's date formatted as dd.MM.yyyy.
            rptIzlaz.SetDataSource(dtData)

            rptIzlaz.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rptIzlaz.SetParameterValue("NazivDokumenta", ml_string(6370, "POPIS PRETVARANJA ARTIKALA"))
            rptIzlaz.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptIzlaz.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptIzlaz.SetParameterValue("Tel", mTelefon)
            rptIzlaz.SetParameterValue("Fax", mFax)
            rptIzlaz.SetParameterValue("Ziro", mZiro)
            rptIzlaz.SetParameterValue("MB", mMB)
            rptIzlaz.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptIzlaz.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptIzlaz.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptIzlaz.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rptIzlaz.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            rptIzlaz.SetParameterValue("OIB", mOIB)
            rptIzlaz.SetParameterValue("Datum", Format(Date.Now, "dd.MM.yyyy"))
            ' rptInfo combines the application's major.minor.build version, the machine name, the
            ' user name and a timestamp into one footer string.
            rptIzlaz.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The report is opened in the shared viewer form, maximized and non-modal, so this
            ' form stays usable.
            frmCR.CrystalReportViewer1.ReportSource = rptIzlaz

            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub dgvArtikliUlaz_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvArtikliUlaz.SelectionChanged
        Try
            nudIDArtikla.Value = nudIDArtikla.Value
            ' Same copy as the click handler. It also runs when Prikaz rebinds or clears the grid;
            ' the case with no selected row is swallowed by the empty catch.
            nudIDArtiklaUlaz.Value = dgvArtikliUlaz.SelectedRows(0).Cells("IDArtiklaUlaz").Value
            lblNazivArtiklaUlaz.Text = dgvArtikliUlaz.SelectedRows(0).Cells("NazivArtikla").Value
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        ' The copy dialog is shown modally.
        frmKopiranjeArtikliPretvorba.ShowDialog()
    End Sub
End Class
