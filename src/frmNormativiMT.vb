' Maintains the component list of one article's norm for a chosen cboMT entry, and prints it. The
' constructor fixes the article; the Load handler fills cboMT and lists the norm. EAN entry, a
' picker or a grid click sets xIdArtiklaSast, and Enter in nudBrutto saves that component's
' quantities. That save first creates the header row when xIdNormG is 0, then reads its id back.
' Every query adds a 'U' or 'P' letter chosen from xIsProizvodni, so the two norm kinds stay
' apart.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmNormativiMT

    ''' <summary>
    ''' Id of the NormG header for the current article, cboMT value and kind; 0 means none has been
    ''' read or created yet, and nudBrutto_KeyDown and btnKopirajDef_Click then create it.
    ''' </summary>
    Private xIdNormG As Integer = 0
    ''' <summary>
    ''' Id of the NormS row loaded by a grid click; it stays 0 for a newly entered component and is
    ''' reset to 0 after each save.
    ''' </summary>
    Private xIdNormS As Integer = 0

    ''' <summary>
    ''' The article whose norm is edited; it is set only in the constructor, and PostaviNormativ
    ''' does nothing while it is 0.
    ''' </summary>
    Dim xIdArtikla As Int64 = 0
    ''' <summary>
    ''' The component currently entered; EAN lookup, the picker and grid clicks set it, and saving,
    ''' the brutto helper and the log report read it.
    ''' </summary>
    Dim xIdArtiklaSast As Int64 = 0

    Dim xNazivArtikla As String = ""
    ''' <summary>
    ''' Picks the 'P' letter (True) or the 'U' letter (False) for every NormG query, and picks the
    ''' form and report titles.
    ''' </summary>
    Dim xIsProizvodni As Boolean = False
    ''' <summary>
    ''' Compared only with 22 in txtEANSast_LostFocus to limit the norm to a single component.
    ''' </summary>
    Dim xVrstaArt As Integer = 0

    ''' <summary>
    ''' The caller passes the article and mode; the name goes straight to lblNazivArtiklaProizv,
    ''' whose non-empty text the Escape handling later relies on.
    ''' </summary>
    Public Sub New(ByVal IdArt As Long, NazivArt As String, ProizNorm As Boolean, Vrsta As Integer)

        MyBase.New()

        ' Inicijalizacija komponenti forme.
        InitializeComponent()

        ' Postavljanje stila.
        Me.BackColor = mod_style.postavi_boje(Me)

        'Postavljanje locale
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer


        ' Dodaje funkcije inicijalizacije komponenti o "InitializeComponent".
        xIdArtikla = IdArt
        ' The Vrsta argument is kept in xVrstaArt for the component limit in txtEANSast_LostFocus.
        xNazivArtikla = NazivArt
        xIsProizvodni = ProizNorm
        xVrstaArt = Vrsta
        lblNazivArtiklaProizv.Text = xNazivArtikla


    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the component name and EAN labels for xIdArtiklaSast; the caller must set that id
    ''' first, and Proizv plays no part in the lookup.
    ''' </summary>
    Public Sub PostaviArtikl(ByVal Proizv As Boolean)

        ' The left join gives one row per EAN of the article, or a single row with a null Ean when
        ' it has none; only the first row is used.
        Dim tblArtikl As DataTable = SelectResult("Select Naziv,Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & xIdArtiklaSast & " order by Naziv", Nothing, True)

        ' An unknown id shows a message and leaves both fields as they were.
        If tblArtikl.Rows.Count = 0 Then
            tblArtikl = Nothing
            Poruka(ml_string(3596, "NEPOSTOJEĆI ARTIKL !"))
            Return
        End If

        lblNazivArtiklaSast.Text = tblArtikl.Rows(0).Item("Naziv")
        ' Prefixing "" makes a null Ean from the left join show as an empty box.
        txtEANSast.Text = "" & tblArtikl.Rows(0).Item("Ean")
    End Sub

    Private Sub txtEANSast_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANSast.GotFocus
        ' Selecting the whole text on focus lets a new code overwrite the old one.
        txtEANSast.Select(0, Len(txtEANSast.Text))
    End Sub

    Private Sub txtEANSast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEANSast.KeyDown

        ' With a code typed in, Enter only tabs on, and txtEANSast_LostFocus does the lookup. An
        ' empty box opens the article picker instead.
        If e.KeyCode = Keys.Enter Then
            If txtEANSast.Text <> "" Then
                SendKeys.Send(vbTab)
            Else
                ' The old component name is cleared before the picker opens, so a cancelled pick
                ' leaves no stale name.
                lblNazivArtiklaSast.Text = ""

                If xIsProizvodni = True Then
                    xIdArtiklaSast = frmFindPLU.FindPLU(1, 2, 3, 0, 5, 9, 96, 0, False, 999, Nothing)
                Else
                    xIdArtiklaSast = frmFindPLU.FindPLU(1, 2, 3, 0, 5, 9, 96, 0, False, 999, Nothing)
                End If

                ' A returned 0 means no article was chosen, so the field keeps focus and nothing
                ' is loaded.
                If xIdArtiklaSast = 0 Then Exit Sub

                PostaviArtikl(False)
                SendKeys.Send(vbTab)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves a typed code into xIdArtiklaSast when the field loses focus; an empty field is
    ''' skipped, so leaving the box blank keeps the previous id.
    ''' </summary>
    Private Sub txtEANSast_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEANSast.LostFocus

        If txtEANSast.Text = "" Then
            Exit Sub
        End If

        ' When xVrstaArt is 22 and dgvNorm already lists any row, the code is refused before any
        ' lookup, so only one component can be added.
        If xVrstaArt = 22 Then
            If dgvNorm.RowCount > 0 Then
                XtraMessageBox.Show(ml_string(4678, "ODABRANA VRSTA PRODAJNOG ARTIKLA MOŽE SADRŽAVATI SAMO JEDAN SASTAVNI ARTIKL !"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If
        End If

        Try
            ' Single quotes are doubled so a code such as 12'3 stays inside the string literal.
            Dim tblExistingEAN As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEANSast.Text, "'", "''") & "'", Nothing, True)
            ' An unknown code zeroes xIdArtiklaSast, shows a message and puts the focus back with
            ' the text selected for retyping.
            If tblExistingEAN.Rows.Count = 0 Then
                tblExistingEAN = Nothing
                xIdArtiklaSast = 0
                Poruka(ml_string(4677, "ARTIKL S UNESENOM ŠIFROM / EAN NIJE DEFINIRAN !"))
                txtEANSast.Select(0, Len(txtEANSast.Text))
                txtEANSast.Focus()
                Exit Sub
            End If

            ' If several EAN rows share the code, the first one returned decides the article.
            xIdArtiklaSast = tblExistingEAN.Rows(0).Item("IDArtikla")

            PostaviArtikl(False)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudBrutto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrutto.GotFocus
        nudBrutto.Select(0, Len(nudBrutto.Text))
    End Sub

    ''' <summary>
    ''' The main-database check runs on every key before the Enter test, so on any other database no
    ''' key in this field saves anything.
    ''' </summary>
    Private Sub nudBrutto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBrutto.KeyDown
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        Dim sSQLAdd As String = ""

        If e.KeyCode = Keys.Enter Then

            ' The header must exist before NormS rows can point at it: it is created, then its id
            ' is read back with the same cboMT value, article and letter.
            If xIdNormG = 0 Then
                AzurirajNormG(cboMT.SelectedValue, xIdArtikla, False, If(xIsProizvodni = False, "U", "P"))
                xIdNormG = DajIdNormG(cboMT.SelectedValue, xIdArtikla, If(xIsProizvodni = False, "U", "P"))
            End If

            ' Both quantities at zero need permission 27, anything else needs 26. A refusal exits
            ' before the save, and the header created above is kept.
            If nudBrutto.Value = 0 And nudNetto.Value = 0 Then
                If DozvolaOK(27, gUserID, True) = False Then Exit Sub
            Else
                If DozvolaOK(26, gUserID, True) = False Then Exit Sub
            End If

            ' The fifth argument is 1 only when netto and brutto are both 0; xIdNormS is the grid
            ' row's id after a click, otherwise 0.
            AzurirajNormS(xIdNormG, xIdNormS, xIdArtiklaSast, nudNetto.Value, If(nudBrutto.Value = 0 And nudNetto.Value = 0, 1, 0), nudBrutto.Value)
            PostaviNormativ()
            ' After the refresh has cleared the inputs, focus returns to the code box for the next
            ' component, and the clicked row id is dropped.
            txtEANSast.Select()
            xIdNormS = 0
        End If
    End Sub

    ''' <summary>
    ''' Reloads dgvNorm with the NormS rows under the header matching cboMT, xIdArtikla and the
    ''' letter, then clears the entry fields.
    ''' </summary>
    Public Sub PostaviNormativ()

        If xIdArtikla = 0 Then Exit Sub

        ' The query filters on the NormG columns rather than xIdNormG, so it works even before
        ' that field has been read.
        Dim tblNormativ As DataTable = SelectResult("SELECT ns.*,ng.idartikla,ng.MT,ng.vrsta VrstaNorm,asas.Naziv ,aart.Naziv NazivArtikla FROM dbo.NormS ns " & _
                                                    " INNER JOIN dbo.NormG ng ON ns.idNorm = ng.idNorm " & _
                                                    " LEFT JOIN artikli asas ON ns.idsastojka=asas.id " & _
                                                    " LEFT JOIN artikli aart ON ns.idsastojka=aart.id " & _
                                                    " WHERE ng.mt=" & cboMT.SelectedValue & " AND ng.idartikla=" & xIdArtikla & _
                                                    " AND ng.vrsta='" & If(xIsProizvodni = False, "U", "P") & "'", Nothing, True)

        dgvNorm.DataSource = tblNormativ

        ' Clearing here means every save or copy ends with empty inputs.
        Obrisi()
    End Sub

    ''' <summary>
    ''' Clears only the component inputs; the article label stays, so Escape does not close the form
    ''' afterwards.
    ''' </summary>
    Private Sub Obrisi()
        lblNazivArtiklaSast.Text = Nothing
        txtEANSast.Text = Nothing
        nudNetto.Value = 0
        nudBrutto.Value = 0
    End Sub

    ''' <summary>
    ''' Also clears lblNazivArtiklaProizv, which makes the next Escape in frmNormativi_KeyDown close
    ''' the form.
    ''' </summary>
    Private Sub ObrisiSve()

        lblNazivArtiklaProizv.Text = Nothing
        lblNazivArtiklaSast.Text = Nothing
        txtEANSast.Text = Nothing
        nudNetto.Value = 0
        nudBrutto.Value = 0
    End Sub

    ''' <summary>
    ''' Loads the selected grid row back into the inputs for editing, and keeps its IdNormS so the
    ''' next Enter in nudBrutto passes that id to AzurirajNormS.
    ''' </summary>
    Private Sub dgvNorm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvNorm.Click
        Try
            ' After DataBindingComplete clears the selection, SelectedRows can be empty; Item(0)
            ' then throws, and the empty Catch leaves the inputs unchanged.
            If dgvNorm.RowCount = 0 Then Exit Sub
            xIdArtiklaSast = dgvNorm.SelectedRows.Item(0).Cells("IDSastojka").Value
            lblNazivArtiklaSast.Text = dgvNorm.SelectedRows.Item(0).Cells("Naziv").Value
            nudNetto.Value = dgvNorm.SelectedRows.Item(0).Cells("Netto").Value
            nudBrutto.Value = dgvNorm.SelectedRows.Item(0).Cells("Brutto").Value
            xIdNormS = dgvNorm.SelectedRows.Item(0).Cells("IdNormS").Value
            ' The name is then refetched from Artikli, which also fills the EAN box.
            PostaviArtikl(False)
            nudNetto.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub nudNetto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNetto.GotFocus
        nudNetto.Select(0, Len(nudNetto.Text))
    End Sub

    ''' <summary>
    ''' Enter copies netto into an empty brutto before tabbing on: netto 0.25 with brutto 0 gives
    ''' brutto 0.25, and a brutto already set is kept.
    ''' </summary>
    Private Sub nudNetto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudNetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            If nudBrutto.Value = 0 Then nudBrutto.Value = nudNetto.Value
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub nudBrutto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBrutto.LostFocus
    End Sub

    Private Sub nudNetto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNetto.LostFocus
    End Sub

    ''' <summary>
    ''' The first Escape clears the inputs and the grid, and so empties the article label. A second
    ''' Escape finds the label empty and closes the form.
    ''' </summary>
    Private Sub frmNormativi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            If e.KeyCode = Keys.Escape And lblNazivArtiklaProizv.Text <> Nothing Then
                ObrisiSve()
                txtEANSast.Focus()
                dgvNorm.DataSource = Nothing
            ElseIf e.KeyCode = Keys.Escape And lblNazivArtiklaProizv.Text = Nothing Then
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' cboMT must be bound and its value set before PostaviNormativ, because that query reads
    ''' cboMT.SelectedValue.
    ''' </summary>
    Private Sub frmNormativi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' The default comes from the saved "DefMT" setting; a missing setting gives Val("0") =
            ' 0.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            PostaviNormativ()
            If xIsProizvodni Then
                Me.Text = ml_string(4688, "PROIZVODNI NORMATIV PO MT")
            Else
                Me.Text = ml_string(4689, "PRODAJNI NORMATIV PO MT")
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.Select(0, Len(cboMT.Text))

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Works out the cost and price breakdown of the whole norm into dgvKalkNorm and the totals
    ''' boxes; with an empty norm it only clears dgvKalkNorm.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try

            If dgvNorm.RowCount = 0 Then
                dgvKalkNorm.DataSource = Nothing
                Exit Sub
            End If

            poruka_radim(False, "", "")
            Application.DoEvents()

            Dim xIdArtNor As Int64 = 0
            Dim xNCNormativ As Decimal = 0
            Dim xNCNormativBruto As Decimal = 0
            Dim xPDV As Decimal = 0
            Dim xMarza As Decimal = 0
            Dim dt As DataTable

            Dim tmpdt As DataTable


            Dim ColIDSastojka As DataColumn
            Dim ColNCJmj As DataColumn
            Dim ColNCNormativ As DataColumn
            Dim ColNCNormativBruto As DataColumn

            Dim dt1 As New DataTable

            ' dt1 holds one row per component: its price per unit, then that price times the netto
            ' and the brutto quantities.
            ColIDSastojka = New DataColumn("IDSastojka", GetType(Int64))
            ColNCJmj = New DataColumn("NCJmj", GetType(Decimal))
            ColNCNormativ = New DataColumn("NCNormativ", GetType(Decimal))
            ColNCNormativBruto = New DataColumn("NCNormativBruto", GetType(Decimal))

            dt1.Columns.Add(ColIDSastojka)
            dt1.Columns.Add(ColNCJmj)
            dt1.Columns.Add(ColNCNormativ)
            dt1.Columns.Add(ColNCNormativBruto)

            Dim dr As DataRow

            ' NCPLU_Sas is called with the cboMT value, the current time as text and the article.
            ' If it returns Nothing, dgvKalkNorm keeps its previous contents.
            dt = NCPLU_Sas(cboMT.SelectedValue, Format(Now, "yyyy-MM-dd HH:mm:ss"), xIdArtikla)


            If Not IsNothing(dt) Then
                For x As Integer = 0 To dt.Rows.Count - 1
                    dr = dt1.NewRow
                    dr("IDSastojka") = dt.Rows(x).Item("idsastojka")
                    dr("NCJmj") = dt.Rows(x).Item("nc_sastojka")
                    ' A unit price of 4.00 with normativ 0.25 gives 1.00, and with normativ_bto
                    ' 0.30 gives 1.20.
                    dr("NCNormativ") = dt.Rows(x).Item("nc_sastojka") * dt.Rows(x).Item("normativ")
                    dr("NCNormativBruto") = dt.Rows(x).Item("nc_sastojka") * dt.Rows(x).Item("normativ_bto")

                    dt1.Rows.Add(dr)

                Next

                dgvKalkNorm.DataSource = dt1
            End If

            dt = Nothing


            If dgvKalkNorm.RowCount = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If

            xNCNormativ = 0
            xNCNormativBruto = 0
            Dim xIDPPPor As Integer = 0
            Dim xIDPDV As Integer = 0
            Dim xStopaPDV As Decimal = 0
            Dim xStopaPP As Decimal = 0
            Dim xPC As Decimal = 0

            Dim xPP As Decimal = 0

            Dim xOsnoviceDProdCij As Decimal = 0

            ' The totals are summed from the grid cells rather than from dt1, so they cover
            ' whatever dgvKalkNorm displays.
            For i As Integer = 0 To dgvKalkNorm.RowCount - 1
                xNCNormativ += dgvKalkNorm.Rows(i).Cells("NCNormativ").Value
                xNCNormativBruto += dgvKalkNorm.Rows(i).Cells("NCNormativBruto").Value
            Next

            ' The article's Porez column gives the PoreziPDV row and its PP column gives the MTPP
            ' row; both lookups take Rows(0) without a count check.
            tmpdt = SelectResult("Select * from Artikli where ID=" & xIdArtikla, Nothing, True)
            xIDPPPor = tmpdt.Rows(0).Item("Porez")
            xIDPDV = tmpdt.Rows(0).Item("PP")

            tmpdt = Nothing
            tmpdt = SelectResult("Select * from PoreziPDV where ID=" & xIDPPPor, Nothing, True)
            xStopaPDV = tmpdt.Rows(0).Item("Stopa")

            tmpdt = Nothing
            tmpdt = SelectResult("Select * from MTPP where PPID=" & xIDPDV & " and MT=" & cboMT.SelectedValue, Nothing, True)
            ' With no MTPP row for this cboMT value the second rate is 0; with no Cjenik row the
            ' price is 0, so every derived amount becomes 0.
            If tmpdt.Rows.Count = 0 Then xStopaPP = 0 Else xStopaPP = tmpdt.Rows(0).Item("Stopa")

            tmpdt = Nothing
            tmpdt = SelectResult("Select * from Cjenik where MT=" & cboMT.SelectedValue & " and IDArtikla=" & xIdArtikla, Nothing, True)
            If tmpdt.Rows.Count = 0 Then xPC = 0 Else xPC = tmpdt.Rows(0).Item("MPC1")

            tmpdt = Nothing



            ' This is the part of the price made up by both rates together. With rates 25 and 3
            ' and price 128: 100*28/128/100*128 = 28.
            xOsnoviceDProdCij = (100 * (xStopaPDV + xStopaPP)) / (100 + xStopaPDV + xStopaPP) / 100 * xPC

            ' Testing the product guards the division when the rate sum is 0, and also gives 0
            ' when xStopaPDV itself is 0. Continuing the example: 28/28*25 = 25.
            If (xStopaPDV + xStopaPP) * xStopaPDV = 0 Then
                xPDV = 0
            Else
                xPDV = (xOsnoviceDProdCij / (xStopaPDV + xStopaPP)) * xStopaPDV
            End If

            ' The same split for the second rate: 28/28*3 = 3.
            If (xStopaPDV + xStopaPP) * xStopaPP = 0 Then
                xPP = 0
            Else
                xPP = (xOsnoviceDProdCij / (xStopaPDV + xStopaPP)) * xStopaPP
            End If


            xMarza = xPC - xOsnoviceDProdCij

            nudUkupnoNCNeto.Value = xNCNormativ
            nudUkupnoNCBruto.Value = xNCNormativBruto
            nudProdajna.Value = xPC
            nudPDV.Value = xPDV
            nudPP.Value = xPP


            ' The margin is relative to the netto cost and is 0 when cost or price is 0. With
            ' price 128, 25 and 3, and cost 80: (128-25-3-80)/80*100 = 25.
            If nudUkupnoNCNeto.Value = 0 Or nudProdajna.Value = 0 Then
                nudMarzaP.Value = 0
            Else
                nudMarzaP.Value = ((nudProdajna.Value - nudPDV.Value - nudPP.Value - nudUkupnoNCNeto.Value) / nudUkupnoNCNeto.Value) * 100
            End If

            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4679, "GREŠKA PRI PRIKAZU KALKULACIJE"), ml_string(4680, "NORMATIVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' The two grids are scrolled together row for row, but only while both hold more than one row.
    ''' </summary>
    Private Sub dgvNorm_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvNorm.Scroll
        If dgvNorm.RowCount > 1 And dgvKalkNorm.RowCount > 1 Then dgvKalkNorm.FirstDisplayedScrollingRowIndex = dgvNorm.FirstDisplayedScrollingRowIndex

    End Sub

    Private Sub dgvKalkNorm_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvKalkNorm.Scroll
        If dgvNorm.RowCount > 1 And dgvKalkNorm.RowCount > 1 Then dgvNorm.FirstDisplayedScrollingRowIndex = dgvKalkNorm.FirstDisplayedScrollingRowIndex

    End Sub

    ''' <summary>
    ''' Prints the norm of the current article, cboMT value and kind. The cost, price and margin
    ''' parameters come from the boxes filled by btnPrikazi_Click, so they show the last calculation
    ''' or zeros.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            Dim tblNormativiPojedinacno As DataTable
            ' The inner join to Artikli means components without an Artikli row are left off the
            ' printout.
            tblNormativiPojedinacno = SelectResult(" Select NormS.NormativNeto,NormS.NormativBruto,Artikli.Naziv " & _
                                                   " from NormS inner join Artikli on NormS.IDSastojka=Artikli.ID " & _
                                                   " left join NormG on NormS.IdNorm=NormG.IdNorm " & _
                                                   " Where NormG.MT=" & cboMT.SelectedValue & " and NormG.vrsta='" & If(xIsProizvodni = False, "U", "P") & "' and NormG.IDArtikla = " & xIdArtikla, Nothing, True)

            ' The report data is set and then attached to the shared frmCR viewer before the
            ' parameters are set; the viewer is shown only after all parameters are in place.
            Dim rptIspisNormativiPojedinacno As New rptIspisNormativaPojedinacno
            rptIspisNormativiPojedinacno.SetDataSource(tblNormativiPojedinacno)
            frmCR.CrystalReportViewer1.ReportSource = rptIspisNormativiPojedinacno

            rptIspisNormativiPojedinacno.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptIspisNormativiPojedinacno.SetParameterValue("mDatum", ml_string(96, "Datum:"))

            rptIspisNormativiPojedinacno.SetParameterValue("mNazivSastojka", ml_string(872, "Naziv sastojka"))
            rptIspisNormativiPojedinacno.SetParameterValue("mNormativNeto", ml_string(1796, "Normativ neto"))
            rptIspisNormativiPojedinacno.SetParameterValue("mNormativBruto", ml_string(2435, "Normativ bruto"))
            rptIspisNormativiPojedinacno.SetParameterValue("mKalkulacija", ml_string(6444, "Kalkulacija :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mNetoNC", ml_string(6445, "Neto NC :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mBrutoNC", ml_string(6446, "Bruto NC :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mPDV", ml_string(3242, "PDV :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mPP", ml_string(6447, "PP :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mMarza", ml_string(6448, "Marža % :"))
            rptIspisNormativiPojedinacno.SetParameterValue("mProdajnaCijena", ml_string(6449, "Prodajna cijena :"))

            rptIspisNormativiPojedinacno.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptIspisNormativiPojedinacno.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptIspisNormativiPojedinacno.SetParameterValue("Tel", mTelefon)
            rptIspisNormativiPojedinacno.SetParameterValue("Fax", mFax)
            rptIspisNormativiPojedinacno.SetParameterValue("Ziro", mZiro)
            rptIspisNormativiPojedinacno.SetParameterValue("MB", mOIB)
            rptIspisNormativiPojedinacno.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptIspisNormativiPojedinacno.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptIspisNormativiPojedinacno.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptIspisNormativiPojedinacno.SetParameterValue("mMB", ml_string(15, "OIB:"))


            rptIspisNormativiPojedinacno.SetParameterValue("MT", cboMT.Text)
            rptIspisNormativiPojedinacno.SetParameterValue("Datum", Format(Now, "dd.MM.yyyy HH:mm:ss"))
            rptIspisNormativiPojedinacno.SetParameterValue("NetoNC", nudUkupnoNCNeto.Value)
            rptIspisNormativiPojedinacno.SetParameterValue("BrutoNC", nudUkupnoNCBruto.Value)
            rptIspisNormativiPojedinacno.SetParameterValue("ProdajnaCijena", nudProdajna.Value)
            rptIspisNormativiPojedinacno.SetParameterValue("Marza%", nudMarzaP.Value)
            rptIspisNormativiPojedinacno.SetParameterValue("PDV", nudPDV.Value)
            rptIspisNormativiPojedinacno.SetParameterValue("PP", nudPP.Value)



            rptIspisNormativiPojedinacno.SetParameterValue("NazivArtikla", lblNazivArtiklaProizv.Text)
            If xIsProizvodni = True Then
                rptIspisNormativiPojedinacno.SetParameterValue("VrstaNormativa", ml_string(4681, "PROIZVODNI NORMATIV"))
            Else
                rptIspisNormativiPojedinacno.SetParameterValue("VrstaNormativa", ml_string(4682, "PRODAJNI NORMATIV"))
            End If

            rptIspisNormativiPojedinacno.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & _
                                                                      "." & My.Application.Info.Version.Minor & _
                                                                      "." & My.Application.Info.Version.Build & _
                                                                      ", " & My.Computer.Name & _
                                                                      ", " & My.User.Name & _
                                                                      ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception

            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, "Normativi", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Asks frmfindBruttoNormativ for a brutto based on the current component and netto, and writes
    ''' the result into nudBrutto.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        nudBrutto.Value = frmfindBruttoNormativ.FindBruttoNormativ(xIdArtiklaSast, nudNetto.Value)
    End Sub

    Private Sub dgvNorm_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvNorm.DataBindingComplete
        dgvNorm.ClearSelection()
    End Sub

    Private Sub txtEANProizv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub dgvNorm_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNorm.CellContentClick

    End Sub

    Private Sub nudNetto_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNetto.ValueChanged

    End Sub

    Private Sub txtEANSast_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEANSast.TextChanged

    End Sub

    ''' <summary>
    ''' Copies the components of the norm stored under cboMT value -1 into the norm for the selected
    ''' cboMT value, for the same article and letter.
    ''' </summary>
    Private Sub btnKopirajDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopirajDef.Click
        Dim cmd As SqlCommand
        Dim IdNormOsnov As Integer
        Dim kopirati As Boolean
        cmd = New SqlCommand("", myConnection)

        IdNormOsnov = DajIdNormG(-1, xIdArtikla, If(xIsProizvodni = False, "U", "P"))

        kopirati = True

        ' Reading xIdNormG again makes the delete and insert act on the header of the cboMT value
        ' now selected.
        xIdNormG = DajIdNormG(cboMT.SelectedValue, xIdArtikla, If(xIsProizvodni = False, "U", "P"))

        ' If the grid shows rows, Yes deletes all of this header's rows and No cancels the copy.
        ' With an empty grid the copy runs without asking.
        If dgvNorm.RowCount > 0 Then
            If XtraMessageBox.Show(ml_string(4690, "ŽELITE LI ZAMIJENITI POSTOJEĆI NORMATIV SA OSNOVNIM ?"), ml_string(4691, "Kopiranje osnovnog normativa"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cmd.CommandText = "Delete from NormS where IdNorm=" & xIdNormG
                cmd.ExecuteNonQuery()
            Else
                kopirati = False
            End If
        End If

        If kopirati Then
            ' The insert needs a header to point at, so one is created and its id read back when
            ' none exists.
            If xIdNormG = 0 Then
                AzurirajNormG(cboMT.SelectedValue, xIdArtikla, False, If(xIsProizvodni = False, "U", "P"))
                xIdNormG = DajIdNormG(cboMT.SelectedValue, xIdArtikla, If(xIsProizvodni = False, "U", "P"))
            End If
            ' One insert-select copies all component rows at once; when the -1 norm has no rows,
            ' nothing is inserted.
            cmd.CommandText = "insert into NormS (idNorm,idsastojka,NormativNeto,NormativBruto) select " & xIdNormG & ",idsastojka,NormativNeto,NormativBruto from NormS where idNorm = " & IdNormOsnov
            cmd.ExecuteNonQuery()
        End If

        PostaviNormativ()



    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A new cboMT choice rereads the header id; it becomes 0 when that value has no norm yet, so
    ''' the next save or copy creates one.
    ''' </summary>
    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted

        xIdNormG = DajIdNormG(cboMT.SelectedValue, xIdArtikla, If(xIsProizvodni = False, "U", "P"))
        PostaviNormativ()
    End Sub

    ''' <summary>
    ''' Builds a history report for the current component and cboMT value over a chosen date range,
    ''' from the log_normativa procedure.
    ''' </summary>
    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click


        ' The history is per component, so a component has to be picked or clicked first.
        If xIdArtiklaSast = 0 Then
            Poruka("Artikl ???")
            Exit Sub
        End If

        Dim tbl_od_do As DataTable = frm_find_od_do.find_od_do(DateSerial(Now.Year, 1, 1), Now())
        ' Nothing means the range dialog was cancelled.
        If IsNothing(tbl_od_do) Then Exit Sub

        poruka_radim(False, "", "")

        Dim param(3) As SqlParameter

        param(0) = New SqlParameter("@mt", SqlDbType.Int)
        param(0).Value = cboMT.SelectedValue

        param(1) = New SqlParameter("@idArtikla", SqlDbType.Int)
        param(1).Value = xIdArtiklaSast

        param(2) = New SqlParameter("@od_datuma", SqlDbType.DateTime)
        ' The dates are passed as text widened to whole days: midnight on the first day to
        ' 23:59:59 on the last.
        param(2).Value = Format(tbl_od_do.Rows(0).Item("od"), "yyyy-MM-dd 00:00:00")

        param(3) = New SqlParameter("@do_datuma", SqlDbType.DateTime)
        param(3).Value = Format(tbl_od_do.Rows(0).Item("do"), "yyyy-MM-dd 23:59:59")

        Dim dt As DataTable = SelectFromSP("log_normativa", param, Nothing)

        ' Rows whose minDat equals this date do not advance the counter, so they share the number
        ' of the row before them.
        Dim tblMinDat As Date = DateSerial(2000, 1, 1)


        Dim tbl As New DataTable("podaci")

        Dim rbF As New DataColumn("rb", GetType(Integer))
        Dim period As New DataColumn("period", GetType(String))
        Dim artikl As New DataColumn("artikl", GetType(String))
        Dim normativ As New DataColumn("normativ", GetType(String))

        tbl.Columns.Add(rbF)
        tbl.Columns.Add(period)
        tbl.Columns.Add(artikl)
        tbl.Columns.Add(normativ)

        Dim RB As Integer = 0

        Dim niz_normativa() As String
        Dim niz_norm() As String

        Dim rdr As DataRow

        For j As Integer = 0 To dt.Rows.Count - 1

            If dt.Rows(j).Item("minDat") <> tblMinDat Then
                RB = RB + 1
            End If

            ' kon_norm holds comma-separated entries, each an id and a value joined by "*". For
            ' example, "15*0.25,22*1.5" gives two report rows: mNazivArtikla("15") with 0.25, and
            ' mNazivArtikla("22") with 1.5.
            niz_normativa = dt.Rows(j).Item("kon_norm").ToString.Split(",")

            For k As Integer = 0 To niz_normativa.Length - 1
                niz_norm = niz_normativa(k).ToString.Split("*")

                rdr = tbl.NewRow()
                ' rb is the period counter RB, so all entries split from one row share the same
                ' number.
                rdr("rb") = RB
                ' Both ends of the period come from the procedure row and are repeated on each
                ' entry split from it.
                rdr("period") = Format(dt.Rows(j).Item("minDat"), "dd.MM.yyyy HH:mm:ss") & " - " & Format(dt.Rows(j).Item("maxDat"), "dd.MM.yyyy HH:mm:ss")
                rdr("artikl") = mNazivArtikla(niz_norm(0))
                rdr("normativ") = niz_norm(1)

                tbl.Rows.Add(rdr)
            Next

        Next


        ' As in btnIspis_Click, the table is set before the viewer gets the report, and the
        ' parameters follow.
        Dim rpt_log_N As New rpt_log_normativa


        rpt_log_N.SetDataSource(tbl)
        frmCR.CrystalReportViewer1.ReportSource = rpt_log_N

        rpt_log_N.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt_log_N.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt_log_N.SetParameterValue("Tel", mTelefon)
        rpt_log_N.SetParameterValue("Fax", mFax)
        rpt_log_N.SetParameterValue("Ziro", mZiro)
        rpt_log_N.SetParameterValue("MB", mOIB)
        rpt_log_N.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rpt_log_N.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rpt_log_N.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rpt_log_N.SetParameterValue("mMB", ml_string(15, "OIB:"))
        rpt_log_N.SetParameterValue("Dokument", "POVIJEST NORMATIVA")

        rpt_log_N.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))

        rpt_log_N.SetParameterValue("MT", cboMT.Text)
        rpt_log_N.SetParameterValue("NazivArtikla", lblNazivArtiklaProizv.Text)

        rpt_log_N.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & _
                                                  "." & My.Application.Info.Version.Minor & _
                                                  "." & My.Application.Info.Version.Build & _
                                                  ", " & My.Computer.Name & _
                                                  ", " & My.User.Name & _
                                                  ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

        ' frmCR is shown maximized with the history; the busy message is then cleared. Unlike
        ' btnIspis_Click, an error in this report is not caught here.
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
        poruka_radim(True, "", "")


    End Sub
End Class
