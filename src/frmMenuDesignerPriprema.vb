' Maintains the prepared menu compositions in MenuDesignerPriprema, where each row ties a menu
' article (IDMenu) to one component article (IDArtikla) for a cost centre (MT), Kasa 0 and a
' VrijediOd day, with quantity, option group, group name, Min and Max. Three grids are filled in a
' chain: the date grid from PuniVrijediOd, the menu grid for the picked day from PuniMenuArtikle,
' and the component grid for one menu from PuniMenuSastojke. The fields xIdMenu and xIdArtikla
' hold the current menu and component; EAN entry, the search dialog or a grid click sets them, and
' Enter on the quantity field saves from them. Both must be non-zero before anything is written.
' Other buttons copy a day or one menu to another cost centre and day, and print the rows of a
' date range.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports DevExpress.XtraEditors


Public Class frmMenuDesignerPriprema
    ''' <summary>
    ''' Id of the menu article being edited; 0 means no menu, and the quantity save does nothing
    ''' while it is 0.
    ''' </summary>
    Private xIdMenu As Long = 0
    ''' <summary>
    ''' Id of the component article being edited; it is reset to 0 after every successful save, so
    ''' each component must be chosen again.
    ''' </summary>
    Private xIdArtikla As Long = 0

#Region "FORM"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so this assignment affects editor texts
        ' for the whole application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
    Private Sub frmMenuDesigner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape clears one level at a time: with both EAN boxes filled, the first press clears
        ' the component, the second clears the menu, and only a third press with both empty closes
        ' the form.
        If e.KeyCode = Keys.Escape Then
            If Len(txtEAN.Text) > 0 Then
                txtEAN.Clear()
                lblNazivArtikla.Text = ""
                txtEAN.Focus()
            ElseIf Len(txtEAN.Text) = 0 And Len(txtEANMenu.Text) > 0 Then
                txtEANMenu.Clear()
                lblNazivArtiklaMenu.Text = ""
                txtEANMenu.Focus()
            ElseIf Len(txtEAN.Text) = 0 And Len(txtEANMenu.Text) = 0 Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub frmMenuDesigner_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Only active cost centres are listed; the saved default is read as text and Val turns a
        ' missing or non-numeric setting into 0.
        Dim dt As DataTable = SelectResult("SELECT MT, NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The handler is called directly so the date grid is filled for the default cost centre;
        ' it runs before the picker is set to now below, so its date filter uses the value the
        ' picker held at that moment.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)


        dtpVrijediOd.Value = Date.Now
        ' Index 0 is the option group, in which Min and Max are held at 1.
        cboGrupaOpcije.SelectedIndex = 0
    End Sub
#End Region
#Region "CHANGE"
    Private Sub txtEAN_TextChanged(sender As Object, e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub
    Private Sub txtEANMenu_TextChanged(sender As Object, e As System.EventArgs) Handles txtEANMenu.TextChanged
    End Sub
    Private Sub nudKolicina_ValueChanged(sender As Object, e As System.EventArgs) Handles nudKolicina.ValueChanged
    End Sub
    Private Sub nudMin_ValueChanged(sender As Object, e As System.EventArgs) Handles nudMin.ValueChanged
    End Sub
    Private Sub nudMax_ValueChanged(sender As Object, e As System.EventArgs) Handles nudMax.ValueChanged
    End Sub
    Private Sub cboGrupaOpcije_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboGrupaOpcije.SelectedIndexChanged
    End Sub
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' Any error is ignored, which leaves the previous date list in the grid.
            PuniVrijediOd(cboMT.SelectedValue, 0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The components are read for the picker's day, the day the menu list was filled for.
    ''' </summary>
    Private Sub dgvMenuArtikli_Click(sender As Object, e As System.EventArgs) Handles dgvMenuArtikli.Click
        ' Components are loaded from the cell value before xIdMenu is updated; xIdArtikla is left
        ' as it was, so a component chosen earlier stays current for the newly clicked menu.
        If dgvMenuArtikli.RowCount > 0 Then
            PuniMenuSastojke(cboMT.SelectedValue, 0, dtpVrijediOd.Value, dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value)
            xIdMenu = dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value
            txtEANMenu.Text = dgvMenuArtikli.SelectedRows(0).Cells("cEAN").Value
            lblNazivArtiklaMenu.Text = dgvMenuArtikli.SelectedRows(0).Cells("cNazivArtikla").Value
        End If
    End Sub
    Private Sub dgvVrijediOd_Click(sender As System.Object, e As System.EventArgs) Handles dgvVrijediOd.Click
        If dgvVrijediOd.RowCount > 0 Then
            ' Picking a date moves the picker to that day, then clears both ids; PostaviArtikl
            ' with both ids 0 finds no article and clears both name labels and EAN boxes.
            dtpVrijediOd.Value = dgvVrijediOd.SelectedRows(0).Cells("VrijediOd").Value
            xIdArtikla = 0 : xIdMenu = 0
            PostaviArtikl(True)
            PostaviArtikl(False)
            ' The menu grid is filled for the clicked day, and the component grid is filled for
            ' menu 0, which empties it unless rows with IDMenu 0 exist.
            PuniMenuArtikle(cboMT.SelectedValue, 0, dtpVrijediOd.Value)
            PuniMenuSastojke(cboMT.SelectedValue, 0, dtpVrijediOd.Value, xIdMenu)
        End If
    End Sub
    Private Sub cbSve_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbSve.CheckedChanged
    End Sub
    Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    Private Sub dtpVrijediOd_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpVrijediOd.ValueChanged
    End Sub
#End Region
#Region "CLICK"
    Private Sub SplitContainer3_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Private Sub btnNoviUnos_Click(sender As System.Object, e As System.EventArgs) Handles btnNoviUnos.Click
        ' The picker value keeps its time part, so a day taken from the date grid (midnight) or
        ' today's value set at load is already earlier than Date.Now and is refused; in practice
        ' only a later day passes.
        If dtpVrijediOd.Value < Date.Now Then XtraMessageBox.Show("Ne možete pripremati menu za period u prošlostic !", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        xIdArtikla = 0 : xIdMenu = 0
        PostaviArtikl(True)
        PostaviArtikl(False)
        PuniMenuArtikle(cboMT.SelectedValue, 0, dtpVrijediOd.Value)
        PuniMenuSastojke(cboMT.SelectedValue, 0, dtpVrijediOd.Value, xIdMenu)
        ' Clearing the selection keeps the first menu row from looking chosen while no menu is
        ' current, and focus goes to the menu EAN so a menu is scanned or searched first.
        dgvMenuArtikli.ClearSelection()
        txtEANMenu.Focus()
    End Sub
    Private Sub btnPrikaz_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikaz.Click
        ' Reloads the date list with the current picker day and the cbSve setting.
        PuniVrijediOd(cboMT.SelectedValue, 0)
    End Sub
    Private Sub dgvVrijediOd_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvVrijediOd.CellContentClick
    End Sub
    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim is called with False before the work and with True on every exit; after
            ' an error it is called with True twice, once in Catch and once at the end.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' The range dialog is opened with the picker day as both bounds; when it returns
            ' Nothing the print stops.
            Dim dt As DataTable = frm_find_od_do.find_od_do(dtpVrijediOd.Value, dtpVrijediOd.Value)
            If IsNothing(dt) Then poruka_radim(True, "", "") : Exit Sub

            ' The end bound is formatted with 23:59:59 so the whole last day is included; an od
            ' and do on the same day cover that day from 00:00 to 23:59:59. Artikli is joined
            ' twice, once for the menu name and once for the component name, and the left joins
            ' keep rows whose article is missing, with empty names.
            Dim dtR As DataTable = SelectResult("select vrijediod, idmenu, menu.naziv nazivM, grupa, nazivgrupe,idartikla, art.Naziv nazivA, kolicina from MenuDesignerPriprema left join artikli menu on MenuDesignerPriprema.IDmenu = menu.ID left join artikli art on menudesignerpriprema.idartikla=art.id where mt=" & cboMT.SelectedValue & " and VrijediOd between '" & Format(dt.Rows(0)("od"), "yyyy-MM-dd") & "' and '" & Format(dt.Rows(0)("do"), "yyyy-MM-dd 23:59:59") & "'", Nothing, True)

            Dim rpt As New rptPregledMenuDesigner
            rpt.SetDataSource(dtR)

            ' Header values come from module-level company variables, and labels go through
            ' ml_string with the given fallback texts.
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6439, "PREGLED MENU ARTIKALA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            ' The footer line joins the major, minor and build version numbers, the machine name,
            ' the user name and the current time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The report viewer form is shown non-modally and maximized, so this handler returns
            ' while the report stays open.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4591, "GREŠKA PRI ISPISU MENU ARTIKALA"), ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        poruka_radim(True, "", "")

    End Sub
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub
   
#End Region
#Region "GOTFOCUS"
    Private Sub txtEANMenu_GotFocus(sender As Object, e As System.EventArgs) Handles txtEANMenu.GotFocus
        ' Selecting all text on focus lets a new scan or typed value replace the old one instead
        ' of being appended to it.
        txtEANMenu.Select(0, Len(txtEANMenu.Text))
    End Sub
    Private Sub txtEAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub
    Private Sub nudKolicina_GotFocus(sender As Object, e As System.EventArgs) Handles nudKolicina.GotFocus
        ' The numeric fields select their whole text the same way, so typing overwrites the
        ' previous amount.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub
    Private Sub nudMin_GotFocus(sender As Object, e As System.EventArgs) Handles nudMin.GotFocus
        nudMin.Select(0, Len(nudMin.Text))
    End Sub
    Private Sub nudMax_GotFocus(sender As Object, e As System.EventArgs) Handles nudMax.GotFocus
        nudMax.Select(0, Len(nudMax.Text))
    End Sub
    Private Sub cboGrupaOpcije_GotFocus(sender As Object, e As System.EventArgs) Handles cboGrupaOpcije.GotFocus
    End Sub
#End Region
#Region "KEY DOWN"

    Private Sub nudMax_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudMax.KeyDown
        ' Enter is turned into Tab, so focus moves to the next control in tab order.
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudMin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudMin.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboGrupaOpcije_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboGrupaOpcije.KeyDown
        If e.KeyCode = Keys.Return Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtEAN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Enter resolves the component: a typed code is looked up in the ean table, and an empty
        ' box opens the article search instead.
        If e.KeyCode = Keys.Return Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim cmdE As New SqlCommand("Select idartikla from ean where ean=@EAN", myConnection)
                    cmdE.Parameters.AddWithValue("@EAN", txtEAN.Text)
                    ' ExecuteScalar gives Nothing when no EAN matches; "" & Nothing is "" and
                    ' Val("") is 0, so an unknown code sets xIdArtikla to 0 and stops below.
                    xIdArtikla = Val("" & cmdE.ExecuteScalar())
                    ' When the lookup succeeds, Tab is sent here and again after PostaviArtikl, so
                    ' a found article moves focus two stops.
                    SendKeys.Send(vbTab)
                Catch ex As Exception
                    Poruka("GREŠKA - " & ex.Message)
                End Try
            Else
                ' The search dialog's fields are preset to the same values passed as arguments;
                ' the menu box below uses 4 instead of 0 in the first position.
                frmFindPLU.nud0.Value = 0
                frmFindPLU.nud1.Value = 999
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                ' A result of 0 means nothing was chosen, and the handler stops.
                xIdArtikla = frmFindPLU.FindPLU(0, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            End If
            If xIdArtikla = 0 Then Exit Sub
            ' Fills the name label and rewrites the EAN box from the article's joined EAN row,
            ' which can differ from the typed code when an article has several EANs.
            PostaviArtikl(False)
            SendKeys.Send(vbTab)

        End If
    End Sub
    Private Sub txtEANMenu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEANMenu.KeyDown
        If e.KeyCode = Keys.Return Then
            lblNazivArtiklaMenu.Text = ""
            If txtEANMenu.Text <> "" Then
                Try
                    Dim cmdE As New SqlCommand("Select idartikla from ean where ean=@EAN", myConnection)
                    cmdE.Parameters.AddWithValue("@EAN", txtEANMenu.Text)
                    ' Same lookup as for the component, but the result becomes the current menu; a
                    ' code with no match gives 0 and stops below.
                    xIdMenu = Val("" & cmdE.ExecuteScalar())
                    SendKeys.Send(vbTab)
                Catch ex As Exception
                    Poruka("GREŠKA - " & ex.Message)
                End Try
            Else
                frmFindPLU.nud0.Value = 4
                frmFindPLU.nud1.Value = 999
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                xIdMenu = frmFindPLU.FindPLU(4, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            End If
            If xIdMenu = 0 Then Exit Sub
            PostaviArtikl(True)
            ' After a menu is chosen, its existing components for the cost centre and picker day
            ' are shown at once.
            PuniMenuSastojke(cboMT.SelectedValue, 0, dtpVrijediOd.Value, xIdMenu)
            SendKeys.Send(vbTab)

        End If
    End Sub
    Private Sub nudKolicina_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        ' Both guards run on every key, before Enter is checked, so on a non-main database any key
        ' in the quantity field shows the message.
        If modSmartOffice.OvaBaza.IsGlavna = False Then
            Poruka("MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")
            Application.DoEvents()
            Exit Sub
        End If

        ' When the stored setting is "1", or missing so the default "1" applies, this field never
        ' writes anything.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then Exit Sub

        Dim sql As String = ""
        ' One command is created per key press and reused for each statement, so @NazivGrupe is
        ' added at most once per command.
        Dim cmd As SqlCommand = New SqlCommand(sql, myConnection)

        If e.KeyCode = Keys.Enter Then
            ' A row needs both a menu and a component; the key of a row is MT, Kasa 0, the picker
            ' day, IDMenu and IDArtikla.
            If xIdMenu = 0 Or xIdArtikla = 0 Then Exit Sub
            ' Min above Max is refused, e.g. Min 3 and Max 2; the check runs for group 0 too, even
            ' though 1 and 1 are stored there.
            If nudMin.Value > nudMax.Value Then
                XtraMessageBox.Show("MINIMALNA KOLIČINA NE MOŽE BITI VEĆA OD MAKSIMALNE", "KRIVI UNOS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Application.DoEvents()
                nudMin.Select(0, 10)
                nudMin.Focus()
                Exit Sub
            End If
            Try
                ' Quantity 0 deletes the one row for this menu and component, under right 52; the
                ' date and menu lists are refilled because that row may have been the last one for
                ' its day or menu.
                If nudKolicina.Value = 0 Then
                    If Not DozvolaOK(52, gUserID, True) Then Exit Sub
                    sql = "DELETE FROM MenuDesignerPriprema WHERE MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & xIdMenu & " and IDArtikla=" & xIdArtikla
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    PuniVrijediOd(cboMT.SelectedValue, 0)
                    PuniMenuArtikle(cboMT.SelectedValue, 0, dtpVrijediOd.Value)
                Else
                    ' The same key is read first to choose between insert (right 51) and update
                    ' (right 52).
                    Dim dt As DataTable = SelectResult("Select * from MenuDesignerPriprema WHERE MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & xIdMenu & " and IDArtikla=" & xIdArtikla, Nothing, True)
                    If dt.Rows.Count = 0 Then
                        If Not DozvolaOK(51, gUserID, True) Then Exit Sub
                        ' Replace turns a decimal comma into a dot for the SQL text, e.g. 1,5
                        ' becomes 1.5. Grupa stores the combo index, and group 0 stores Min and
                        ' Max as 1.
                        sql = "INSERT INTO MenuDesignerPriprema " & _
                              "(MT,Kasa,VrijediOd,IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max) " & _
                              "VALUES (" & _
                              cboMT.SelectedValue & ",0,'" & _
                              Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "'," & _
                              xIdMenu & "," & _
                              xIdArtikla & "," & _
                              Replace(nudKolicina.Value, ",", ".") & "," & _
                              cboGrupaOpcije.SelectedIndex & ",@NazivGrupe," & _
                              IIf(cboGrupaOpcije.SelectedIndex = 0, 1, nudMin.Value) & "," & _
                              IIf(cboGrupaOpcije.SelectedIndex = 0, 1, nudMax.Value) & ")"

                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@NazivGrupe", cboGrupaOpcije.Text)
                        cmd.ExecuteNonQuery()
                        ' After the insert, Min and Max are written to every row of the same menu,
                        ' cost centre, day and group, so all components in a group share the
                        ' group's limits; this uses the raw field values, not the forced 1 of
                        ' group 0.
                        sql = " UPDATE MenuDesignerPriprema SET Min=" & nudMin.Value & "," & _
                                                               " Max=" & nudMax.Value & _
                                                               " WHERE IDMenu=" & xIdMenu & " and MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' " & _
                                                                   " and Grupa=" & cboGrupaOpcije.SelectedIndex

                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()

                        ' A new row can add a new day or menu, so both lists are refilled.
                        PuniVrijediOd(cboMT.SelectedValue, 0)
                        PuniMenuArtikle(cboMT.SelectedValue, 0, dtpVrijediOd.Value)

                    Else
                        If Not DozvolaOK(52, gUserID, True) Then Exit Sub
                        ' An update keeps the key, so the set of days and menus is unchanged and
                        ' only the component grid is refilled below.
                        sql = " Update MenuDesignerPriprema set " &
                              " Kolicina=" & Replace(nudKolicina.Value, ",", ".") & "," & _
                              " Grupa=" & cboGrupaOpcije.SelectedIndex & "," & _
                              " NazivGrupe=@NazivGrupe," & _
                              " Min=" & IIf(cboGrupaOpcije.SelectedIndex = 0, 1, nudMin.Value) & "," & _
                              " Max=" & IIf(cboGrupaOpcije.SelectedIndex = 0, 1, nudMax.Value) & _
                              " WHERE IDMenu=" & xIdMenu & " AND IDArtikla=" & xIdArtikla & " and MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' "

                        cmd.CommandText = sql
                        cmd.Parameters.AddWithValue("@NazivGrupe", cboGrupaOpcije.Text)
                        cmd.ExecuteNonQuery()
                        sql = " UPDATE MenuDesignerPriprema SET Min=" & nudMin.Value & "," & _
                                                               " Max=" & nudMax.Value & _
                                                               " WHERE IDMenu=" & xIdMenu & " and MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' " & _
                                                                   " and Grupa=" & cboGrupaOpcije.SelectedIndex

                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    End If
                End If
                ' The menu stays selected and the component is cleared, with quantity reset to 1,
                ' so further components can be scanned straight into the same menu.
                PuniMenuSastojke(cboMT.SelectedValue, 0, dtpVrijediOd.Value, xIdMenu)
                xIdArtikla = 0 : nudKolicina.Value = 1
                lblNazivArtikla.Text = ""
                txtEAN.Clear()
                txtEAN.Select()
            Catch ex As Exception
                XtraMessageBox.Show("Greška !" & vbCrLf & ex.Message)
            End Try
        End If
    End Sub
#End Region
#Region "LOSTFOCUS"
    Private Sub txtEANMenu_LostFocus(sender As Object, e As System.EventArgs) Handles txtEANMenu.LostFocus
    End Sub
    Private Sub txtEAN_LostFocus(sender As Object, e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub
    Private Sub nudKolicina_LostFocus(sender As Object, e As System.EventArgs) Handles nudKolicina.LostFocus
    End Sub
    Private Sub nudMin_LostFocus(sender As Object, e As System.EventArgs) Handles nudMin.LostFocus
    End Sub
    Private Sub nudMax_LostFocus(sender As Object, e As System.EventArgs) Handles nudMax.LostFocus
    End Sub
    Private Sub cboGrupaOpcije_LostFocus(sender As Object, e As System.EventArgs) Handles cboGrupaOpcije.LostFocus
        ' Leaving the group box on index 0 fixes Min and Max at 1 and locks them; any other group
        ' unlocks them with their current values.
        If cboGrupaOpcije.SelectedIndex = 0 Then
            nudMin.Value = 1 : nudMax.Value = 1
            nudMin.Enabled = False : nudMax.Enabled = False
        Else
            nudMin.Enabled = True : nudMax.Enabled = True
        End If
    End Sub
#End Region
#Region "FUNCTION"
    ''' <summary>
    ''' With at most four distinct groups in the current menu, any group is accepted. With five or
    ''' more, only an existing group is accepted, e.g. groups 0 to 4 exist: 3 gives True and 5 gives
    ''' False. After an error the message is shown and the function returns its default, False.
    ''' </summary>
    Private Function BrojGrupaOK(TrazenaGrupa As Integer) As Boolean
        Try
            Dim dt As DataTable = SelectResult(" select distinct(Grupa) from  menudesignerpriprema where MT=" & cboMT.SelectedValue & " and Kasa=0 and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & xIdMenu, Nothing, True)
            If dt.Rows.Count > 4 Then
                For i As Int32 = 0 To dt.Rows.Count - 1
                    If dt.Rows(i).Item("Grupa") = TrazenaGrupa Then Return True
                Next
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PREBROJAVANJU GRUPA", "MENU DESIGNER PRIPREAM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub btnSlanje_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub nudMin_GiveFeedback(sender As Object, e As System.Windows.Forms.GiveFeedbackEventArgs) Handles nudMin.GiveFeedback
    End Sub

#End Region
    Private Sub btnNovi_Click(sender As System.Object, e As System.EventArgs) 
    End Sub
    Private Sub PuniVrijediOd(xMT As Long, xKasa As Integer)
        ' The cast and floor chain cuts the picker day to midnight, and rows on or after that day
        ' are listed; a checked cbSve makes 1=1 true and lists every day. Because aktivirano is
        ' part of the DISTINCT, a day whose rows differ in aktivirano is listed once per value.
        dgvVrijediOd.DataSource = SelectResult("select distinct MT,Kasa,VrijediOd,aktivirano from MenuDesignerPriprema where (VrijediOd>=cast(floor(cast(cast('" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' as datetime) as float)) as datetime) or 1=" & IIf(cbSve.Checked, 1, 0) & " ) and MT=" & xMT & " and Kasa=0 order by VrijediOd DESC", Nothing, True)
    End Sub
    Private Sub PuniMenuArtikle(xMT As Long, xKasa As Integer, xVrijediOd As Date)
        ' Grouping gives one row per menu; max() takes the menu name and one main EAN
        ' (glavniean=1), and isnull shows an empty EAN when the menu has none.
        dgvMenuArtikli.DataSource = SelectResult("select MT,Kasa,VrijediOd,IDMenu,max(a.Naziv) NazivArtikla,max(isnull(e.ean,'')) EAN from MenuDesignerPriprema mdp left join Artikli a on mdp.IDMenu=a.ID " & _
                                                 "left join (select * from ean where glavniean=1) e on a.id=e.IDArtikla" & _
                                                 " where MT=" & xMT & " and Kasa=" & xKasa & " and VrijediOd='" & Format(xVrijediOd, "yyyy-MM-dd") & "' group by MT,Kasa,VrijediOd,IDMenu order by mdp.IDMenu ", Nothing, True)
    End Sub
    Private Sub PuniMenuSastojke(xMT As Long, xKasa As Integer, xVrijediOd As Date, xIdMenu As Long)
        ' mdp.* supplies IDArtikla, Kolicina, Grupa, Min and Max, which PostaviStavku reads by
        ' column name, together with the component and menu names.
        dgvMenu.DataSource = SelectResult("select a.Naziv NazivArtikla,mdp.*,am.Naziv NazivMenu from MenuDesignerPriprema mdp left join Artikli a on mdp.IDArtikla=a.ID" & _
                                          " left join Artikli am on mdp.IDMenu=am.ID " & _
                                          " where MT=" & xMT & " and Kasa=" & xKasa & " and VrijediOd='" & Format(xVrijediOd, "yyyy-MM-dd") & "' and IDMenu=" & xIdMenu & " order by mdp.IDArtikla", Nothing, True)
    End Sub
    ''' <summary>
    ''' Copies the selected component row into the editors, so the next Enter in the quantity field
    ''' updates that row instead of inserting a new one.
    ''' </summary>
    Private Sub PostaviStavku()
        Try

            If dgvMenu.RowCount > 0 Then
                xIdArtikla = dgvMenu.SelectedRows(0).Cells("IDArtikla").Value
                lblNazivArtikla.Text = dgvMenu.SelectedRows(0).Cells("NazivArtikla").Value
                nudKolicina.Value = dgvMenu.SelectedRows(0).Cells("Kolicina").Value
                ' The stored Grupa is used directly as the combo index, so group numbers and list
                ' positions must match.
                cboGrupaOpcije.SelectedIndex = dgvMenu.SelectedRows(0).Cells("Grupa").Value
                nudMin.Value = dgvMenu.SelectedRows(0).Cells("Min").Value
                nudMax.Value = dgvMenu.SelectedRows(0).Cells("Max").Value
                ' The first EAN row returned for the article is shown; when the article has no
                ' EAN, the box keeps its previous text.
                Dim dt As DataTable = SelectResult("Select ean from ean where idartikla=" & xIdArtikla, Nothing, True)
                If dt.Rows.Count > 0 Then
                    txtEAN.Text = dt.Rows(0).Item("EAN")
                End If                
                ' ZA OPCIJE MIN JE 1, MAX JE 1
                If cboGrupaOpcije.SelectedIndex = 0 Then
                    nudMin.Value = 1 : nudMax.Value = 1
                    nudMin.Enabled = False : nudMax.Enabled = False
                Else
                    nudMin.Enabled = True : nudMax.Enabled = True
                End If
            Else
                xIdArtikla = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub dgvMenu_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMenu.CellContentClick
    End Sub
    Private Sub dgvMenu_Click(sender As System.Object, e As System.EventArgs) Handles dgvMenu.Click
        ' Focus goes to the quantity field so that Enter saves the loaded row.
        PostaviStavku()
        nudKolicina.Focus()
    End Sub
    ''' <summary>
    ''' Shows the name and EAN of the menu (True) or of the component (False), reading the matching
    ''' id field.
    ''' </summary>
    Private Sub PostaviArtikl(MenuArtikl As Boolean)
        Try
            Dim dt As DataTable
            If MenuArtikl Then
                dt = SelectResult("Select Naziv,Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & xIdMenu, Nothing, True)
            Else
                dt = SelectResult("Select Naziv,Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & xIdArtikla, Nothing, True)
            End If
            ' The not-found message depends on either id being non-zero, not only the one queried;
            ' when both are 0 the empty result clears the fields for the chosen side instead.
            If dt.Rows.Count = 0 And (xIdArtikla <> 0 Or xIdMenu <> 0) Then
                dt = Nothing : Poruka("NEPOSTOJEĆI ARTIKL !") : Exit Sub
            ElseIf dt.Rows.Count <> 0 Then
                If MenuArtikl Then
                    lblNazivArtiklaMenu.Text = dt.Rows(0).Item("Naziv")
                    ' A component without an EAN gives a null from the left join, and "" & turns
                    ' it into an empty string.
                    txtEANMenu.Text = "" & dt.Rows(0).Item("Ean")
                Else
                    lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")
                    txtEAN.Text = "" & dt.Rows(0).Item("Ean")
                End If
            Else
                If MenuArtikl Then
                    lblNazivArtiklaMenu.Text = "" : txtEANMenu.Text = ""
                Else
                    lblNazivArtikla.Text = "" : txtEAN.Text = ""
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Greška kod postavljanja artikla.", "Menu designer", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub btnKopirajDan_Click(sender As System.Object, e As System.EventArgs) Handles btnKopirajDan.Click
        Dim sql As String = "" : Dim cmd As SqlCommand = New SqlCommand("", myConnection)
        ' The dialog returns the target cost centre and day in row 0; Nothing ends the copy.
        Dim dt As DataTable = frm_kopiranje_menu_priprema.find_mt_datum
        If IsNothing(dt) Then
            Exit Sub
        ElseIf dt.Rows(0).Item("mt") = cboMT.SelectedValue And CDate(dt.Rows(0).Item("VrijediOd")).Date = dtpVrijediOd.Value.Date Then
            XtraMessageBox.Show("Ne možete kopirati menu na isti dan i isto mjesto troška !", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf dt.Rows(0).Item("VrijediOd") < Date.Now Then
            XtraMessageBox.Show("Ne možete kporati menu ako je datum već prošao !", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        poruka_radim(False, "Pričekajte...", "Kopiranje menua")

        Try
            ' One row per menu of the picker day, with its name for the overwrite prompt.
            Dim dtMenu As DataTable = SelectResult("Select idMenu, Artikli.Naziv from MenuDesignerPriprema left join Artikli on Idmenu=Artikli.id where MT=" & cboMT.SelectedValue & " and Kasa=0 " & _
                                                   "and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' group by idmenu, naziv", Nothing, True)
            For i As Int32 = 0 To dtMenu.Rows.Count - 1
                Dim dtO As DataTable = SelectResult("SELECT count(*) uk from  MenuDesignerPriprema where MT=" & dt.Rows(0).Item("mt") & " and Kasa=0 " & _
                                                   "and VrijediOd='" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "' and IDMenu=" & dtMenu.Rows(i).Item("idMenu"), Nothing, True)
                ' For each menu already on the target, Yes deletes the target rows and copies
                ' fresh ones, while No leaves that menu untouched and moves on to the next.
                If dtO.Rows(0).Item("uk") > 0 Then
                    If XtraMessageBox.Show("Menu " & dtMenu.Rows(i).Item("Naziv").ToString.ToUpper & " već postoji na odabranom mjestu troška i odabranom datumu" & vbLf & _
                                           "Želite li zamijeniti postojeće podatke ?", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        sql = "delete from MenuDesignerPriprema where MT=" & dt.Rows(0).Item("mt") & " and Kasa=0 " & _
                                               "and VrijediOd='" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "' and IDMenu=" & dtMenu.Rows(i).Item("idMenu")
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()

                        ' INSERT ... SELECT copies every component row with its quantity, group,
                        ' group name and limits, writing the target cost centre and day with Kasa
                        ' 0.
                        sql = "INSERT INTO MenuDesignerPriprema (MT,Kasa,VrijediOd,IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max) " & _
                        "SELECT " & dt.Rows(0).Item("mt") & ",0,'" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "',IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max " & _
                        "From MenuDesignerPriprema where MT=" & cboMT.SelectedValue & " and Kasa=0 " & _
                        "and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & dtMenu.Rows(i).Item("idMenu")
                        cmd.CommandText = sql
                        cmd.ExecuteNonQuery()
                    End If
                Else
                    sql = "INSERT INTO MenuDesignerPriprema (MT,Kasa,VrijediOd,IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max) " & _
                        "SELECT " & dt.Rows(0).Item("mt") & ",0,'" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "',IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max " & _
                        "From MenuDesignerPriprema where MT=" & cboMT.SelectedValue & " and Kasa=0 " & _
                        "and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & dtMenu.Rows(i).Item("idMenu")
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            Next

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        poruka_radim(True, "", "")
        ' The date list is refilled so a newly filled target day can appear.
        PuniVrijediOd(cboMT.SelectedValue, 0)
    End Sub

    ''' <summary>
    ''' Same checks and copy as the day copy, but only for the menu selected in the menu grid; with
    ''' no selected row, reading SelectedRows(0) fails inside Try and the error text is shown.
    ''' </summary>
    Private Sub btnKopirajArtikl_Click(sender As System.Object, e As System.EventArgs) Handles btnKopirajArtikl.Click
        Dim sql As String = "" : Dim cmd As SqlCommand = New SqlCommand("", myConnection)
        Dim dt As DataTable = frm_kopiranje_menu_priprema.find_mt_datum
        If IsNothing(dt) Then
            Exit Sub
        ElseIf dt.Rows(0).Item("mt") = cboMT.SelectedValue And CDate(dt.Rows(0).Item("VrijediOd")).Date = dtpVrijediOd.Value.Date Then
            XtraMessageBox.Show("Ne možete kopirati menu na isti dan i isto mjesto troška !", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf dt.Rows(0).Item("VrijediOd") < Date.Now Then
            XtraMessageBox.Show("Ne možete kopirati menu ako je datum već prošao !", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        poruka_radim(False, "Pričekajte...", "Kopiranje menua")
        Try

            Dim dtO As DataTable = SelectResult("SELECT count(*) uk from  MenuDesignerPriprema where MT=" & dt.Rows(0).Item("mt") & " and Kasa=0 " & _
                                               "and VrijediOd='" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "' and IDMenu=" & dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value, Nothing, True)
            If dtO.Rows(0).Item("uk") > 0 Then
                If XtraMessageBox.Show("Menu već postoji na odabranom mjestu troška i odabranom datumu" & vbLf & _
                                       "Želite li zamijeniti postojeće podatke ?", ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    sql = "delete from MenuDesignerPriprema where MT=" & dt.Rows(0).Item("mt") & " and Kasa=0 " & _
                                           "and VrijediOd='" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "' and IDMenu=" & dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()

                    sql = "INSERT INTO MenuDesignerPriprema (MT,Kasa,VrijediOd,IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max) " & _
                    "SELECT " & dt.Rows(0).Item("mt") & ",0,'" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "',IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max " & _
                    "From MenuDesignerPriprema where MT=" & cboMT.SelectedValue & " and Kasa=0 " & _
                    "and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            Else
                sql = "INSERT INTO MenuDesignerPriprema (MT,Kasa,VrijediOd,IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max) " & _
                        "SELECT " & dt.Rows(0).Item("mt") & ",0,'" & Format(dt.Rows(0).Item("vrijediOd"), "yyyy-MM-dd") & "',IDMenu, IDArtikla, Kolicina, Grupa, NazivGrupe,Min,Max " & _
                        "From MenuDesignerPriprema where MT=" & cboMT.SelectedValue & " and Kasa=0 " & _
                        "and VrijediOd='" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "' and IDMenu=" & dgvMenuArtikli.SelectedRows(0).Cells("cIDMenu").Value
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If


        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4592, "MENU DESIGNER"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        poruka_radim(True, "", "")
        PuniVrijediOd(cboMT.SelectedValue, 0)
    End Sub
End Class
