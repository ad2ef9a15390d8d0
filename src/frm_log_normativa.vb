' Lets the user pick a cost center (MT), an article id and a date range, then calls the
' log_normativa stored procedure with them. Loading fills the MT list and defaults the range to
' the current month. OK checks the article, builds four parameters and turns each returned row
' into one local row per comma-separated entry of its normativ field.
Imports System.Data.SqlClient

Public Class frm_log_normativa

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


   
    Private Sub frm_log_normativa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UNION adds a -1 entry labelled as all cost centers, and ordering by MT places it
        ' ahead of any non-negative MT.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"


        dtpOd.EditValue = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day, e.g. 30 for a 30-day month; OK reapplies the end-of-day
        ' time when it formats this value.
        dtpDo.EditValue = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"


    End Sub

    Private Sub txt_artikl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_artikl.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txt_artikl.Text = "" Then
                ' When the field is empty, Enter fills it from frmFindPLU.FindPLU; the Tab sent
                ' next moves focus on, which raises LostFocus and refreshes lbl_artikl.
                txt_artikl.Text = frmFindPLU.FindPLU(0, 999, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
            End If
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txt_artikl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_artikl.LostFocus
        lbl_artikl.Text = mNazivArtikla(txt_artikl.Text)

    End Sub

  
    Private Sub txt_artikl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_artikl.TextChanged

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If txt_artikl.Text = "" Then
            Poruka("Artikl ???") : Exit Sub
        End If

        Dim params(3) As SqlClient.SqlParameter
        params(0) = New SqlParameter("@mt", SqlDbType.Int)
        params(0).Value = cboMT.SelectedValue
        params(1) = New SqlParameter("@idArtikla", SqlDbType.Int)
        ' txt_artikl must hold an integer id; other text is rejected.
        Dim iArtikl As Integer
        If Not Integer.TryParse(txt_artikl.Text, iArtikl) Then
            Poruka("Artikl ???") : Exit Sub
        End If
        params(1).Value = iArtikl
        params(2) = New SqlParameter("@od_datuma", SqlDbType.DateTime)
        ' Both bounds go to the procedure as formatted text covering whole days, from midnight of
        ' the start date to 23:59:59 of the end date.
        params(2).Value = Format(dtpOd.EditValue, "yyyy-MM-dd 00:00:00")
        params(3) = New SqlParameter("@do_datuma", SqlDbType.DateTime)
        params(3).Value = Format(dtpDo.EditValue, "yyyy-MM-dd 23:59:59")


        Dim dt As DataTable = SelectFromSP("log_normativa", params, Nothing)

        Dim dtPocetni As Date = DateSerial(2000, 1, 1)

        Dim dt_Podaci As New DataTable("podaci")
        Dim dcBr As New DataColumn("rb", GetType(Integer))
        Dim dcPeriod As New DataColumn("period", GetType(String))
        Dim dcArtikl As New DataColumn("artikl", GetType(String))
        Dim dcNorm As New DataColumn("Normativ", GetType(Integer))

        dt_Podaci.Columns.Add(dcBr)
        dt_Podaci.Columns.Add(dcPeriod)
        dt_Podaci.Columns.Add(dcArtikl)
        dt_Podaci.Columns.Add(dcNorm)


        Dim iCnt As Integer = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("minDat") <> dtPocetni Then
                iCnt = iCnt + 1
            End If

            Dim dr_Podaci As DataRow = dt_Podaci.NewRow
            dr_Podaci.Item("rb") = i
            dr_Podaci.Item("period") = Format(dt.Rows(i).Item("minDat"), "dd.MM.yyyy") & " - " & Format(dt.Rows(i).Item("maxDat"), "dd.MM.yyyy")


            ' Each entry needs a '*'. The part before it goes to mNazivArtikla, and the part after
            ' names a column of the result row whose value becomes Normativ; e.g. "12*kol" reads
            ' that row's kol column.
            Dim Niz() As String = dt.Rows(i).Item("normativ").ToString.Split(",")
            For j As Integer = 0 To Niz.Length - 1
                ' For each entry after the first, the pending row is stored and a new one started
                ' with the same rb and period, so "a*x,b*y" yields two rows; the last is added
                ' after the loop.
                If j > 0 Then
                    dt_Podaci.Rows.Add(dr_Podaci)
                    Dim sPeriod As String = dr_Podaci.Item("period").ToString
                    dr_Podaci = dt_Podaci.NewRow
                    dr_Podaci.Item("rb") = i
                    dr_Podaci.Item("period") = sPeriod
                End If
                Dim Niz2() As String = Niz(j).ToString.Split("*")

                For k As Integer = 0 To Niz2.Length - 1
                    dr_Podaci.Item("artikl") = mNazivArtikla(Niz2(0))
                    dr_Podaci.Item("normativ") = dt.Rows(i).Item(Niz2(1))
                Next
            Next


            dt_Podaci.Rows.Add(dr_Podaci)

        Next
        
        
    End Sub


End Class
