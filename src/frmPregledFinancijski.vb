' Loads cost-centre choices, defaults the period to the current month and shows the hotel option
' only when a stored setting enables it; the button runs FinPregled.
Partial Public Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form"
    Private Sub frmPregledFinancijski_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' UNION drops duplicate rows, so the synthetic MT 0 row appears once even though it is
        ' selected per MT row; ordering by column 1 sorts by MT.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan = 1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Val turns a non-numeric setting into 0, which selects the all-places row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day, so a 30-day month spans the 1st to the 30th.
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value

        chkHotel.Checked = False
        If GetSetting("Bratenex", "OM", "HotelTuristSoft", "0") = "1" Then
            chkHotel.Visible = True
        Else
            chkHotel.Visible = False
        End If
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        FinPregled()
    End Sub

#End Region


End Class
