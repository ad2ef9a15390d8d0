''' <summary>
''' Lets the user pick an active cost centre and a valid-from date in a modal dialog and returns
''' them as a one-row table. The caller uses find_mt_datum, which defaults the date, presets the
''' cancel flag and shows the form. Load fills the list, the buttons set the flag and close, and the
''' result is read from the controls after the dialog returns.
''' </summary>
Public Class frm_kopiranje_menu_priprema

    ''' <summary>
    ''' Starts True before each showing, so closing the window any other way than OK counts as
    ''' Cancel.
    ''' </summary>
    Dim mbCancel As Boolean

    Private Sub frm_kopiranje_menu_priprema_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtTmp As DataTable = modSmartOffice.SelectResult("SELECT MT, NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dtTmp
        cboMT.DisplayMember = "NazivMT"
        ' SelectedValue then yields the MT column, not the displayed name.
        cboMT.ValueMember = "MT"
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        mbCancel = False
        Me.Close()
    End Sub

    Public Function find_mt_datum() As DataTable
        ' Defaults to this time tomorrow, keeping the current time of day.
        dtpVrijediOd.EditValue = DateAdd(DateInterval.Day, 1, DateTime.Now)
        mbCancel = True
        Me.ShowDialog()
        Dim dtNew As New DataTable
        'Create DataColumn objects.
        Dim column As DataColumn

        column = New DataColumn("MT", GetType(Int32))
        dtNew.Columns.Add(column)
        column = New DataColumn("VrijediOd", GetType(DateTime))
        dtNew.Columns.Add(column)
        ' With no cost centre chosen (text that matches no entry, or no active one), OK counts as Cancel.
        If Not mbCancel AndAlso cboMT.SelectedValue IsNot Nothing Then
            Dim row As DataRow = dtNew.NewRow
            row("MT") = cboMT.SelectedValue
            row("VrijediOd") = dtpVrijediOd.EditValue
            dtNew.Rows.Add(row)
            ' Callers get the table only on OK with a chosen cost centre, and Nothing otherwise.
            Return dtNew
        Else
            Return Nothing
        End If


    End Function

End Class
