' Lets the user pick linked companies in other countries from a grid and push this database's
' master data to each one's remote SQL Server. The list is loaded on form load, and a click on a
' row flips its Odabir check. btnSlanje_Click checks that this is the main database and that a row
' is checked, then asks for confirmation before calling Azuriraj. For each checked row, Azuriraj
' opens the primary or backup connection and runs a fixed sequence of send routines.
' AzurirajStatus appends progress to the row's Status cell and repaints the grid between steps.
Imports DevExpress.XtraEditors
Imports System.Threading
Imports System.Data.SqlClient

Public Class frmAzuriranjeMaticnihDrugeDrzave
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The form's back colour comes from postavi_boje. The DevExpress editor localizer is a
        ' static setting, so assigning MsgBoxLocalizer here affects every XtraEditors control in
        ' the process, not just this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    Private Sub frmAzuriranjeMaticnihDrugeDrzave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UcitajPovezanaPoduzeca()
    End Sub

    ''' <summary>
    ''' Fills the grid with one row per linked company and the name of its country. The inner join
    ''' on Drzave leaves out any company whose drzava value has no matching country.
    ''' </summary>
    Private Sub UcitajPovezanaPoduzeca()
        Try
            Dim ld As DataTable
            ld = modSmartOffice.SelectResult(" Select PovezanaPoduzeca.id ,PovezanaPoduzeca.naziv,Drzave.Drzava as NazivDrzave from PovezanaPoduzeca inner join Drzave on PovezanaPoduzeca.drzava=Drzave.ID order by ID", , True)
            dgv.DataSource = ld
            dgv.ClearSelection()
        Catch mEx As Exception
            ' A load failure only shows a message; the grid keeps whatever data source it had
            ' before.
            XtraMessageBox.Show(MLString.ml_string(3578, "GREŠKA PRI UČITAVANJU POVEZANIH PODUZEĆA") & vbNewLine & vbNewLine & mEx.Message, MLString.ml_string(3579, "KONEKCIJE POVEZANIH PODUZEĆA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles the Odabir check of the single selected row on every click. The row is selected by
    ''' the same click before this runs, so clicking a row checks it and clicking it again clears
    ''' it.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If dgv.RowCount > 0 AndAlso dgv.SelectedRows.Count > 0 Then
            If dgv.SelectedRows(0).Cells("Odabir").Value = True Then
                dgv.SelectedRows(0).Cells("Odabir").Value = False
            Else
                dgv.SelectedRows(0).Cells("Odabir").Value = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaves no row highlighted after binding, so no row appears selected until the user clicks
    ''' one.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        dgv.ClearSelection()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnSlanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlanje.Click
        ' Master data may only be sent from the main database; on any other database the routine
        ' stops before touching the grid.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        dgv.ClearSelection()
        If dgv.Rows.Count = 0 Then
            Poruka(MLString.ml_string(3580, "NEMA DEFINIRANIH KONEKCIJA POVEZANIH PODUZEĆA"))
            Exit Sub
        End If

        ' Wipes the Status text of every row before a run. Otherwise the text from an earlier run
        ' would stay in front of the new log, because each status step appends to the current cell
        ' value.
        For i = 0 To dgv.Rows.Count - 1
            dgv.Rows(i).Cells("Status").Value = ""
            dgv.Rows(i).Cells("Status").Style.ForeColor = Color.Black
        Next i

        Dim l_checked As Boolean
        l_checked = False
        ' Only needs to find one checked row; the actual per-row filtering is repeated inside
        ' Azuriraj.
        For i = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells("Odabir").Value = True Then
                l_checked = True
                Exit For
            End If
        Next
        If Not l_checked Then
            XtraMessageBox.Show(MLString.ml_string(3581, "ODABERITE KONEKCIJU PODUZEĆA !"), MLString.ml_string(3582, "AŽURIRANJE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim mAzurirati = XtraMessageBox.Show(MLString.ml_string(3583, "JESTE LI SIGURNI !"), MLString.ml_string(3582, "AŽURIRANJE PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If mAzurirati = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Azuriraj()
        End If

    End Sub

    ''' <summary>
    ''' Processes checked rows top to bottom, one at a time, on the UI thread. A row that cannot
    ''' connect is marked red and skipped. A failed send step only sets mProsao False, and the
    ''' remaining steps still run for that row. Any exception ends the whole loop, so rows after the
    ''' failing one are not processed.
    ''' </summary>
    Private Sub Azuriraj()

#Region "Definiranje varijabli"
        Dim l_err As String = ""

        Dim l_dataReader As DataTable = Nothing

        Dim l_serv As Boolean = False
        Dim l_akcija_syncc As Boolean = False
        Dim mProsao As Boolean = True
        Dim l_Connected_syncC As Boolean = False

        Dim l_connString As String
        Dim l_connString2 As String

        Dim l_syncConn_aktualna As SqlConnection
        Dim l_syncConn_rezerva As SqlConnection

        ' Records which connection opened for the current row: 1 is the primary server, 2 is the
        ' backup. It is only read after a successful connect, which always sets it.
        Dim l_Ser As Integer = 1

        Dim l_connection_syncC As SqlConnection = Nothing
        Dim l_connection_syncC2 As SqlConnection = Nothing
#End Region

        Try
            For i = 0 To dgv.Rows.Count - 1
                If dgv.Rows(i).Cells("Odabir").Value = True Then
                    mProsao = True
                    l_Connected_syncC = False
#Region "Spajanje na udaljenu bazu"
                    l_connection_syncC = New SqlConnection
                    l_connection_syncC2 = New SqlConnection

                    l_connString = ""
                    l_connString2 = ""

                    ' Reloads the full PovezanaPoduzeca record by the grid row's ID to get the
                    ' server, port, database and login columns. If no record is found, the row is
                    ' skipped with its status left unchanged.
                    l_dataReader = modSmartOffice.SelectResult("Select * from PovezanaPoduzeca where id=" & CLng(dgv.Rows(i).Cells("ID").Value), , True)
                    If l_dataReader.Rows.Count > 0 Then
                        ' A Port of 0 means no port is appended. For example, Server srv with Port
                        ' 1433 gives Data Source=srv,1433, while Port 0 gives Data Source=srv. The
                        ' backup string below differs only in Server2 and Port2; it shares Baza,
                        ' KorisnickoIme and Lozinka.
                        l_connString = "Data Source=" & l_dataReader.Rows(0).Item("Server") & IIf(l_dataReader.Rows(0).Item("Port") = 0, "", "," & l_dataReader.Rows(0).Item("Port")) & _
                            ";Initial Catalog=" & l_dataReader.Rows(0).Item("Baza") & _
                            ";Persist Security Info=True;User ID=" & l_dataReader.Rows(0).Item("KorisnickoIme") & _
                            ";Password=" & l_dataReader.Rows(0).Item("Lozinka") & ";Connect Timeout=10"

                        l_connString2 = "Data Source=" & l_dataReader.Rows(0).Item("Server2") & IIf(l_dataReader.Rows(0).Item("Port2") = 0, "", "," & l_dataReader.Rows(0).Item("Port2")) & _
                            ";Initial Catalog=" & l_dataReader.Rows(0).Item("Baza") & _
                            ";Persist Security Info=True;User ID=" & l_dataReader.Rows(0).Item("KorisnickoIme") & _
                            ";Password=" & l_dataReader.Rows(0).Item("Lozinka") & ";Connect Timeout=10"

                        l_connection_syncC.ConnectionString = l_connString
                        AzurirajStatus(i, MLString.ml_string(3584, "Spajam se na udaljenu konekciju..."))

                        ' The primary server is tried first. The backup connection is only
                        ' configured and tried when the QuickOpen call on the primary returns
                        ' False.
                        If clsTrySQLConnect.QuickOpen(l_connection_syncC, 5) Then
                            l_Connected_syncC = True
                            l_Ser = 1
                        Else
                            ' Closes the primary if QuickOpen left it open despite reporting
                            ' failure, so that at most one of the two connections is open
                            ' afterwards.
                            If l_connection_syncC.State = ConnectionState.Open Then
                                l_connection_syncC.Close()
                            End If

                            l_connection_syncC2.ConnectionString = l_connString2
                            If clsTrySQLConnect.QuickOpen(l_connection_syncC2, 5) Then
                                l_Connected_syncC = True
                                l_Ser = 2
                            End If
                        End If

                        ' With neither server reachable, the row is marked red and the loop moves
                        ' to the next checked row. None of the send steps run for it.
                        If Not l_Connected_syncC Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3585, "Nemogu se spojiti na udaljenu konekciju, konekcija nije moguća."))
                            mProsao = False
                            If Not mProsao Then
                                dgv.Rows(i).Cells("Status").Style.BackColor = Color.Red
                                dgv.Rows(i).Cells("Status").Style.ForeColor = Color.White
                            Else
                                dgv.Rows(i).Cells("Status").Style.BackColor = Color.Green
                                dgv.Rows(i).Cells("Status").Style.ForeColor = Color.Gold
                            End If
                            System.Windows.Forms.Application.DoEvents()
                            Continue For
                        End If

                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3586, "Spojen s udaljenom lokacijom."))

#End Region

#Region "Slanje parametara po tablicama na serveru"
                        'Slanje jedinične mjere
                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3587, "Šaljem jedinične mjere..."))
                        ' Every send step goes to whichever connection opened, chosen by l_Ser.
                        ' The result is appended to the log as OK or NOK. Steps run in a fixed
                        ' order: units of measure, departments, identifiers, POS printers, views,
                        ' taxes, then items.
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_JMJ(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If

                        'Slanje Odjela
                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3588, "Šaljem odjele..."))
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_Odjeli(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, 0L, 0L, True)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If


                        'Slanje Identifikatora
                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3589, "Šaljem identifikatore..."))
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_Identifikatora(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If


                        'Slanje POS-PRINTERA !!!!!!!!!!!

                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3590, "Šaljem podatke pos printera..."))
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_POSPrinteri(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If

                        'Slanje PREGLEDA !!!!!!!!!!!

                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3591, "Šaljem preglede..."))
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_Pregledi(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If

                        'Slanje Poreza

                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3592, "Šaljem poreze..."))
                        ' Taxes and items receive the linked company's drzava value, taken from
                        ' the same PovezanaPoduzeca record used for the connection.
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_Porezi(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True, CInt(l_dataReader.Rows(0).Item("drzava")))

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If

                        'Slanje Artikala
                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3593, "Šaljem artikle..."))
                        l_akcija_syncc = frmDirektnaKomunikacija.Slanje_Artikli(If(l_Ser = 1, l_connection_syncC, l_connection_syncC2), -1, True, True, CInt(l_dataReader.Rows(0).Item("drzava")), 0)

                        If l_akcija_syncc Then
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " OK.")
                        Else
                            AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & " NOK.")
                            mProsao = False
                        End If

                        ' The final colour sums up the whole row. It is red if any one of the
                        ' seven steps returned False, and green only when all succeeded.
                        If Not mProsao Then
                            dgv.Rows(i).Cells("Status").Style.BackColor = Color.Red
                            dgv.Rows(i).Cells("Status").Style.ForeColor = Color.White
                        Else
                            dgv.Rows(i).Cells("Status").Style.BackColor = Color.Green
                            dgv.Rows(i).Cells("Status").Style.ForeColor = Color.Gold
                        End If

                        System.Windows.Forms.Application.DoEvents()
#End Region

#Region "Konekcija zatvorena"
                        ' Closes whichever of the two connections was opened. Only one of them can
                        ' be open at this point.
                        If l_connection_syncC.State <> ConnectionState.Closed Then
                            l_connection_syncC.Close()
                        End If

                        If l_connection_syncC2.State <> ConnectionState.Closed Then
                            l_connection_syncC2.Close()
                        End If
                        AzurirajStatus(i, dgv.Rows(i).Cells("Status").Value & vbNewLine & MLString.ml_string(3594, "Komunikacija završena. Konekcija zatvorena."))
#End Region

                    End If
                End If
            Next
        Catch mEx As Exception
            ' The Nothing checks cover an exception thrown before the connection objects were
            ' created for the first checked row. Both connections are closed before the error
            ' message is shown.
            If l_connection_syncC IsNot Nothing AndAlso l_connection_syncC.State <> ConnectionState.Closed Then
                l_connection_syncC.Close()
            End If
            If l_connection_syncC2 IsNot Nothing AndAlso l_connection_syncC2.State <> ConnectionState.Closed Then
                l_connection_syncC2.Close()
            End If
            XtraMessageBox.Show(MLString.ml_string(3595, "GREŠKA PRI AŽURIRANJU MATIČNIH PODATAKA U DRUGE DRŽAVE") & vbNewLine & vbNewLine & mEx.Message, MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the Status cell of the given grid row; callers build the appended log text
    ''' themselves. DoEvents lets the grid repaint while the long synchronous run continues. Any
    ''' exception while writing the cell is ignored, so a status update never interrupts Azuriraj.
    ''' </summary>
    Private Sub AzurirajStatus(ByVal mGridIndex As Integer, ByVal mStatus As String)
        Try
            dgv.Rows(mGridIndex).Cells("Status").Value = mStatus
            System.Windows.Forms.Application.DoEvents()
        Catch mEx As Exception

        End Try

    End Sub

End Class
