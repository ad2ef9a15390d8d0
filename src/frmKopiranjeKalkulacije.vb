' Lets the user copy one calculation to other cost places (MT) chosen in a grid. PrikaziMT must
' run first: it fills DataGridView1 with one row per target MT, each carrying the same calculation
' ID. Clicking a row or the "select all" box sets each row's Odabir cell. btnKopiraj then calls
' modSmartOffice.KopirajKalkulaciju for every ticked row and colours that row's status cell.
' lblUdaljenaKonekcija holds the connection mode, where "0" means local and any other text is
' passed on as a connection value.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Public Class frmKopiranjeKalkulacije

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies to each ticked row in grid order, after a Yes/No confirmation.
    ''' </summary>
    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click

        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), _
                              ml_string(4304, "Kopiranje kalkulacije"), _
                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

            Exit Sub
        End If

        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim NovaKalk As Long = 0

        Try
            ' The Try wraps the whole loop, so an exception on one row stops the rows after it and
            ' shows one general error message.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1

                If DataGridView1.Rows(i).Cells("Odabir").Value = True Then

                    ' In local mode ("0") the call receives -1 and an empty string. Otherwise it
                    ' receives 40 and the label text. For example, with the label at "0" and a
                    ' ticked row whose MjestoT is 5, the call gets (ID, year, 5, -1, "").
                    NovaKalk = modSmartOffice.KopirajKalkulaciju(Convert.ToInt64(nudIDKalk.Value), _
                                                                 Convert.ToInt32(lblGodina.Text), _
                                                                 DataGridView1.Rows(i).Cells("MjestoT").Value, _
                                                                 IIf(lblUdaljenaKonekcija.Text = "0", -1, 40), _
                                                                 IIf(lblUdaljenaKonekcija.Text = "0", "", lblUdaljenaKonekcija.Text))

                    ' A non-zero return counts as success. Column 3 is the "Status kopiranja"
                    ' column set up in PrikaziMT.
                    If NovaKalk <> 0 Then
                        DataGridView1.Rows(i).Cells(3).Style.BackColor = Color.Green
                        DataGridView1.Rows(i).Selected = False
                        poruka_radim(True, "", "")
                        Poruka(ml_string(4438, "KALKULACIJA USPJEŠNO KOPIRANA !"))
                    Else
                        DataGridView1.Rows(i).Cells(3).Style.BackColor = Color.Red
                        DataGridView1.Rows(i).Selected = False
                        poruka_radim(True, "", "")
                        Poruka(ml_string(4439, "KALKULACIJA NIJE KOPIRANA !"))
                    End If

                Else
                    ' Unticked rows are also marked red, so after a run every row shows a colour.
                    DataGridView1.Rows(i).Cells(3).Style.BackColor = Color.Red
                    DataGridView1.Rows(i).Selected = False
                End If

            Next
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4440, "GREŠKA KOD KOPIRANJA KALKULACIJE NA ŽELJENA MJESTA TROŠKA."))
        End Try
        poruka_radim(True, "", "")

    End Sub

    ''' <summary>
    ''' Resets the mode to local, so a later showing of this form starts local unless the caller
    ''' sets the label again.
    ''' </summary>
    Private Sub frmKopiranjeKalkulacije_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        lblUdaljenaKonekcija.Text = "0"

    End Sub

    Private Sub frmKopiranjeKalkulacije_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Loads the target MT list. The caller sets nudIDKalk, chkDeviznaKalk and lblUdaljenaKonekcija
    ''' before calling this.
    ''' </summary>
    Public Sub PrikaziMT(ByVal mSQLConnectionString As Object)

        'grid MT - mjesta troška
        Dim sqlStr As String = ""
        Dim sqlConn As New SqlConnection()
        Dim sqlcmd As New SqlCommand(sqlStr, sqlConn)
        Dim dt As New DataTable
        sqlConn.ConnectionString = mSQLConnectionString

        Try
            sqlConn.Open()
            sqlcmd.Connection = sqlConn
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
            ' If the connection fails, the grid keeps its earlier contents.
            Exit Sub
        End Try

        ' chkDeviznaKalk picks which source form's cboMT supplies the current MT.
        If chkDeviznaKalk.Checked Then
            If lblUdaljenaKonekcija.Text = "0" Then
                ' In local mode the source MT is left out, so a calculation cannot be copied onto
                ' its own MT. In remote mode every MT is listed. The calculation ID is written
                ' into the SQL text as a constant column, and NoviBrojKalk starts empty.
                sqlcmd.CommandText = "Select " & nudIDKalk.Value & " as IDKalk, NazivMT as NovoMT, '' as NoviBrojKalk, MT as MjestoT from MT WHERE MT <> @MT"
                sqlcmd.Parameters.AddWithValue("@MT", frmPrimkaKalkulacijaDev.cboMT.SelectedValue)
            Else
                sqlcmd.CommandText = "Select " & nudIDKalk.Value & " as IDKalk, NazivMT as NovoMT, '' as NoviBrojKalk, MT as MjestoT from MT"
            End If
        Else
            If lblUdaljenaKonekcija.Text = "0" Then
                sqlcmd.CommandText = "Select " & nudIDKalk.Value & " as IDKalk, NazivMT as NovoMT, '' as NoviBrojKalk, MT as MjestoT from MT WHERE MT <> @MT"
                sqlcmd.Parameters.AddWithValue("@MT", frmKalkulacijaTrg.cboMT.SelectedValue)
            Else
                sqlcmd.CommandText = "Select " & nudIDKalk.Value & " as IDKalk, NazivMT as NovoMT, '' as NoviBrojKalk, MT as MjestoT from MT"
            End If
        End If

        Try
        Dim dr As SqlDataReader = sqlcmd.ExecuteReader
        dt.Load(dr)
        DataGridView1.DataSource = dt
        dt = Nothing

        ' A freshly loaded grid starts with "select all" cleared.
        chkOznaciSve.Checked = False

        ' Columns are set up by position: 1 to 4 follow the SELECT order, and column 0 is taken as
        ' the Odabir column.
        DataGridView1.Columns(1).HeaderText = ml_string(4441, "ID kalkulacije koja se kopira")
        DataGridView1.Columns(1).Width = 120
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DataGridView1.Columns(2).HeaderText = ml_string(4442, "Naziv MT na koje se kopira")
        DataGridView1.Columns(2).Width = 296
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView1.Columns(3).HeaderText = ml_string(4443, "Status kopiranja")
        DataGridView1.Columns(3).Width = 80

        DataGridView1.Columns(4).HeaderText = ml_string(4444, "Broj MT na koje se kopira")
        DataGridView1.Columns(4).Width = 80
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Finally
            ' The connection is closed even if loading or column setup throws.
            If sqlConn.State = ConnectionState.Open Then
                sqlConn.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Ignores clicks on headers or empty space, so only a click on a cell toggles the selection.
    ''' </summary>
    Private Sub DataGridView1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.HitTest(DataGridView1.PointToClient(Control.MousePosition).X, DataGridView1.PointToClient(Control.MousePosition).Y).Type <> DataGridViewHitTestType.Cell Then Exit Sub

        If DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        ' Toggles the first selected row. Clearing a tick also clears "select all", so the box no
        ' longer claims that every row is ticked. Ticking a row does not set the box again.
        If DataGridView1.SelectedRows(0).Cells("Odabir").Value = True Then
            DataGridView1.SelectedRows(0).Cells("Odabir").Value = False
            chkOznaciSve.Checked = False
        Else
            DataGridView1.SelectedRows(0).Cells("Odabir").Value = True
        End If

    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so setting Checked from code (in PrikaziMT or
    ''' the row click) does not tick or clear every row.
    ''' </summary>
    Private Sub chkOznaciSve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.Click

        If chkOznaciSve.Checked = True Then
            If DataGridView1.Rows.Count > 0 Then
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(i).Cells("Odabir").Value = True
                Next
            End If
        Else
            If DataGridView1.Rows.Count > 0 Then
                For i As Integer = 0 To DataGridView1.Rows.Count - 1
                    DataGridView1.Rows(i).Cells("Odabir").Value = False
                Next
            End If
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Applies the colour returned by postavi_boje and installs MsgBoxLocalizer as the active
        ' DevExpress localizer.
        BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
