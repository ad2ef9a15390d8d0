' Lists receipts for the MT chosen in cboMT (or all of them) within a date range, together with
' how many seconds each receipt came after the first and the last NarudzbeCook entry logged for
' it. Load fills the combo and sets default dates. btnPrikazi runs the query, binds the grid and
' calls SrediGrid, which highlights rows with a nonzero StornoVezaID and writes both averages to
' labels. A header click re-runs SrediGrid. A double click or btnPrikaziStavke opens the selected
' receipt's items in frmPregledPopustaZaPeriodStavke.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmPregledRacunaVremenski
    Private Sub prikaz_new()
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim SQL As String = ""
        lblprog.Text = "0 / 0"
        lblprog.Visible = True
        ' poruka_radim is called with False before the query and with True again on both the
        ' success and the error path, so the two calls always come as a pair.
        poruka_radim(False, "", "")
        Try
            ' The -1 value picks every MT, because the combo's extra row carries -1. The range
            ' runs from 00:00:00 on dtpOd to 23:59:59 on dtpDo. Prvi and Zadnji are the min and
            ' max VrijemeKucanja per receipt, leaving out status 99. The left joins keep receipts
            ' that have no entries, and their differences come back NULL. Example: first entry
            ' 12:00:00 and receipt time 12:05:30 give RazlikaPrvi = 330.
            SQL = "select rn.mt, rn.kasa, rn.id, rn.datum, rn.brracuna, rn.imeoperatera, rn.nazivmt, rn.storno," & _
            "Prvi.Prvi, Zadnji.Zadnji, DATEDIFF(ss, prvi.prvi, rn.datum) as RazlikaPrvi, " & _
            " DATEDIFF(ss, zadnji.zadnji, rn.datum) as RazlikaZadnji, rn.StornoVezaID " & _
            " from " & _
            "(select mprglava.id, mprglava.mt, mprglava.kasa, (MPRGlava.DatumRacuna + MPRGlava.Sat) datum, mprglava.brracuna, operateri.ImeOperatera, MT.nazivmt, " & _
            "mprglava.storno, mprglava.StornoVezaID from mprglava inner join operateri on mprglava.Operater = operateri.id inner join mt on mprglava.mt= mt.MT where (mprglava.mt=" & cboMT.SelectedValue & " or " & cboMT.SelectedValue & " =-1) and " & _
            "MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "') Rn " & _
            "Left Join " & _
            "(select IDRacuna, min(VrijemeKucanja) Prvi from NarudzbeCook where status <> 99 group by idracuna) Prvi " & _
            "on rn.id = Prvi.IDRacuna " & _
            "Left Join " & _
            "(select IDRacuna, max(VrijemeKucanja) Zadnji from NarudzbeCook where status <> 99 group by idracuna) Zadnji " & _
            "on rn.id = zadnji.IDRacuna " & _
            "order by MT, Kasa, Datum, BrRacuna"
            Dim dt As DataTable = SelectResult(SQL, Nothing, True)
            Me.dgv.DataSource = dt
            Me.dgv.ClearSelection()
            Dim NumRows As Integer = Me.dgv.RowCount
            ' Scrolls to the last row, which holds the latest receipts because of the ORDER BY.
            ' This only happens when there is more than one row.
            If NumRows > 1 Then
                Me.dgv.FirstDisplayedScrollingRowIndex = NumRows - 1
            End If
            System.Windows.Forms.Application.DoEvents()
            lblprog.Text = "0 / 0"
            lblprog.Visible = False
            ' Highlighting and averages are computed only once the new DataTable is bound, since
            ' SrediGrid reads the grid cells.
            SrediGrid()
            poruka_radim(True, "", "")
        Catch ex As Exception
            lblprog.Text = "0 / 0"
            lblprog.Visible = False
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbNewLine & ex.Message, ml_string(5163, "PREGLED RAČUNA VREMENSKI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmPregledRacunaVremenski_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT order by MT", Nothing, True)
        Me.cboMT.DataSource = dt
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' Defaults to the whole current month. DaysInMonth supplies the last day, for example 29
        ' for February in a leap year.
        dtpOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDo.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If Me.dgv.Rows.Count > 0 Then
            Me.btnPrikaziStavke.Enabled = True
        End If
    End Sub

    Private Sub dgv_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        ' A header click re-sorts the bound rows, so the red row styling and the averages are
        ' applied again.
        SrediGrid()
    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick
        If Me.dgv.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.dgv.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' PrikaziStavke reads SelectedRows(0) again for its header labels, so a row must stay
        ' selected.
        PrikaziStavke(Me.dgv.SelectedRows(0).Cells("ID").Value)
    End Sub

    Private Sub btnPrikaziStavke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaziStavke.Click
        If Me.dgv.Rows.Count = 0 Then
            Exit Sub
        End If
        If Me.dgv.SelectedRows.Count = 0 Then
            Poruka(ml_string(5130, "ODABERITE RAČUN"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
        PrikaziStavke(Me.dgv.SelectedRows(0).Cells("ID").Value)
    End Sub

    ''' <summary>
    ''' Loads the items of receipt mID ordered by BrStavke. It copies the selected grid row's MT
    ''' name, Kasa, Datum, BrRacuna and operator into the detail form and clears its amount labels.
    ''' The form is then shown modally. On any error only a generic message is shown, without the
    ''' exception text.
    ''' </summary>
    Private Sub PrikaziStavke(ByVal mID As Long)
        Dim SQL As String = ""
        Dim dt As DataTable = Nothing

        Try
            SQL = "Select BrStavke, NazivArtikla, Kolicina, MPC, Popust, Iznos  from MPRStavke where ID = " & mID & " order by BrStavke"
            dt = SelectResult(SQL, Nothing, True)
            frmPregledPopustaZaPeriodStavke.lblMT.Text = Me.dgv.SelectedRows(0).Cells("NazivMT").Value
            frmPregledPopustaZaPeriodStavke.lblKasa.Text = Me.dgv.SelectedRows(0).Cells("Kasa").Value
            frmPregledPopustaZaPeriodStavke.lblDatum.Text = Me.dgv.SelectedRows(0).Cells("Datum").Value
            frmPregledPopustaZaPeriodStavke.lblBrRacuna.Text = Me.dgv.SelectedRows(0).Cells("BrRacuna").Value
            frmPregledPopustaZaPeriodStavke.lblOperater.Text = Me.dgv.SelectedRows(0).Cells("ImeOperatera").Value
            frmPregledPopustaZaPeriodStavke.lblIznos.Text = ""
            frmPregledPopustaZaPeriodStavke.lblIznostxt.Text = ""
            frmPregledPopustaZaPeriodStavke.dgv.DataSource = dt
            frmPregledPopustaZaPeriodStavke.dgv.ClearSelection()
            frmPregledPopustaZaPeriodStavke.ShowDialog()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5066, "GREŠKA PRI PRIKAZU STAVKI !"), ml_string(5067, "PREGLED POPUSTA STAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SrediGrid()
        If Me.dgv.Rows.Count = 0 Then Exit Sub
        Dim difPrvi As Long = 0
        Dim difZadnji As Long = 0
        Dim difPrviCount As Long = 0
        Dim difZadnjiCount As Long = 0
        ' Rows with a NULL difference have no kitchen entries. They are left out of both the sum
        ' and the count, so they do not pull the averages toward zero.
        For i As Integer = 0 To Me.dgv.Rows.Count - 1
            If Me.dgv.Rows(i).Cells("StornoVezaID").Value <> 0 Then
                Me.dgv.Rows(i).DefaultCellStyle.BackColor = Color.Red
            End If
            If Not IsDBNull(Me.dgv.Rows(i).Cells("RazlikaPrvi").Value) Then
                ' Example: values 330 and 90 plus one NULL give difPrvi = 420 and difPrviCount =
                ' 2, so the label shows 210 sek.
                difPrvi += Me.dgv.Rows(i).Cells("RazlikaPrvi").Value
                difPrviCount += 1
            End If
            If Not IsDBNull(Me.dgv.Rows(i).Cells("RazlikaZadnji").Value) Then
                difZadnji += Me.dgv.Rows(i).Cells("RazlikaZadnji").Value
                difZadnjiCount += 1
            End If
        Next
        If difPrviCount = 0 Then
            ' Without this guard, 0/0 on Long operands would produce Double NaN, and CInt of NaN
            ' throws.
            Me.lblProsjekOdPrveNar.Text = "???"
        Else
            ' The / operator gives a Double, and CInt rounds halves to even, so 210.5 shows as
            ' 210.
            Me.lblProsjekOdPrveNar.Text = CInt(difPrvi / difPrviCount) & " sek"
        End If
        If difZadnjiCount = 0 Then
            Me.lblProsjekOdZadnjeNar.Text = "???"
        Else
            Me.lblProsjekOdZadnjeNar.Text = CInt(difZadnji / difZadnjiCount) & " sek"
        End If
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Makes MsgBoxLocalizer the active DevExpress localizer, so the XtraMessageBox dialogs on
        ' this form take their texts from it.
        Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
