''' <summary>
''' Lets the user pick a cost centre and one of its stocktake preparations, shows that preparation's
''' header and status, and prints its item list as a Crystal report. The cost centre list fills on
''' load. Committing a cost centre, or focusing it after the warehouse-type label changed, reloads
''' the preparation list. That reload then refreshes the header fields through PostaviInventuru. The
''' print button reads the chosen preparation ID and the header controls, so it relies on that
''' refresh having run.
''' </summary>
Public Class frmInventuraPopis
    Private Sub frmInventuraPopis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The saved default cost centre is read through Val, so a missing or non-numeric setting
        ' becomes 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboMT.Select()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' cboPriprema.Tag holds the warehouse type the list was last built for. The list reloads
        ' when it was never filled or when lblVrstaSkladista now shows a different type. Since
        ' Load calls cboMT.Select(), this focus event can perform the first fill.
        If cboPriprema.DataSource Is Nothing OrElse cboPriprema.Tag <> lblVrstaSkladista.Text Then cboMT_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        Try
            ' Only a numeric SelectedValue proceeds, so nothing reloads while the combo has no
            ' usable value.
            If IsNumeric(cboMT.SelectedValue) Then

                cboPriprema.Text = Nothing
                ' Only headers with VrstaInventure = 1 for this cost centre and warehouse type are
                ' listed, newest ID first. Apostrophes in the label are doubled so the text stays
                ' inside the SQL string literal.
                cboPriprema.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE MT=" & cboMT.SelectedValue & " and VrstaSkladista = '" & Replace(lblVrstaSkladista.Text, "'", "''") & "' and VrstaInventure = 1  ORDER BY ID DESC")
                cboPriprema.DisplayMember = "Datum"
                cboPriprema.ValueMember = "ID"
                ' This is compared in cboMT_GotFocus to detect a changed warehouse type.
                cboPriprema.Tag = lblVrstaSkladista.Text

                ' This refreshes the header for whichever preparation the new list selected.
                PostaviInventuru()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the InventuraG row for the selected preparation into the date, year, number and note
    ''' controls and sets the status label.
    ''' </summary>
    Sub PostaviInventuru()
        Try
            'SAMO AKO IMA VRIJEDNOST
            If Not IsNumeric(cboPriprema.SelectedValue) Then Exit Sub
            Dim dt As New DataTable


            'popunjavanje zaglavlja
            dt = SelectResult("Select * from InventuraG where ID=" & cboPriprema.SelectedValue)
            If dt.Rows.Count > 0 Then

                ' A year outside nudGodina's 2007–2020 range throws here. The
                ' empty Catch then leaves the remaining fields and status from the previous count.
                If Not IsDBNull(dt.Rows(0)("Datum")) Then dtpDatum.Value = dt.Rows(0)("Datum")
                If Not IsDBNull(dt.Rows(0)("Godina")) Then nudGodina.Value = dt.Rows(0)("Godina")
                If Not IsDBNull(dt.Rows(0)("BrInventure")) Then nudBroj.Value = dt.Rows(0)("BrInventure")
                ' Concatenating with "" turns a DBNull note into an empty string.
                txtNapomena.Text = "" & dt.Rows(0)("Napomena")


                ' Storno is checked only for a closed document. Zakljuceno = True with Storno =
                ' False shows the closed text, and a null Zakljuceno shows not closed.
                If Not IsDBNull(dt.Rows(0)("Zakljuceno")) AndAlso dt.Rows(0)("Zakljuceno") = True Then

                    If Not IsDBNull(dt.Rows(0)("Storno")) AndAlso dt.Rows(0)("Storno") = True Then
                        lblStatusDok.Text = "" & ml_string(3336, "DOKUMENT STORNIRAN !") & ""
                    Else
                        lblStatusDok.Text = "" & ml_string(3337, "DOKUMENT ZAKLJUČEN !") & ""
                    End If
                Else
                    lblStatusDok.Text = "" & ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !") & ""
                End If
                lblStatusDok.Visible = True
            Else
                ' With no matching header row, the status label is hidden and cleared.
                lblStatusDok.Visible = False
                lblStatusDok.Text = ""
            End If


            dt = Nothing

        Catch ex As Exception

        End Try
    End Sub

    
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            poruka_radim(False)
            ' DoEvents lets pending UI messages be processed before the query blocks the thread.
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Try

            Dim SortString As String
            ' The sort is alphabetical, by department then name, or by the Hrana column then name
            ' when neither of the first two options is checked.
            If rbSortAbeceda.Checked Then
                SortString = " ORDER BY Naziv"
            ElseIf rbSordOdjeli.Checked Then
                SortString = " ORDER BY Odjel, Naziv"
            Else
                SortString = " ORDER by Hrana, Naziv"
            End If

            Dim dt As New DataTable
            ' When Sifra is not empty, the code is appended to the name, e.g. Naziv "Milk" with
            ' Sifra "12" gives "Milk( 12 )". Iznos is KolicinaPoslije × NC, e.g. 3 × 2.50 = 7.50.
            ' The inner join leaves out items with no Artikli row.
            dt = SelectResult(" SELECT InventuraS.BrStavke, InventuraS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                            " InventuraS.KolicinaPoslije, InventuraS.PDVStopa,  InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " & _
                            " InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos,  InventuraS.NC, InventuraS.UnesenaKolicina,  InventuraS.UnesenaCijena, InventuraS.UdioJMJ,  InventuraS.PDVID  FROM Artikli INNER JOIN " & _
                            " InventuraS ON Artikli.ID = InventuraS.IDArtikla  WHERE InventuraS.ID = " & cboPriprema.SelectedValue & " " & SortString)

            
            Dim rpt As New rptInventuraPopis
            ' The data source is bound before the parameters are set.
            rpt.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Label parameters come from ml_string, and the text given with each call is used as
            ' the fallback.
            rpt.SetParameterValue("mMT", "" & ml_string(55, "Mjesto troška:") & "")
            rpt.SetParameterValue("mDatumPripreme", "" & ml_string(6386, "Datum pripreme:") & "")
            rpt.SetParameterValue("mBrojInventure", "" & ml_string(6385, "Broj inventure:") & "")
            rpt.SetParameterValue("mRB", "" & ml_string(57, "RB") & "")
            rpt.SetParameterValue("mNaziv", "" & ml_string(61, "Naziv") & "")
            rpt.SetParameterValue("mKolicinaPrije", "" & ml_string(6387, "Količina prije") & "")
            rpt.SetParameterValue("mKolicina", "" & ml_string(446, "Količina") & "")
            rpt.SetParameterValue("VrstaDokumenta", "" & ml_string(4048, "INVENTURNA LISTA") & "")
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", "" & ml_string(89, "Telefon:") & "")
            rpt.SetParameterValue("mFax", "" & ml_string(23, "Fax:") & "")
            rpt.SetParameterValue("mZiro", "" & ml_string(1298, "Žiro račun:") & "")
            rpt.SetParameterValue("mMB", "OIB:")
            ' This builds a footer line from the application's major.minor.build version, the
            ' machine name, the user name and the print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("MT", cboMT.Text)

            rpt.SetParameterValue("DatumPripreme", dtpDatum.Value)
            ' The number and year appear as e.g. "5 / 2019".
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)

            rpt.SetParameterValue("Napomena", txtNapomena.Text)

            ' With the setting "1", the prior-quantity header and detail fields get width 1080.
            ' Otherwise width 0 hides that column.
            If GetSetting("Bratenex", "OM", "ZalihaInvLista", "0") = "1" Then
                rpt.Section2.ReportObjects("txtKolicinaPrije").Width = 1080
                rpt.Section3.ReportObjects("KolicinaPrije").Width = 1080
            Else
                rpt.Section2.ReportObjects("txtKolicinaPrije").Width = 0
                rpt.Section3.ReportObjects("KolicinaPrije").Width = 0
            End If

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' On any failure, poruka_radim(True) is the only step taken.
            poruka_radim(True)
        End Try


    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is shared, so this affects every DevExpress editor in the application,
        ' not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
