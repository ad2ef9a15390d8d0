' Shows sales totals per shift for a chosen location and register over a date range. On load it
' fills the location list, then calls the value-changed handler directly to fill the register
' list, and sets the range to the current calendar month. Clicking show runs two queries. The
' first puts item amounts, summed per shift, into dgv1. The second puts payment amounts, summed
' per day, register, shift and payment type, into dgv2. A register value of 0, the all-registers
' row, drops the Kasa filter from both queries.
Imports DevExpress.XtraEditors

Public Class frmPregledPoSmjenamaFin

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledPoSmjenamaFin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtPomocnaMT As DataTable
        ' Only active locations are listed, ordered by their MT code.
        dtPomocnaMT = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dtPomocnaMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Called directly so the register list is filled for the location shown once binding is
        ' set up.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day for any month length, so a 30-day month yields day 1 to
        ' day 30.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged
       
    End Sub
    ''' <summary>
    ''' Any exception here is swallowed, leaving cboKasa with whatever list and enabled state it had
    ''' before.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedValueChanged
        Try
            Dim tbl As DataTable
            ' The UNION adds a BrBrivovik 0 row meaning all registers; it appears only if the location
            ' has at least one register, and ordering by BrBrivovik puts it first.
            tbl = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", , True)
            cboKasa.DataSource = tbl
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            cboKasa.Enabled = True
        Catch ex As Exception

        End Try
       
    End Sub

    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        ' poruka_radim(False) is paired with poruka_radim(True) on both the success and the error
        ' path, and DoEvents lets the form repaint before the blocking queries run.
        poruka_radim(False)
        Application.DoEvents()

        Dim pom As DataTable
        Dim pomPlacanja As DataTable

        Try

            ' A value above 0 is one register; 0 is the all-registers row added by the UNION in
            ' cboMT_SelectedValueChanged.
            If cboKasa.SelectedValue > 0 Then
                ' The bounds run from 00:00:00 on the first day to 23:59:59 on the last, so
                ' receipts from any time of dtpDatumDo are included whatever time part the pickers
                ' hold.
                pom = SelectResult(" Select MPRGlava.Smjena, SUM(MPRStavke.Iznos) as Iznos " _
                                 & " from MPRGlava inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " _
                                 & " Where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                                 & " and MT = " & cboMT.SelectedValue _
                                 & " and Kasa = " & cboKasa.SelectedValue _
                                 & " Group by MPRGlava.Smjena " _
                                 & " Order by MPRGlava.Smjena ", Nothing, True)
            Else
                ' Without the Kasa filter, every register of the location is summed together into
                ' one total per shift.
                pom = SelectResult(" Select MPRGlava.Smjena, SUM(MPRStavke.Iznos) as Iznos " _
                                 & " from MPRGlava inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " _
                                 & " Where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                                 & " and MT = " & cboMT.SelectedValue _
                                 & " Group by MPRGlava.Smjena " _
                                 & " Order by MPRGlava.Smjena ", Nothing, True)
            End If

            dgv1.DataSource = pom
            ' Clears the default highlighted row after rebinding.
            dgv1.ClearSelection()

            If cboKasa.SelectedValue > 0 Then

                ' The inner query groups by the full Datum timestamp but outputs only its
                ' yyyy-mm-dd part (style 120), so the outer query re-sums the rows that share a
                ' day. For example, two cash receipts at 08:00 and 14:00 on the same day and shift
                ' become one cash row.
                pomPlacanja = SelectResult(" Select a.Datum, a.NazivPlacanja,sum(a.IznosPlacanja) AS IznosPlacanja, a.Kasa, a.Smjena" _
                                 & " from (SELECT CONVERT(VARCHAR(10), MPRGlava.Datum, 120)as Datum, " _
                                 & " VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja, MPRGlava.Kasa, MPRGlava.Smjena" _
                                 & " FROM MPRGlava INNER JOIN " _
                                 & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID" _
                                 & " INNER JOIN" _
                                 & " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID" _
                                 & " WHERE MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                                 & " and MT = " & cboMT.SelectedValue _
                                 & " and Kasa = " & cboKasa.SelectedValue _
                                 & " GROUP BY MPRGlava.Datum,MPRGlava.Kasa, MPRGlava.Smjena,VrstePlacanja.Naziv)a" _
                                 & " group by a.Datum,a.Kasa,a.Smjena,a.NazivPlacanja" _
                                 & " order by a.Datum,a.Kasa,a.Smjena", Nothing, True)
            Else
                ' Kasa stays in the output and grouping here, so with all registers selected each
                ' register still gets its own rows per day and shift.
                pomPlacanja = SelectResult(" Select a.Datum, a.NazivPlacanja,sum(a.IznosPlacanja) AS IznosPlacanja, a.Kasa, a.Smjena" _
                                  & " from (SELECT CONVERT(VARCHAR(10), MPRGlava.Datum, 120)as Datum, " _
                                  & " VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja, MPRGlava.Kasa, MPRGlava.Smjena" _
                                  & " FROM MPRGlava INNER JOIN " _
                                  & " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID" _
                                  & " INNER JOIN" _
                                  & " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID" _
                                  & " WHERE MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" _
                                  & " and MT = " & cboMT.SelectedValue _
                                  & " GROUP BY MPRGlava.Datum,MPRGlava.Kasa, MPRGlava.Smjena,VrstePlacanja.Naziv)a" _
                                  & " group by a.Datum,a.Kasa,a.Smjena,a.NazivPlacanja" _
                                  & " order by a.Datum,a.Kasa,a.Smjena", Nothing, True)
            End If

            dgv2.DataSource = pomPlacanja

            poruka_radim(True)

        Catch ex As Exception

            poruka_radim(True)
            ' ml_string takes a text number and a fallback text; the exception message is appended
            ' on a new line.
            XtraMessageBox.Show(MLString.ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & ex.Message, MLString.ml_string(5085, "FIN. PREGLED PO SMJENAMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click

    End Sub


End Class
