' Lets the user pick an active MT and one of its Kasa entries (Brivovik rows), then lists the open
' tables for that pair with the waiter and a balance for each, and on double-click opens a modal
' dialog with that table's order lines. Load fills the MT selector and then calls its
' value-changed handler directly, so the Kasa selector is filled before the user acts. Both the
' show button and the double-click read the two selectors' SelectedValue. The double-click also
' depends on the Stol, NazivStola, Konobar and Saldo columns that the show query produces.
Imports System.Data.SqlClient

Public Class frmPregledOtvorenihStolova

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter sends a Tab keystroke, moving focus to the next control so the user can step
        ' through the selectors from the keyboard.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
    End Sub

    Private Sub cboKasa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
        ' Same Enter-to-Tab behaviour as the MT selector.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub

    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged

    End Sub

    Private Sub frmPregledOtvorenihStolova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim REZ As DataTable
        ' Only MT rows with Aktivan=1 are offered, ordered by MT.
        REZ = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = REZ
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Called by hand so the Kasa list matches the MT that is selected after binding.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        ' Any failure is swallowed, leaving cboKasa with its previous list and enabled state.
        Try
            ' BrBrivovik becomes the Kasa value that is later matched against Narudzbe.Kasa.
            cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            cboKasa.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim Table As DataTable
            ' Groups by table, table name and waiter name, so a table served by two waiters
            ' appears as two rows. Saldo is Kolicina*Cijena reduced by the Popust percentage; for
            ' example, 2 × 10.00 with Popust 0 gives 20.00. The left joins keep lines with no
            ' matching operator or table name, which then show a null Konobar or NazivStola.
            Table = SelectResult("Select Narudzbe.Stol,dbo.StoloviNaziv.Naziv AS NazivStola, ImeOperatera as Konobar, sum(Kolicina*Cijena*(1-(popust/100))) as Saldo " & _
                                 " from  Narudzbe " & _
                                 " Left JOIN Operateri on Narudzbe.Operater=Operateri.ID " & _
                                 "left JOIN dbo.StoloviNaziv ON dbo.StoloviNaziv.MT = narudzbe.MT AND dbo.StoloviNaziv.Kasa = dbo.Narudzbe.Kasa AND dbo.StoloviNaziv.Stol = dbo.Narudzbe.Stol  " & _
                                 " where Narudzbe.MT=" & cboMT.SelectedValue & " and Narudzbe.Kasa = " & cboKasa.SelectedValue & _
                                 " group by Narudzbe.Stol,dbo.StoloviNaziv.Naziv,Operateri.ImeOperatera " & _
                                 " order by Narudzbe.Stol", Nothing, True)

            dgv1.DataSource = Table
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5051, "GREŠKA PRI PRIKAZU OTVORENIH STOLOVA") & vbCrLf & ex.Message, MLString.ml_string(5052, "OTVORENI STOLOVI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick

        ' An empty grid has nothing to open, and SelectedRows(0) below needs a row.
        If dgv1.RowCount = 0 Then Exit Sub

        Dim rezTable As DataTable
        ' Narrows the lines to the row's waiter through KonobarUvjet, so they add up to the Saldo
        ' shown. The waiter value is passed as the extra argument for the @p0 placeholder.
        rezTable = SelectResultPar("Select BrojNarudzbe, BrStavke, Naziv, Kolicina, Cijena,Popust, Tanjur, Vrijeme" & _
                                " from Narudzbe where MT = " & cboMT.SelectedValue & " and Kasa = " & cboKasa.SelectedValue & _
                                " and Stol = " & dgv1.SelectedRows(0).Cells("Stol").Value & KonobarUvjet(dgv1.SelectedRows(0).Cells("Konobar").Value) & _
                                " order by BrojNarudzbe,BrStavke", dgv1.SelectedRows(0).Cells("Konobar").Value)
        ' The dialog is filled through its default instance and opens only when lines were found.
        If rezTable.Rows.Count > 0 Then
            frmPregledOtvorenihStolovaStavke.lblStol.Text = dgv1.SelectedRows(0).Cells("Stol").Value & " " & dgv1.SelectedRows(0).Cells("NazivStola").Value
            frmPregledOtvorenihStolovaStavke.lblKonobar.Text = Convert.ToString(dgv1.SelectedRows(0).Cells("Konobar").Value)
            ' Shows the balance with thousands separators and two decimals, so 1234.5 becomes
            ' 1,234.50 under the current culture's separators.
            frmPregledOtvorenihStolovaStavke.lblSaldo.Text = Format((dgv1.SelectedRows(0).Cells("Saldo").Value), "#,##0.00")
            frmPregledOtvorenihStolovaStavke.dgv1.DataSource = rezTable
            frmPregledOtvorenihStolovaStavke.ShowDialog()
        End If
    End Sub


    ' Limits the item query to the waiter of the selected row, matching the grouping by waiter name.
    Private Function KonobarUvjet(ByVal konobar As Object) As String
        ' A null Konobar stands for the grouped rows that had no operator name, either because no
        ' operator matched or because the name is null. NOT EXISTS selects exactly those lines.
        If IsDBNull(konobar) Then
            Return " and not exists (select 1 from Operateri where Operateri.ID = Narudzbe.Operater and Operateri.ImeOperatera is not null)"
        End If
        ' Matching on the name, not the ID, includes every operator who shares that name, just as
        ' the grouped row did.
        Return " and exists (select 1 from Operateri where Operateri.ID = Narudzbe.Operater and Operateri.ImeOperatera = @p0)"
    End Function

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a global DevExpress setting, so it is set again each time this form
        ' is constructed.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
