' Shows sales turnover per product group for a date range, filtered by cost centres (MT) and
' departments (Odjeli). Load fills both combo boxes and sets the dates to the current month. The
' combo handlers store the chosen IDs as a comma-separated string in the Tag of gb_odabir or
' lbl_odjeli, and show the matching names in its Text. Prikazi passes those tags and the checkbox
' options to the promet_po_grupama procedure and binds the result to the grid. Ispis feeds that
' grid data into one of two Crystal reports.
Imports System.Data.SqlClient

Public Class frm_pregled_prodaje_po_grupama
    ''' <summary>
    ''' Stays False until Shown fires, so the selection handlers do nothing while Load binds the
    ''' combo boxes.
    ''' </summary>
    Dim load_completed As Boolean = False
    ''' <summary>
    ''' Holds the "po artiklima" checkbox state from the last successful grid fill, so printing
    ''' picks the layout that matches the fetched data even if the box was changed later.
    ''' </summary>
    Dim prikaz_po_artiklima As Boolean = False
    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' Names are looked up again from the tags before the query, so the captions on screen
            ' and in print match the IDs sent.
            lbl_odjeli.Text = prikazi_nazive_odjela().ToString()
            gb_odabir.Text = prikazi_nazive_mt().ToString
            Dim parameters(7) As SqlParameter
            parameters(0) = New SqlParameter("@mt", SqlDbType.VarChar)
            parameters(0).Value = gb_odabir.Tag

            parameters(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
            ' The start date is cut to midnight and the end date pushed to 23:59:59, so the whole
            ' last day is included whatever time the picker holds.
            parameters(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

            parameters(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
            parameters(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            parameters(3) = New SqlParameter("@kasa", SqlDbType.Int)
            ' Cash register and bar are fixed at -1; the form offers no filter for them.
            parameters(3).Value = -1
            parameters(4) = New SqlParameter("@sank", SqlDbType.Int)
            parameters(4).Value = -1

            parameters(5) = New SqlParameter("@bez_repke", SqlDbType.Int)
            ' The checkboxes are passed as integer flags, 1 when checked and 0 otherwise.
            parameters(5).Value = IIf(chk_bez_repke.Checked = True, 1, 0)

            parameters(6) = New SqlParameter("@odjeli", SqlDbType.VarChar)
            parameters(6).Value = lbl_odjeli.Tag
            parameters(7) = New SqlParameter("@po_artiklima", SqlDbType.Int)
            parameters(7).Value = IIf(chk_po_artiklima.Checked = True, 1, 0)

            dg.DataSource = SelectFromSP("promet_po_grupama", parameters, Nothing)
            ' Set only after the fill succeeds; if the procedure throws, the flag keeps its
            ' earlier value.
            prikaz_po_artiklima = chk_po_artiklima.Checked

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frm_pregled_prodaje_po_grupama_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim Tabela As DataTable
        ' UNION adds the pseudo-rows -1 (all) and 0 (groups) once each. Ordering by MT puts them
        ' ahead of the real cost centres. The pseudo-rows are selected from MT, so they appear
        ' only if MT has rows.
        Tabela = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = Tabela
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day, e.g. 29 for February in a leap year. The appended "
        ' 23:59:59" string is converted back to a Date.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

        ' Built the same way as the MT list: -1 means all departments and 0 opens a group lookup.
        cboOdjeli.DataSource = modSmartOffice.SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli UNION SELECT 0 as ID, 'GRUPE ODJELA' as Naziv from Odjeli order by ID", Nothing, True)

        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        ' An empty Odjeli table also drops the two pseudo-rows, so the list is empty and the combo
        ' is disabled.
        If cboOdjeli.Items.Count > 0 Then
            ' The handler returns early during Load, so this choice does not set lbl_odjeli.Tag.
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3446, "Unesite odjele!"), MLString.ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged
        If Not load_completed Then Exit Sub
        Try
            ' -1 stores the literal "-1". 0 stores whatever the lookup dialog returns. Any other
            ' value stores that single ID.
            If cboOdjeli.SelectedValue = -1 Then
                lbl_odjeli.Tag = "-1"
            ElseIf cboOdjeli.SelectedValue = 0 Then
                lbl_odjeli.Tag = frmFindOdjeli.FindOdjeli()
            Else
                lbl_odjeli.Tag = cboOdjeli.SelectedValue
            End If
            lbl_odjeli.Text = prikazi_nazive_odjela().ToString()

        Catch ex As Exception

        End Try
    End Sub
    Private Function prikazi_nazive_odjela() As String
        Dim result As String = ""
        ' The "all" marker is answered without a database query.
        If lbl_odjeli.Tag = "-1" Then
            Return "SVI ODJELI"
        End If

        ' Keeps only the trimmed parts that parse as Long, e.g. a tag "3, x,7" becomes "3,7".
        Dim ids As String = String.Join(",", CStr(lbl_odjeli.Tag).Split(","c).Where(Function(s) Long.TryParse(s.Trim(), Nothing)).Select(Function(s) s.Trim()))
        Dim tblNaziv As DataTable = SelectResult("select Naziv from Odjeli where id in (" & ids & ")", Nothing, True)
        ' Names are joined with ", " and get no trailing separator.
        For i As Integer = 0 To tblNaziv.Rows.Count - 1
            result += tblNaziv.Rows(i).Item("naziv")
            If i < tblNaziv.Rows.Count - 1 Then
                result += ", "
            End If
        Next

        Return result.ToString
    End Function
    Private Function prikazi_nazive_mt() As String
        Dim result As String = ""
        If gb_odabir.Tag = "-1" Then
            Return "SVA MJESTA TROŠKA"
        End If

        ' Filters the MT tag the same way as the department tag.
        Dim ids As String = String.Join(",", CStr(gb_odabir.Tag).Split(","c).Where(Function(s) Long.TryParse(s.Trim(), Nothing)).Select(Function(s) s.Trim()))
        Dim tblNaziv As DataTable = SelectResult("select NazivMT from MT where MT in (" & ids & ")", Nothing, True)
        For i As Integer = 0 To tblNaziv.Rows.Count - 1
            result += tblNaziv.Rows(i).Item("nazivMT")
            If i < tblNaziv.Rows.Count - 1 Then
                result += ", "
            End If
        Next

        Return result.ToString
    End Function
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Replaces the active DevExpress localizer for the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()


    End Sub

    Private Sub chk_po_artiklima_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_po_artiklima.CheckedChanged
        If Not load_completed Then Exit Sub

        Try
            ' Toggles the item-name column right away; if the grid has no such column, the error
            ' is ignored.
            dg.Columns("naziv").Visible = chk_po_artiklima.Checked
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frm_pregled_prodaje_po_grupama_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Shown fires after Load, so from here on combo changes update the tags.
        load_completed = True
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        If Not load_completed Then Exit Sub
        Try
            If cboMT.SelectedValue = -1 Then
                gb_odabir.Tag = "-1"
            ElseIf cboMT.SelectedValue = 0 Then
                ' 0 opens the cost-centre lookup, and its result becomes the tag.
                gb_odabir.Tag = frmFindMT.FindMT(999, 0)
            Else
                gb_odabir.Tag = cboMT.SelectedValue
            End If
            gb_odabir.Text = prikazi_nazive_mt().ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim is called with False before the report is built, and with True if
            ' building fails.
            poruka_radim(False, "", "")

        Catch ex As System.Exception

        End Try
        Try


            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportClass
            rpt = Nothing

            ' The report layout follows the checkbox as it was when the grid was last filled.
            If prikaz_po_artiklima Then

                rpt = New rpt_pregled_po_grupama
            Else
                rpt = New rpt_pregled_po_grupama_bez_artikala

            End If
            ' The report is bound to the grid's current data, so it prints what was last fetched.
            rpt.SetDataSource(dg.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mOdjel", "Odjel(grupa):")
            rpt.SetParameterValue("NaslovDokumenta", "PREGLED PROMETA GRUPAMA PROIZVODA")
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            ' The printed filter captions are the names already shown on the form.
            rpt.SetParameterValue("MT", gb_odabir.Text)
            rpt.SetParameterValue("Odjel", lbl_odjeli.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The footer combines the major.minor.build version, machine name, user name and the
            ' current timestamp.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now(), "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            ' The viewer opens non-modally and maximised.
            frmCR.Show()


        Catch ex As System.Exception
            poruka_radim(True, "", "")
        End Try


    End Sub
End Class
