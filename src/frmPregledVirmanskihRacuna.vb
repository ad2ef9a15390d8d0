' Shows a grid of rows loaded by PrikaziNew in either a not-invoiced (0) or invoiced (1) mode,
' filtered by a cost centre and a customer, and lets the user tick rows in its Odabir column. Load
' fills both lists, each with an extra 0 row meaning all, and sets the date range and the invoice
' date. A customer change or the show button reloads the grid and then calls SrediGrid, which
' styles the columns by position. Clicks on the grid keep the Odabir ticks in line with the
' invoiced and grouped radio buttons.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The invoice date depends on the cost centre, so the cost-centre list must be filled and
    ''' selected before the date is set.
    ''' </summary>
    Private Sub frmPregledVirmanskihRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with MT 0 labelled as all cost centres, and ordering by MT places
        ' it among the real codes by number.
        Dim tablicaMT As DataTable = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        Me.cboMT.DataSource = tablicaMT
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric DefMT setting into 0, which selects the
        ' all-cost-centres row.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The extra row has ID 0. Its leading spaces sort it ahead of names that begin with
        ' letters under usual collations.
        cboKupac.DataSource = modSmartOffice.SelectResult("Select ID,NazivTvrtke from Adresar WHERE Kupac=1 UNION SELECT 0 as ID, '   S V I  K U P C I   ' as NazivTvrtke order by NazivTvrtke", Nothing, True)
        cboKupac.DisplayMember = "NazivTvrtke"
        cboKupac.ValueMember = "ID"
        cboKupac.SelectedText = MLString.ml_string(5121, "SVI KUPCI")
        ' The range runs from 1 January to the last day of the current month. For example, in
        ' February of a leap year DaysInMonth gives 29, so the end date is 29 February.
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        Me.dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))
        ' When ZBO_Z gives Nothing for the selected cost centre, only a message is shown, and the
        ' invoice date picker keeps its designer state.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
        Else
            ' FiskalniDan defaults to "1", which locks the invoice date to ZBO_Datum for the cost
            ' centre. Any other value leaves the date editable, starting at now.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                dtpDatumFakture.Enabled = False
                dtpDatumFakture.Value = ZBO_Datum(cboMT.SelectedValue)
            Else
                dtpDatumFakture.Enabled = True
                dtpDatumFakture.Value = Date.Now
            End If
        End If
    End Sub


    ''' <summary>
    ''' Every column is addressed by index, so the grid must have at least 13 columns in this fixed
    ''' order. The method is called right after each PrikaziNew call.
    ''' </summary>
    Sub SrediGrid()
        dgGlava.Columns.Item(1).HeaderText = "ID"
        dgGlava.Columns.Item(2).HeaderText = MLString.ml_string(2192, "Naziv tvrtke")
        dgGlava.Columns.Item(3).HeaderText = MLString.ml_string(445, "Datum")
        dgGlava.Columns.Item(4).HeaderText = MLString.ml_string(236, "Mjesto troška")
        dgGlava.Columns.Item(5).HeaderText = MLString.ml_string(59, "Kasa")
        ' The caption of column 6 follows the radio state at the moment of the call, so it changes
        ' only when the grid is reloaded.
        If rbNefakturirano.Checked Then
            dgGlava.Columns.Item(6).HeaderText = MLString.ml_string(5222, "Broj R1")
        Else
            dgGlava.Columns.Item(6).HeaderText = MLString.ml_string(5223, "Broj fakture")
        End If
        dgGlava.Columns.Item(7).HeaderText = MLString.ml_string(633, "Iznos")
        dgGlava.Columns.Item(8).HeaderText = MLString.ml_string(5224, "IDKupca")
        dgGlava.Columns.Item(9).HeaderText = MLString.ml_string(2420, "Fakturirano")
        dgGlava.Columns.Item(11).HeaderText = MLString.ml_string(5225, "Fiskalni broj")
        dgGlava.Columns.Item(10).HeaderText = MLString.ml_string(5226, "Oslobođeno poreza")
        dgGlava.Columns.Item(10).Width = 70
        dgGlava.Columns.Item(10).SortMode = DataGridViewColumnSortMode.NotSortable

        ' Columns 1, 7, 8 and 12 end up hidden, but dgGlava_Click still compares columns 8 and 12
        ' when it groups invoiced rows.
        dgGlava.Columns.Item(1).Visible = False
        dgGlava.Columns.Item(12).Visible = False
        'Width
        dgGlava.Columns.Item(1).Width = dgGlava.Columns.Item(1).MinimumWidth
        dgGlava.Columns.Item(2).Width = 300
        dgGlava.Columns.Item(3).Width = 120
        dgGlava.Columns.Item(4).Width = 50
        dgGlava.Columns.Item(5).Width = 50
        dgGlava.Columns.Item(6).Width = 80
        dgGlava.Columns.Item(7).Width = 95
        dgGlava.Columns.Item(7).Visible = False
        dgGlava.Columns.Item(8).Visible = False
        dgGlava.Columns.Item(9).Width = 95
        dgGlava.Columns.Item(11).Width = 173

        'Format
        dgGlava.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgGlava.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgGlava.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgGlava.Columns.Item(3).DefaultCellStyle.Format = "G"
        dgGlava.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgGlava.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgGlava.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgGlava.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' DBNull amounts show as the fixed text "0,00" with a decimal comma, whatever the current
        ' culture.
        dgGlava.Columns.Item(7).DefaultCellStyle.NullValue = "0,00"
        dgGlava.Columns.Item(7).DefaultCellStyle.Format = "N2"
        dgGlava.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgGlava.Columns.Item(9).DefaultCellStyle.NullValue = "0,00"
        dgGlava.Columns.Item(9).DefaultCellStyle.Format = "N2"
        dgGlava.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'DO NOT SORT
        dgGlava.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(6).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(7).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(9).SortMode = DataGridViewColumnSortMode.NotSortable
        dgGlava.Columns.Item(11).SortMode = DataGridViewColumnSortMode.NotSortable

    End Sub


    ''' <summary>
    ''' The invoiced radio maps to 1 and anything else to 0, the same mapping the customer change
    ''' uses.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        PrikaziNew(IIf(rbFakturirano.Checked, 1, 0))
        SrediGrid()
    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub cboKupac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKupac.GotFocus
        ' Selecting the whole text lets typing replace the current customer name.
        Me.cboKupac.Select(0, Len(Me.cboKupac.Text))
    End Sub

    Private Sub cboKupac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKupac.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, just as Tab does.
            SendKeys.Send(vbTab)
            Exit Sub
        End If
    End Sub
    Private Sub cboKupac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKupac.LostFocus
    End Sub

    Private Sub cboKupac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKupac.SelectedIndexChanged
        ' Any exception in this handler, whether from the query or from grid access, is swallowed.
        ' The controls are left as they were when the error arose.
        Try
            ' ID 0 is the all-customers row. Grouped mode is forced off and locked, and the tick
            ' checkbox and the VI button are hidden.
            If cboKupac.SelectedValue = 0 Then

                rbZbirnoNE.Checked = True

                Me.rbZbirnoDA.Enabled = False
                Me.rbZbirnoNE.Enabled = False
                chkOznaciRacune.Visible = False
                chkOznaciRacune.Checked = False
                btnFakturirajVI.Visible = False
            Else
                Me.rbZbirnoDA.Enabled = True
                Me.rbZbirnoNE.Enabled = True

                ' The tick checkbox is offered only in grouped, not-invoiced mode, and it always
                ' starts unchecked.
                If rbZbirnoDA.Checked And rbNefakturirano.Checked Then
                    chkOznaciRacune.Visible = True
                    chkOznaciRacune.Checked = False
                Else
                    chkOznaciRacune.Visible = False
                    chkOznaciRacune.Checked = False
                End If
                Dim tabVI As DataTable
                tabVI = Nothing
                ' Looks for a 'GI' template with smjer 1 that links the selected cost centre and
                ' customer. Because of the inner joins, matching rows must also exist in
                ' MT_DobavljacMAP, MT and Adresar. Both ids go into the text through CInt.
                tabVI = SelectResult(" Select MT.NazivMT,Adresar.NazivTvrtke, mtvi.MT,mtvi.idpartner,mtvi.server,mtvi.baza,mtvi.korisnik,mtvi.port," & _
                                       " mt_dobmap.KasaFaktura,mt_dobmap.KasaCjenika,mt_dobmap.Stol,mt_dobmap.Porez,mt_dobmap.Operater" & _
                                       " from MT_VanjskiInterface mtvi" & _
                                       " inner join VanjskiInterface_Templ vitmp on vitmp.id_vi_templ=mtvi.id_vi_templ" & _
                                       " inner join MT_DobavljacMAP mt_dobmap on mt_dobmap.MT=mtvi.MT and mt_dobmap.iddobavljac=mtvi.idpartner" & _
                                       " inner join MT on MT.MT=mtvi.MT" & _
                                       " inner join Adresar on Adresar.ID=mtvi.idpartner" & _
                                       " where mtvi.MT=" & CInt(cboMT.SelectedValue) & " and vitmp.naziv_vi_templ='GI' and vitmp.smjer=1" & _
                                       " and mtvi.idpartner=" & CInt(Me.cboKupac.SelectedValue), Nothing, True)


                ' The VI invoicing button appears only when that lookup finds at least one row.
                If tabVI.Rows.Count > 0 Then
                    btnFakturirajVI.Visible = True
                Else
                    btnFakturirajVI.Visible = False
                End If

                '*************************************
                '*************************************
            End If

            ' Reloads in the mode chosen by the radios, so a customer change refreshes the grid at
            ' once.
            If rbNefakturirano.Checked Then
                PrikaziNew(0)
            Else
                PrikaziNew(1)
            End If

            SrediGrid()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub dgGlava_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgGlava.Click
        If rbNefakturirano.Checked Then
            ' Without grouped invoicing only one receipt may be ticked at a time, so the ticks on
            ' the other rows are cleared before toggling.
            If rbZbirnoNE.Checked Then
                For i As Integer = 0 To dgGlava.RowCount - 1
                    If Not dgGlava.Rows(i).Selected Then dgGlava.Rows(i).Cells("Odabir").Value = False
                Next
            End If

            If Me.dgGlava.RowCount > 0 Then


                ' Toggles the tick on the first selected row. In grouped mode other ticks are not
                ' cleared, so several rows can be ticked together.
                If Me.dgGlava.SelectedRows(0).Cells("Odabir").Value = True Then
                    Me.dgGlava.SelectedRows(0).Cells("Odabir").Value = False
                Else
                    Me.dgGlava.SelectedRows(0).Cells("Odabir").Value = True
                End If


            End If
        Else
            For i As Integer = 0 To dgGlava.RowCount - 1
                ' In invoiced mode, rows that match the selected row in columns 6, 8 and 12 are
                ' ticked and all others are cleared. For example, if the clicked row has 15 in
                ' column 6 and 42 in column 8, every row with 15, 42 and the same column 12 value
                ' is ticked. Clicking again never unticks them.
                If dgGlava.Rows(i).Cells(6).Value = dgGlava.SelectedRows(0).Cells(6).Value And dgGlava.Rows(i).Cells(8).Value = dgGlava.SelectedRows(0).Cells(8).Value And dgGlava.Rows(i).Cells(12).Value = dgGlava.SelectedRows(0).Cells(12).Value Then
                    dgGlava.Rows(i).Cells("Odabir").Value = True
                Else
                    dgGlava.Rows(i).Cells("Odabir").Value = False
                End If
            Next
            ' The clicked row is then ticked outright, even if its own comparison failed.
            If Me.dgGlava.RowCount > 0 Then
                dgGlava.SelectedRows(0).Cells("Odabir").Value = True
            End If
        End If
    End Sub


End Class
