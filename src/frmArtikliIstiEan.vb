''' <summary>
''' Finds EAN codes that are assigned to more than one article ID and lists each such match as a
''' pair of aligned rows across two grids. On each scan the Pokreni handler reads every EAN row and
''' queries for another article with the same code. When it finds one, it adds the current article
''' to the left table and the first other article to the right table, with names looked up in
''' Artikli. Row k of dgv therefore pairs with row k of dgv1. Both buttons are disabled during the
''' scan and re-enabled in Finally, even when an error occurs.
''' </summary>
Public Class frmArtikliIstiEan

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPokreni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPokreni.Click
        Try
            Dim dtEan, dtIDArtikla, dtNazivIstiEan, dtNazivIstiIDArtikla As DataTable

            dtNazivIstiEan = New DataTable
            Dim c As New DataColumn("IDArtikla", GetType(Int64))
            Dim c1 As New DataColumn("EAN", GetType(String))
            Dim c2 As New DataColumn("Naziv", GetType(String))
            dtNazivIstiEan.Columns.Add(c)
            dtNazivIstiEan.Columns.Add(c1)
            dtNazivIstiEan.Columns.Add(c2)

            dtNazivIstiIDArtikla = New DataTable
            Dim cc As New DataColumn("IDArtikla1", GetType(Int64))
            Dim cc1 As New DataColumn("EAN1", GetType(String))
            Dim cc2 As New DataColumn("Naziv1", GetType(String))
            dtNazivIstiIDArtikla.Columns.Add(cc)
            dtNazivIstiIDArtikla.Columns.Add(cc1)
            dtNazivIstiIDArtikla.Columns.Add(cc2)


            ' Disabling both buttons stops a second scan, or closing the form, while DoEvents
            ' below keeps processing clicks.
            btnPokreni.Enabled = False
            btnOdustani.Enabled = False
            dtEan = modSmartOffice.SelectResult("Select * from Ean order by IDartikla", Nothing, True)
            prog1.Visible = True
            ' The value only reaches Count - 1, so the bar never quite fills before it is hidden.
            prog1.Maximum = dtEan.Rows.Count
            prog1.Value = 0

            For i As Integer = 0 To dtEan.Rows.Count - 1
                prog1.Value = i
                System.Windows.Forms.Application.DoEvents()

                ' Quotes in the EAN are doubled to keep the literal intact. Excluding the row's
                ' own ID means only other articles match.
                dtIDArtikla = modSmartOffice.SelectResult("Select * from EAN where EAN = '" & Replace(dtEan.Rows(i)("EAN").ToString(), "'", "''") & "' and IDArtikla <> " & dtEan.Rows(i)("IDArtikla"), Nothing, True)
                ' Each pair is found from both sides. If EAN 123 is on IDs 5 and 9, the tables get
                ' (5 | 9) and later (9 | 5).
                If dtIDArtikla.Rows.Count <> 0 Then

                    Dim dt As DataTable
                    ' If Artikli has no row for the ID, the name is left empty and the scan
                    ' continues.
                    dt = modSmartOffice.SelectResult("Select Naziv from Artikli where ID=" & dtEan.Rows(i)("IDArtikla"), Nothing, True)

                    'EAN
                    Dim rowIstiEan As DataRow = dtNazivIstiEan.NewRow()
                    rowIstiEan("IDArtikla") = dtEan.Rows(i)("IDArtikla")
                    rowIstiEan("EAN") = dtEan.Rows(i)("EAN")
                    If dt.Rows.Count <> 0 Then rowIstiEan("Naziv") = dt.Rows(0)("Naziv")
                    dtNazivIstiEan.Rows.Add(rowIstiEan)

                    dt = modSmartOffice.SelectResult("Select Naziv from Artikli where ID=" & dtIDArtikla.Rows(0)("IDArtikla"), Nothing, True)

                    'IDARTIKLA  
                    Dim rowistiIDArtikla As DataRow = dtNazivIstiIDArtikla.NewRow()
                    ' Only the first other match is recorded, even when three or more articles
                    ' share the code.
                    rowistiIDArtikla("IDArtikla1") = dtIDArtikla.Rows(0)("IDArtikla")
                    rowistiIDArtikla("EAN1") = dtIDArtikla.Rows(0)("EAN")
                    If dt.Rows.Count <> 0 Then rowistiIDArtikla("Naziv1") = dt.Rows(0)("Naziv")
                    dtNazivIstiIDArtikla.Rows.Add(rowistiIDArtikla)
                End If

                ' Rebinding on every pass, together with DoEvents, lets the grids show partial
                ' results while the scan runs.
                dgv.DataSource = dtNazivIstiEan
                dgv1.DataSource = dtNazivIstiIDArtikla
            Next


            prog1.Visible = False
            ' This also binds the empty tables when Ean has no rows and the loop never runs.
            dgv.DataSource = dtNazivIstiEan
            dgv1.DataSource = dtNazivIstiIDArtikla
        Catch ex As Exception
            prog1.Visible = False
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)

        Finally
            btnPokreni.Enabled = True
            btnOdustani.Enabled = True
        End Try
    End Sub
End Class
