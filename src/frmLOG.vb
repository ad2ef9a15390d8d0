''' <summary>
''' Read-only view of the LOG table that LOG() writes, filtered by period, MT, register (-1 = all)
''' and operator.
''' </summary>
Public Class frmLOG

    Private Sub frmLOG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLOG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The blank row with MT 0 is inserted at the top so the combo can offer "no MT filter".
        ' Ucitaj skips the MT condition for that value.
        Dim dtMT As DataTable = my_mt()
        Dim r As DataRow = dtMT.NewRow()
        r("MT") = 0
        r("NazivMT") = ""
        dtMT.Rows.InsertAt(r, 0)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpOd.Value = Date.Today
        ' Tomorrow minus one second is 23:59:59 today. With the inclusive Datum<=@Do, the default
        ' period covers the whole of today, from 00:00:00 to 23:59:59.
        dtpDo.Value = Date.Today.AddDays(1).AddSeconds(-1)
        ' NumericUpDown throws when the value is below its Minimum, so this needs the control to
        ' allow -1.
        nudKasa.Value = -1
        Ucitaj()
    End Sub

    Private Sub btnTrazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrazi.Click
        Ucitaj()
    End Sub

    ''' <summary>
    ''' Shows the LOG rows of the period, newest first; MT 0, register -1 and an empty operator
    ''' mean no filter on that column.
    ''' </summary>
    Public Sub Ucitaj()
        Dim sSQL As String = "Select ID, Datum, MT, Kasa, Operater, Aplikacija, Akcija, PC from LOG where Datum>=@Od and Datum<=@Do"
        Dim vcmd As New SqlClient.SqlCommand("", myConnection)
        ' The dates are sent as text in a fixed pattern, so the value does not depend on the PC's
        ' culture. The server converts the text when it compares it with Datum.
        vcmd.Parameters.AddWithValue("@Od", Format(dtpOd.Value, "yyyy-MM-dd HH:mm:ss"))
        vcmd.Parameters.AddWithValue("@Do", Format(dtpDo.Value, "yyyy-MM-dd HH:mm:ss"))
        ' SelectedValue can be Nothing when the MT list has no rows. The blank row's 0 also skips
        ' the filter.
        If cboMT.SelectedValue IsNot Nothing AndAlso CLng(cboMT.SelectedValue) <> 0 Then
            sSQL &= " and MT=@MT"
            vcmd.Parameters.AddWithValue("@MT", CInt(cboMT.SelectedValue))
        End If
        ' Only a negative value means all registers, so register 0 is filtered like any other.
        If nudKasa.Value >= 0 Then
            sSQL &= " and Kasa=@Kasa"
            vcmd.Parameters.AddWithValue("@Kasa", CInt(nudKasa.Value))
        End If
        If Trim(txtOperater.Text) <> "" Then
            sSQL &= " and Operater like @Operater"
            ' Wildcards on both sides match any operator name containing the typed text, so "ana"
            ' matches "Ivana".
            vcmd.Parameters.AddWithValue("@Operater", "%" & Trim(txtOperater.Text) & "%")
        End If
        ' ORDER BY is appended only after every optional filter, because all WHERE conditions must
        ' come before it.
        vcmd.CommandText = sSQL & " order by Datum desc"
        Try
            Dim dt As New DataTable
            Dim rdr As SqlClient.SqlDataReader = vcmd.ExecuteReader()
            dt.Load(rdr)
            ' Closing the reader frees the shared myConnection for the next command.
            rdr.Close()
            dgv.DataSource = dt
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
