' Prints recipe normatives for the departments ticked in the grid, filtered by cost place (cboMT)
' and by the radio and check options. Load binds the department grid and cboMT, whose list gets an
' extra row with MT -1 for all cost places; each cboMT value change and the Shown event reload
' cboKasa for that MT. The "Odabir" cell of each grid row is the selection flag: the two buttons
' and grid clicks set it, and Ispisi reads it. Ispisi runs one query per ticked department and
' merges the results into one table. It then passes that table and the header parameters to
' rptIspisNormativa, which frmCR displays.
Imports SmartOffice
Imports DevExpress.XtraEditors

Public Class frmPregledNormativa

    Private Sub PrikazOdjela()
        Try
            Dim dtOdjeli As DataTable = Nothing
            ' Every department is listed, active or not, sorted by name; the ID column is later
            ' read per row by Ispisi as the department filter.
            dtOdjeli = modSmartOffice.SelectResult("Select ID,Naziv,StraniNaziv,Aktivan from Odjeli order by Naziv", Nothing, True)
            dgv.DataSource = dtOdjeli
        Catch ex As Exception
            ' On failure the grid stays unbound, so the print and tick buttons exit early on zero
            ' rows.
            XtraMessageBox.Show(MLString.ml_string(5034, "GREŠKA PRI PRIKAZU ODJELA!") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5035, "PREGLED NORMATIVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmPregledNormativa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'prikaz odjela
        PrikazOdjela()
        'prikaz mjesta troška
        cboMT.DataSource = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1" & " UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' The source holds a row with MT -1 from the UNION, which "order by MT" sorts ahead of any
        ' MT above -1. Ispisi treats -1 as meaning every cost place.
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Assigning DataSource and this value can raise SelectedValueChanged, so cboKasa is
        ' reloaded from here as well as from Shown.
        cboMT.SelectedValue = -1L
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnOznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOznaciSve.Click
        ' With zero rows the For loop would not run anyway (0 To -1); the early exit only skips it
        ' explicitly.
        If dgv.RowCount = 0 Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To dgv.RowCount - 1
            dgv.Item("Odabir", i).Value = True
        Next
    End Sub

    Private Sub btnOdznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdznaciSve.Click
        If dgv.RowCount = 0 Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To dgv.RowCount - 1
            dgv.Item("Odabir", i).Value = False
        Next
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' With rows present but none ticked, Ispisi still runs and shows a report with no data
        ' rows.
        If dgv.RowCount = 0 Then Exit Sub
        Ispisi()
    End Sub

    Private Sub Ispisi()
        Try
            ' poruka_radim is called with False before the work and with True in the error path.
            ' DoEvents lets pending UI messages run before the query loop blocks the thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        ' Applies only when rbAktivniNormativi is checked: items must have an active cjenik row,
        ' further limited to the chosen MT unless it is -1. For MT 3 this yields "and ng.idartikla
        ' in (select idartikla from cjenik where aktivan=1 and  mt=3)".
        Dim sWHERE As String = IIf(rbAktivniNormativi.Checked, "and ng.idartikla in (select idartikla from cjenik where aktivan=1" & IIf(cboMT.SelectedValue = -1, "", " and  mt=" & cboMT.SelectedValue) & ")", "")
        Try
            Dim dtNormativ As New DataTable
            Dim Sql As String = ""
            ' The report is fed this table, so its column names and types set what the report
            ' receives.
            Dim ID As New DataColumn("IDOdjela", GetType(Int64))
            Dim Naziv As New DataColumn("NazivOdjela", GetType(String))
            Dim IDArtikla As New DataColumn("IDArtikla", GetType(Int64))
            Dim IDSastojka As New DataColumn("IDSastojka", GetType(Int64))
            Dim NazivArtikla As New DataColumn("NazivArtikla", GetType(String))
            Dim NazivSastojka As New DataColumn("NazivSastojka", GetType(String))
            Dim Neto As New DataColumn("Neto", GetType(Decimal))
            Dim Bruto As New DataColumn("Bruto", GetType(Decimal))
            Dim Opis As New DataColumn("Opis", GetType(String))
            Dim JMJNaziv As New DataColumn("JMJNaziv", GetType(String))

            dtNormativ.Columns.Add(ID)
            dtNormativ.Columns.Add(Naziv)
            dtNormativ.Columns.Add(IDArtikla)
            dtNormativ.Columns.Add(IDSastojka)
            dtNormativ.Columns.Add(NazivArtikla)
            dtNormativ.Columns.Add(NazivSastojka)
            dtNormativ.Columns.Add(Neto)
            dtNormativ.Columns.Add(Bruto)
            dtNormativ.Columns.Add(Opis)
            dtNormativ.Columns.Add(JMJNaziv)

            Dim i, j As Integer
            Dim SqlOdjel As String = ""
            For i = 0 To dgv.RowCount - 1
                ' Only ticked department rows contribute; rows are appended in the grid's order,
                ' one query per department.
                If dgv.Item("Odabir", i).Value = True Then
                    ' With MT -1, a single query takes only normatives stored under mt=-1. The
                    ' vrsta is 'U' when rbProdajni is checked, else 'P'. The activity clause
                    ' becomes "(a.Aktivan=1 or 1=0)" with active-only checked, requiring active
                    ' items. Otherwise it becomes "(a.Aktivan=0 or 0=0)", which is always true.
                    If cboMT.SelectedValue = -1 Then
                        SqlOdjel = "select ng.idartikla ArtID,ns.idsastojka SastID,a.Naziv NazivArtikla,s.Naziv NazivSastojka,ns.NormativNeto,ns.NormativBruto,j.NazivJMJ JMJNaziv,a.OpisJela Opis,o.Naziv NazivOdjela from NormS ns  inner join NormG ng on ns.idNorm=ng.idNorm inner join Artikli a on ng.idartikla=a.ID left join Artikli s on ns.idsastojka=s.ID left join JMJ j on s.JMJ=j.IDJMJ left join Odjeli o on a.Odjel=o.ID " & _
                        "where ng.mt=" & cboMT.SelectedValue & " and ng.vrsta='" & IIf(rbProdajni.Checked = True, "U", "P") & "' and a.Odjel=" & dgv.Item("ID", i).Value & " and (a.Aktivan=" & IIf(rbAktivniNormativi.Checked = True, 1, 0) & " or " & IIf(rbAktivniNormativi.Checked = True, 1, 0) & "=0) " & sWHERE & " order by a.ID"
                    Else
                        ' For a specific MT, the UNION ALL returns that MT's normatives plus mt=-1
                        ' normatives for items with no NormG row under that MT. For MT 3: an item
                        ' defined for 3 and -1 shows only its MT 3 lines, while an item defined
                        ' only for -1 shows its -1 lines. The ORDER BY in the first branch is
                        ' omitted here.
                        SqlOdjel = "select ng.idartikla ArtID,ns.idsastojka SastID,a.Naziv NazivArtikla,s.Naziv NazivSastojka,ns.NormativNeto,ns.NormativBruto,j.NazivJMJ JMJNaziv,a.OpisJela Opis,o.Naziv NazivOdjela from NormS ns  inner join NormG ng on ns.idNorm=ng.idNorm inner join Artikli a on ng.idartikla=a.ID left join Artikli s on ns.idsastojka=s.ID left join JMJ j on s.JMJ=j.IDJMJ left join Odjeli o on a.Odjel=o.ID " & _
                        "where ng.mt=" & cboMT.SelectedValue & " and ng.vrsta='" & IIf(rbProdajni.Checked = True, "U", "P") & "' and a.Odjel=" & dgv.Item("ID", i).Value & " and (a.Aktivan=" & IIf(rbAktivniNormativi.Checked = True, 1, 0) & " or " & IIf(rbAktivniNormativi.Checked = True, 1, 0) & "=0) " & sWHERE & " UNION ALL " & _
                        "select ng.idartikla ArtID,ns.idsastojka SastID,a.Naziv NazivArtikla,s.Naziv NazivSastojka,ns.NormativNeto,ns.NormativBruto,j.NazivJMJ JMJNaziv,a.OpisJela Opis,o.Naziv NazivOdjela " & _
                        "from NormS ns  " & _
                        "inner join NormG ng on ns.idNorm=ng.idNorm " & _
                        "inner join Artikli a on ng.idartikla=a.ID " & _
                        "left join Artikli s on ns.idsastojka=s.ID " & _
                        "left join JMJ j on s.JMJ=j.IDJMJ " & _
                        "left join Odjeli o on a.Odjel=o.ID " & _
                        "where ng.mt=-1 and ng.vrsta='" & IIf(rbProdajni.Checked = True, "U", "P") & "' and a.Odjel=" & dgv.Item("ID", i).Value & " and (a.Aktivan=" & IIf(rbAktivniNormativi.Checked = True, 1, 0) & " or " & IIf(rbAktivniNormativi.Checked = True, 1, 0) & "=0) " & " and ng.idartikla not in (select NormG.idartikla from NormG where NormG.mt=" & cboMT.SelectedValue & ") " & sWHERE
                    End If

                    Dim dtResult As DataTable = modSmartOffice.SelectResult(SqlOdjel, Nothing, True)
                    For j = 0 To dtResult.Rows.Count - 1
                        Dim dtRow As DataRow = dtNormativ.NewRow
                        ' The department ID comes from the grid, while its name comes from the
                        ' query's left join and may be null.
                        dtRow("IDOdjela") = dgv.Item("ID", i).Value
                        dtRow("NazivOdjela") = dtResult.Rows(j).Item("NazivOdjela")
                        dtRow("IDArtikla") = dtResult.Rows(j).Item("ArtID")
                        dtRow("IDSastojka") = dtResult.Rows(j).Item("SastID")
                        dtRow("NazivArtikla") = dtResult.Rows(j).Item("NazivArtikla")
                        dtRow("NazivSastojka") = dtResult.Rows(j).Item("NazivSastojka")
                        dtRow("Neto") = dtResult.Rows(j).Item("NormativNeto")
                        dtRow("Bruto") = dtResult.Rows(j).Item("NormativBruto")
                        ' Unless chkIspisujOpisJela is ticked, the description is blanked per row
                        ' rather than dropped from the schema.
                        If chkIspisujOpisJela.Checked = True Then
                            dtRow("Opis") = dtResult.Rows(j).Item("Opis")
                        Else
                            dtRow("Opis") = ""
                        End If
                        dtRow("JMJNaziv") = dtResult.Rows(j).Item("JMJNaziv")
                        dtNormativ.Rows.Add(dtRow)
                    Next j
                End If
            Next i

            Dim rptNormativ As New rptIspisNormativa
            rptNormativ.SetDataSource(dtNormativ)
            rptNormativ.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rptNormativ.SetParameterValue("mNaplatnoMjesto", MLString.ml_string(6401, "Naplatno mjesto - kasa:"))
            rptNormativ.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rptNormativ.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
            rptNormativ.SetParameterValue("mNeto", MLString.ml_string(1650, "Neto"))
            rptNormativ.SetParameterValue("mBruto", MLString.ml_string(1651, "Bruto"))
            'vracanje parametara ovog izvjestaja
            rptNormativ.SetParameterValue("NaslovDokumenta", MLString.ml_string(4680, "NORMATIVI"))
            rptNormativ.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptNormativ.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptNormativ.SetParameterValue("Tel", mTelefon)
            rptNormativ.SetParameterValue("Fax", mFax)
            rptNormativ.SetParameterValue("Ziro", mZiro)
            rptNormativ.SetParameterValue("MB", mOIB)
            rptNormativ.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rptNormativ.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rptNormativ.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rptNormativ.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            ' cboKasa is used only in this header; none of the queries filter on it. With
            ' rbSviNormativi checked, the header shows the all-places text and an empty kasa.
            If rbSviNormativi.Checked = True Then
                rptNormativ.SetParameterValue("MT", MLString.ml_string(2458, "SVA MJESTA TROŠKA"))
                rptNormativ.SetParameterValue("Kasa", "")
            Else
                rptNormativ.SetParameterValue("MT", cboMT.Text)
                rptNormativ.SetParameterValue("Kasa", cboKasa.Text)
            End If
            ' The footer combines the application's major.minor.build version, machine name, user
            ' name and the current time formatted dd.MM.yyyy HH:mm:ss.
            rptNormativ.SetParameterValue("rptInfo", MLString.ml_string(3339, " JaltaNix Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now(), "dd.MM.yyyy HH:mm:ss"))
            ' The report opens in frmCR maximized; this form stays open.
            frmCR.CrystalReportViewer1.ReportSource = rptNormativ
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' Any failure in query building, data access or report setup lands here, and no report
            ' is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5035, "PREGLED NORMATIVA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub rbAktivniNormativi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAktivniNormativi.CheckedChanged
        ' Only re-enables the combos; the previously forced MT -1 stays selected until the user
        ' changes it.
        If rbAktivniNormativi.Checked = True Then
            cboMT.Enabled = True
            cboKasa.Enabled = True
        End If
    End Sub

    Private Sub rbSviNormativi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSviNormativi.CheckedChanged
        If rbSviNormativi.Checked = True Then
            ' Forcing -1 makes Ispisi take the single-query mt=-1 path and raises cboMT's value
            ' change, which reloads cboKasa before it is disabled.
            cboMT.SelectedValue = -1L
            cboMT.Enabled = False
            cboKasa.Enabled = False
        End If
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' Load assigns DataSource before ValueMember, so SelectedValue can briefly be a
            ' DataRowView. The concatenation then fails, and the empty Catch ignores it. MT -1
            ' lists any Brivovik rows stored under -1.
            cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPregledNormativa_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Repeats the cboMT reload once the form is visible, so cboKasa matches the MT finally
            ' selected during Load.
            cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        Try
            If dgv.RowCount > 0 Then
                ' Toggles the tick on the first selected row. When no row is selected,
                ' SelectedRows(0) throws and the empty Catch ignores the click.
                If dgv.SelectedRows(0).Cells.Item("Odabir").Value = True Then
                    dgv.SelectedRows(0).Cells.Item("Odabir").Value = False
                Else
                    dgv.SelectedRows(0).Cells.Item("Odabir").Value = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' Clearing selection after each bind leaves no row selected at first, so a click toggles
        ' only a row the user has selected.
        dgv.ClearSelection()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
    End Sub

    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
    End Sub

    Public Sub New()
        InitializeComponent()

        ' Runs after InitializeComponent so the colour applies to the created form.
        ' Localizer.Active is global to the DevExpress editors, so MsgBoxLocalizer affects every
        ' XtraMessageBox in the process, not just this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
