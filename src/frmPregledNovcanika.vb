' Lets the user review closed till sessions for one MT and a date range, and the payments recorded
' under each session. On load, the MT combo is filled and the range defaults to the current month.
' The show button first empties both detail grids through Prazni and then fills the session grid.
' Clicking a session row fills the two detail grids for that session's ID. Each detail grid gets a
' red total row added in code.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Public Class frmPregledNovcanika

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledNovcanika_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        ' Only active MT rows are offered. ValueMember makes cboMT.SelectedValue return the MT
        ' key, which the session query inserts directly into its filter.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default range runs from day 1 to the last day of the current month. For a 30-day
        ' month, DaysInMonth returns 30, so the range ends on day 30.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable = Nothing
        Dim i As Integer

        ' Clearing the detail grids first stops them from still showing the totals of a session
        ' from the previous list.
        Prazni()

        ' The end date is compared as the day after dtpDatumDo at midnight, with an exclusive <. A
        ' session closed late on the last selected day is therefore still included. The GROUP BY
        ' lists every selected column, so exact duplicate rows from the joins collapse into one.
        Try
            ' The left join keeps sessions whose operator has no Operateri row, while the inner
            ' join drops sessions whose till is not in Brivovik.
            dt = SelectResult(" Select NovcanikG.ID,NovcanikG.Operater as IDDjelatnika,Operateri.ImeOperatera as Djelatnik, " & _
                    "NovcanikG.Kasa,Brivovik.NazivBrivovik,NovcanikG.RB,NovcanikG.DatumZaklj, NovcanikG.UserZaklj,NovcanikG.DatumOtklj,NovcanikG.UserOtklj " & _
                    "from NovcanikG " & _
                    "left join Operateri on NovcanikG.Operater = Operateri.ID " & _
                    "inner join Brivovik on Brivovik.BrBrivovik = NovcanikG.Kasa " & _
                    "where NovcanikG.MT = " & cboMT.SelectedValue & " and NovcanikG.DatumZaklj >= '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and NovcanikG.DatumZaklj < '" & Format(dtpDatumDo.Value.Date.AddDays(1), "yyyy-MM-dd HH:mm:ss") & "'" & _
                    " group by NovcanikG.ID,NovcanikG.Operater,Operateri.ImeOperatera," & _
                    " NovcanikG.Kasa,Brivovik.NazivBrivovik,NovcanikG.RB,NovcanikG.DatumZaklj," & _
                    " NovcanikG.UserZaklj,NovcanikG.DatumOtklj,NovcanikG.UserOtklj" & _
                    " order by NovcanikG.Operater,NovcanikG.Kasa,NovcanikG.RB", Nothing, True)

            dgvNovcanikG.DataSource = dt
            ' With no row selected, the detail grids stay empty until the user clicks a session.
            dgvNovcanikG.ClearSelection()

            ' Sessions with any UserOtklj value are painted red with white text.
            For i = 0 To dgvNovcanikG.Rows.Count - 1
                If dgvNovcanikG.Rows(i).Cells("UserOtklj").Value <> "" Then
                    dgvNovcanikG.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    dgvNovcanikG.Rows(i).DefaultCellStyle.ForeColor = Color.White
                End If
            Next

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5036, "GREŠKA PRI PRIKAZU REALIZACIJE NOVČANIKA") & vbCrLf & vbCrLf & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Prazni()
        Dim dt As DataTable = Nothing

        Try
            ' ID=-1 returns no rows, only the column schema, so the grid keeps its columns but
            ' shows nothing.
            dt = SelectResult("Select IDPlacanja,NazivPlacanja,Iznos from NovcanikS where ID=-1", Nothing, True)
            dgvNovcanikS.DataSource = dt
            dgvNovcanikS.ClearSelection()
            ' The columns are aliased with a trailing 1 so that they match the column names
            ' dgvPlacanja uses elsewhere in this form.
            dt = SelectResult("Select IDPlacanja as IDPlacanja1,NazivPlacanja as NazivPlacanja1,Iznos as Iznos1 from NovcanikS where ID=-1", Nothing, True)
            dgvPlacanja.DataSource = dt
            dgvPlacanja.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvNovcanikG_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvNovcanikG.CellContentClick
    End Sub

    ''' <summary>
    ''' Reads the session ID from the first selected row. If no row is selected, the indexer throws
    ''' and the catch shows the error message instead.
    ''' </summary>
    Private Sub dgvNovcanikG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvNovcanikG.Click
        Dim dt As DataTable = Nothing
        Dim ukupno As Decimal = 0.0
        Dim dr As DataRow

        Try

            dt = SelectResult("Select IDPlacanja,NazivPlacanja,Iznos from NovcanikS where ID=" & dgvNovcanikG.SelectedRows(0).Cells("ID").Value & _
                              " order by IDPlacanja", Nothing, True)

            ' Adds up Iznos over the returned lines before the total row is appended. For example,
            ' lines of 100 and 50.5 give a total of 150.5.
            For i = 0 To dt.Rows.Count - 1
                ukupno += dt.Rows(i).Item("Iznos")
            Next
            ' The total row uses IDPlacanja -1 as a marker. The colouring loop below uses that
            ' marker to find it.
            dr = dt.NewRow
            dr.Item("IDPlacanja") = -1
            dr.Item("NazivPlacanja") = "Ukupno:"
            dr.Item("Iznos") = ukupno
            dt.Rows.Add(dr)

            dgvNovcanikS.DataSource = dt
            dgvNovcanikS.ClearSelection()
            For i = 0 To dgvNovcanikS.Rows.Count - 1
                If dgvNovcanikS.Rows(i).Cells("IDPlacanja").Value = -1 Then
                    dgvNovcanikS.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    dgvNovcanikS.Rows(i).DefaultCellStyle.ForeColor = Color.White
                End If
            Next

            ' Sums payments per payment type from two sources: RacuniP (through RacuniG) and
            ' MPRPlacanja (through MPRGlava), both linked by IDNovcanika. UNION ALL keeps both
            ' results, so a payment type used in both sources appears as two rows. The ORDER BY
            ' sorts the combined result by the aliased column.
            dt = SelectResult(" Select RacuniP.IDPlacanja as IDPlacanja1,VrstePlacanja.Naziv as NazivPlacanja1,isnull(SUM(RacuniP.Iznos),0) as Iznos1 " & _
                                  "from RacuniP inner join VrstePlacanja on RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                                  "inner join RacuniG on RacuniG.ID = RacuniP.ID " & _
                                  "where RacuniG.IDNovcanika = " & dgvNovcanikG.SelectedRows(0).Cells("ID").Value & _
                                  " group by RacuniP.IDPlacanja,VrstePlacanja.Naziv" & _
                                  " UNION ALL" & _
                                  " Select MPRPlacanja.IDPlacanja as IDPlacanja1,VrstePlacanja.Naziv as NazivPlacanja1,isnull(SUM(MPRPlacanja.Iznos),0) as Iznos1" & _
                                  " from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                  " inner join MPRGlava on MPRGlava.ID = MPRPlacanja.ID" & _
                                  " where MPRGlava.IDNovcanika = " & dgvNovcanikG.SelectedRows(0).Cells("ID").Value & _
                                  " group by MPRPlacanja.IDPlacanja,VrstePlacanja.Naziv" & _
                                  " order by IDPlacanja", Nothing, True)
            ' The running total is reset here, otherwise the second grid's total would include the
            ' first grid's sum.
            ukupno = 0.0
            For i = 0 To dt.Rows.Count - 1
                ukupno += dt.Rows(i).Item("Iznos1")
            Next
            dr = dt.NewRow
            dr.Item("IDPlacanja1") = -1
            dr.Item("NazivPlacanja1") = "Ukupno:"
            dr.Item("Iznos1") = ukupno
            dt.Rows.Add(dr)

            dgvPlacanja.DataSource = dt
            dgvPlacanja.ClearSelection()

            For i = 0 To dgvPlacanja.Rows.Count - 1
                ' The same -1 marker picks out this grid's total row.
                If dgvPlacanja.Rows(i).Cells("IDPlacanja1").Value = -1 Then
                    dgvPlacanja.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    dgvPlacanja.Rows(i).DefaultCellStyle.ForeColor = Color.White
                End If
            Next

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5037, "GREŠKA PRI PREGLEDU PRIJAVLJENE REALIZACIJE NOVČANIKA") & vbCrLf & vbCrLf & ex.Message, ml_string(5038, "PREGLED NOVČANIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After the designer builds the controls, the back colour comes from postavi_boje.
    ''' DevExpress.XtraEditors.Controls.Localizer.Active is a shared property, so assigning
    ''' MsgBoxLocalizer affects every DevExpress editor in the process, not only this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
