''' <summary>
''' Declarations of one calculation with the number of labels chosen per article (BrojKomada) and
''' the producer, origin and importer of the article (Artikli_Dodatno with Proizvodjac,
''' ZemljaPodrijetla and Uvoznik) in the shape of the DeklaIzKalk2 table. The labels are printed
''' through frmDeklaracijeKalk.Ispis, with those three in the note.
''' </summary>
Public Class frmDeklaracijeKalk2

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' Lists every location by name with MT as the value, preselects the default location saved in
    ''' the user settings (0 when none is saved) and sets the year to the current one.
    ''' </summary>
    Private Sub frmDeklaracijeKalk2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudGodina.Value = Year(Date.Now)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' With no location chosen, no query is run and the grid keeps what it showed.
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        Dim dt As DataTable = Stavke(CLng(cboMT.SelectedValue), nudGodina.Value, nudBroj.Value)
        If dt.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(5184, "NEMA PODATAKA ZA PREGLED"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dgvDeklaracije.DataSource = dt
        For Each c As DataGridViewColumn In dgvDeklaracije.Columns
            ' Only the tick and the number of labels can be edited; every other column only shows
            ' data.
            c.ReadOnly = (c.Name <> "Odabir" And c.Name <> "BrojKomada")
        Next
        ' IDArtikla and Napomena stay in the table for printing but are hidden, since the note
        ' only repeats the producer, origin and importer columns.
        For Each s As String In New String() {"IDArtikla", "Napomena"}
            If dgvDeklaracije.Columns.Contains(s) Then dgvDeklaracije.Columns(s).Visible = False
        Next
    End Sub

    ''' <summary>
    ''' The calculation's lines as DeklaIzKalk2 rows (NazivArtikla, EAN, Proizvodjac, Porijeklo,
    ''' Uvoznik) with the price, unit, a note made of the three and one label each.
    ''' </summary>
    Friend Shared Function Stavke(ByVal mMT As Long, ByVal mGodina As Integer, ByVal mBroj As Long) As DataTable
        ' The typed DeklaIzKalk2 table supplies the name, EAN, producer, origin and importer
        ' columns; Odabir and BrojKomada are moved to the first two places so they lead the grid.
        Dim dt As DataTable = New RenveRiaDataSet.DeklaIzKalk2DataTable()
        dt.Columns.Add("Odabir", GetType(Boolean)).SetOrdinal(0)
        dt.Columns.Add("BrojKomada", GetType(Integer)).SetOrdinal(1)
        dt.Columns.Add("IDArtikla", GetType(Long))
        ' MPC, JMJ and Napomena are read by frmDeklaracijeKalk.Deklaracije, which takes the name
        ' from Naziv when the table has that column and otherwise from the NazivArtikla filled
        ' below.
        dt.Columns.Add("MPC", GetType(Decimal))
        dt.Columns.Add("JMJ", GetType(String))
        dt.Columns.Add("Napomena", GetType(String))
        ' The lines come from StavkeKalkulacije, so a cancelled calculation gives an empty table
        ' and the lines keep the RB order.
        For Each r As DataRow In frmDeklaracijeKalk.StavkeKalkulacije(mMT, mGodina, mBroj).Rows
            ' One query per line; the left joins give an empty string for a producer, origin or
            ' importer that is not linked, and an article with no Artikli_Dodatno row keeps the
            ' three empty strings.
            Dim dod As DataTable = SelectResult("Select isnull(Proizvodjac.Naziv,'') as Proizvodjac, isnull(ZemljaPodrijetla.Naziv,'') as Porijeklo, isnull(Uvoznik.Naziv,'') as Uvoznik " & _
                                                " from Artikli_Dodatno left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID " & _
                                                " left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID " & _
                                                " left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID where Artikli_Dodatno.IDArtikla=" & CLng(r("IDArtikla")), Nothing, True)
            Dim proizvodjac As String = "", porijeklo As String = "", uvoznik As String = ""
            If dod IsNot Nothing AndAlso dod.Rows.Count > 0 Then
                proizvodjac = dod.Rows(0)("Proizvodjac") : porijeklo = dod.Rows(0)("Porijeklo") : uvoznik = dod.Rows(0)("Uvoznik")
            End If
            Dim n As DataRow = dt.NewRow()
            n("Odabir") = False
            ' One label by default; Deklaracije prints the line BrojKomada times and prints none
            ' when the value is null.
            n("BrojKomada") = 1
            n("NazivArtikla") = r("Naziv")
            n("EAN") = r("EAN")
            n("Proizvodjac") = proizvodjac
            n("Porijeklo") = porijeklo
            n("Uvoznik") = uvoznik
            n("IDArtikla") = r("IDArtikla")
            n("MPC") = r("MPC")
            n("JMJ") = r("JMJ")
            ' An article with only a known producer gets a note of the form "Proizvođač: <name>,
            ' porijeklo: , uvoznik: ".
            n("Napomena") = "Proizvođač: " & proizvodjac & ", porijeklo: " & porijeklo & ", uvoznik: " & uvoznik
            dt.Rows.Add(n)
        Next
        Return dt
    End Function

    Private Sub dgvDeklaracije_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDeklaracije.CurrentCellDirtyStateChanged
        ' Commits the cell edit as soon as it is dirty, so a tick or a typed count takes effect at
        ' once instead of when the cell is left.
        If dgvDeklaracije.IsCurrentCellDirty Then dgvDeklaracije.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub dgvDeklaracije_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvDeklaracije.DataError
        ' A number of labels that is not a whole number is refused and the cell keeps its value.
        e.Cancel = True
    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim dt As DataTable = TryCast(dgvDeklaracije.DataSource, DataTable)
        chkOznaciSve.Text = IIf(chkOznaciSve.Checked, ml_string(3695, "Odznači sve artikle"), ml_string(526, "Označi sve artikle"))
        If dt Is Nothing Then Exit Sub
        For Each r As DataRow In dt.Rows
            r("Odabir") = chkOznaciSve.Checked
        Next
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If Not DozvolaOK(187, gUserID, True) Then Exit Sub
        Dim dt As DataTable = TryCast(dgvDeklaracije.DataSource, DataTable)
        ' At least one ticked line must have a count above zero. Ticked lines with 0 still reach
        ' Deklaracije but add no labels, so ticked lines with 0 and 3 give three labels.
        If dt Is Nothing OrElse dt.Select("Odabir = true and BrojKomada > 0").Length = 0 Then
            XtraMessageBox.Show(ml_string(5113, "NEMA PODATAKA ZA ISPIS"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The empty note is never used because this table has its own Napomena column, so each
        ' label carries its own producer, origin and importer.
        frmDeklaracijeKalk.Ispis(frmDeklaracijeKalk.Deklaracije(dt, ""))
    End Sub

End Class
