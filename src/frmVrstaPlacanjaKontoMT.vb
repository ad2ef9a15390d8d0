''' <summary>
''' Lets the user keep, for one payment type, an account code (konto) for each cost centre (MT). The
''' constructor stores the payment type id and description. Load fills the cost-centre combo and the
''' grid of existing rows. Clicking a grid row copies it into the editors and remembers its id. Save
''' then inserts when that id is 0 and updates otherwise. After every successful save the grid is
''' reloaded and the editors are cleared.
''' </summary>
Public Class frmVrstaPlacanjaKontoMT
    ''' <summary>
    ''' Payment type id passed to the constructor; it filters the grid and is written by both insert
    ''' and update.
    ''' </summary>
    Dim IDplacanjaX As Integer
    Dim OpisPlacanja As String
    ''' <summary>
    ''' Decides what Save does: 0 means insert, nonzero means update that row. It is set by a grid
    ''' click and reset to 0 by the new-entry button and after each successful save.
    ''' </summary>
    Dim IdVrpKonto As Integer

    Public Sub New(ByVal _idplacanja As Integer, ByVal _opis As String)
        MyBase.New()
        'This call is required by Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        IDplacanjaX = _idplacanja
        OpisPlacanja = _opis

    End Sub

    Private Sub frmVrstaPlacanjaKontoMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The ValueMember MT is what SelectedValue returns, and that value is concatenated into
        ' the save statements.
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        lblNazivArtikla.Text = OpisPlacanja
        InitPodKonta()
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the rows for this payment type. It is called on load and after each
    ''' save. Clearing the selection leaves no row chosen until the user clicks one.
    ''' </summary>
    Public Sub InitPodKonta()
        Dim tb As DataTable

        tb = modSmartOffice.SelectResult("SELECT vpk.*,mt.NazivMT FROM dbo.VrstePlacanja_KontaMT vpk LEFT JOIN mt ON vpk.mt=mt.mt WHERE vpk.IDPlacanja=" & IDplacanjaX, Nothing, True)

        dgvKonta.DataSource = tb
        dgvKonta.ClearSelection()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgvKonta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvKonta.Click
        ' With no selected row, for example right after a reload, the editors and IdVrpKonto stay
        ' unchanged.
        If dgvKonta.RowCount > 0 AndAlso dgvKonta.SelectedRows.Count > 0 Then
            IdVrpKonto = dgvKonta.SelectedRows(0).Cells("id_konto_vpr_mt").Value
            cboMT.SelectedValue = dgvKonta.SelectedRows(0).Cells("MT").Value
            txtKonto.Text = dgvKonta.SelectedRows(0).Cells("konto").Value
        End If

    End Sub

    Private Sub btnNoviUnos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoviUnos.Click
        IdVrpKonto = 0
        cboMT.SelectedValue = 0
        txtKonto.Text = ""
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim StrCommand As String = ""
        ' Created with empty text on the shared myConnection; each branch sets its own text and
        ' parameter, and the connection is used as it is.
        Dim myCmd As New SqlClient.SqlCommand(StrCommand, myConnection)
        Dim tb As DataTable

        ' The duplicate check runs only for inserts. For example, if MT 3 already has a row for
        ' this payment type, a warning is shown and nothing is inserted.
        If IdVrpKonto = 0 Then
            tb = modSmartOffice.SelectResult("Select * from VrstePlacanja_KontaMT where MT=" & cboMT.SelectedValue & " and IDPlacanja=" & IDplacanjaX, Nothing, True)

            If tb.Rows.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5833, "Za odabrano MT i vrstu plaćanja već postoji definicija konta !"), MLString.ml_string(5834, "Konta za vrste plaćanja po MT"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Try
                StrCommand = " INSERT INTO VrstePlacanja_KontaMT ( MT,IDPlacanja,konto)  VALUES ( " & cboMT.SelectedValue & "," & IDplacanjaX & ",@konto)"
                myCmd.CommandText = StrCommand
                myCmd.Parameters.Clear()
                ' Only konto is passed as a parameter; MT and the payment id are concatenated into
                ' the text.
                myCmd.Parameters.AddWithValue("@konto", txtKonto.Text)
                myCmd.ExecuteNonQuery()
                InitPodKonta()
                ' Same reset as btnNoviUnos, so the next save is an insert.
                IdVrpKonto = 0
                cboMT.SelectedValue = 0
                txtKonto.Text = ""

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5835, "Greška kod unosa nove definicije konta !"), MLString.ml_string(5834, "Konta za vrste plaćanja po MT"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try
        Else

            ' Unlike the insert branch, no check for an existing MT and payment-type pair runs
            ' before the update.
            Try
                ' The row is located by IdVrpKonto, the row selected in the grid, and takes the
                ' cost centre now chosen in the combo.
                StrCommand = " UPDATE VrstePlacanja_KontaMT SET MT=" & cboMT.SelectedValue & ",konto=@konto where id_konto_vrp_mt=" & IdVrpKonto & " and IDPlacanja=" & IDplacanjaX
                myCmd.CommandText = StrCommand
                myCmd.Parameters.Clear()
                myCmd.Parameters.AddWithValue("@konto", txtKonto.Text)
                myCmd.ExecuteNonQuery()
                InitPodKonta()
                IdVrpKonto = 0
                cboMT.SelectedValue = 0
                txtKonto.Text = ""

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5836, "Greška kod promjene definicije konta !"), MLString.ml_string(5834, "Konta za vrste plaćanja po MT"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End Try
        End If
    End Sub
End Class
