' Lets the user pick a department, list its articles (each with its main EAN), and view or change
' which identifier of each identifier group an article carries. Loading runs from the department
' combo through UcitajArtikle into dgvArtikli; selecting an article runs UcitajIdentifikatore,
' which uses IdentGrid to fill the IdentID and NazivIdent columns of the group rows in dgvIdent.
' Mouse clicks and the Enter and Delete keys on dgvIdent insert, update or delete rows in
' Artikli_Identifikatori for the selected article and group. They then optionally copy the change
' to other databases and reload the identifiers. A separate print path loads the same joined data
' into a Crystal report shown in frmCR.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmArtikliIdentifikatori

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this localizer applies to every
        ' DevExpress editor and message box in the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmArtikliIdentifikatori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Clearing the text raises txtFilter_TextChanged, which reruns the search with an empty
        ' filter; like '%%' then matches every Vrsta 9 article with a main EAN.
        If e.KeyCode = Keys.F5 Then ' F5 Fokus na txtFilter
            txtFilter.Clear()
            txtFilter.SelectAll()
            txtFilter.Focus()
        Else
            If e.KeyCode = Keys.F8 Then 'F8 prazno polje za cboOdjeli
                ' Selecting -1 picks the '_SVI ODJELI' row, and the resulting SelectedValueChanged
                ' reloads the articles of all departments.
                cboOdjeli.SelectedValue = -1
            End If
        End If

    End Sub

    Private Sub frmArtikliIdentifikatori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Departments load first, and that already loads articles. Until UcitajIdenGrupe fills
        ' dgvIdent, any identifier reload finds no group rows to fill.
        UcitajOdjele()
        UcitajIdenGrupe()
    End Sub

#Region "Procedure frmArtikliIdentifikatori"
    Private Sub UcitajIdenGrupe()
        Dim myTable As DataTable = Nothing
        myTable = SelectResult("Select IDGrupe, NazivGrupe from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
        dgvIdent.DataSource = myTable
        ' Leaves the group grid with no current cell after binding.
        dgvIdent.CurrentCell = Nothing
    End Sub

    Private Sub UcitajOdjele()
        ' UNION removes duplicates, so the -1 row appears once however many departments exist.
        ' Ordering by ID puts it first whenever real IDs are not below -1. With an empty Odjeli
        ' table both halves return nothing and the combo stays empty.
        cboOdjeli.DataSource = SelectResult("Select -1 as ID, '_SVI ODJELI' AS Naziv from Odjeli union Select ID, Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            cboOdjeli.SelectedIndex = 0
            ' Called directly so the article list is loaded for index 0 even when the selection
            ' itself raised no change event.
            cboOdjeli_SelectedValueChanged(cboOdjeli, EventArgs.Empty)
        Else
            ' Reached only when there are no departments, so the article grid is never loaded.
            XtraMessageBox.Show(ml_string(3399, "UNESITE ODJELE!"), ml_string(3400, "DEFINIRANJE ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' True ignores the combo and loads all articles; in this file the only caller, the department
    ''' handler, passes False.
    ''' </summary>
    Private Sub UcitajArtikle(Optional ByVal mSviArtikli As Boolean = False)
        Try
            ' The poruka_radim(False, ...) call here is matched by a poruka_radim(True, ...) on
            ' both the success and the error path.
            poruka_radim(False, "", "")
            dgvArtikli.CurrentCell = Nothing
            If mSviArtikli = False Then
                ' While the combo is being bound, DataSource is set before ValueMember, so
                ' SelectedValue can be a row object rather than an ID. This comparison then
                ' throws, and the catch below handles it.
                If cboOdjeli.SelectedValue = -1 Then
                    dgvArtikli.DataSource = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Vrsta = 9 and EAN.GlavniEAN = 1 order by Naziv", Nothing, True)
                Else
                    ' The department ID is concatenated into the SQL; for SelectedValue 3 the
                    ' filter becomes "and Artikli.Odjel = 3".
                    dgvArtikli.DataSource = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Vrsta = 9 and EAN.GlavniEAN = 1 and Artikli.Odjel = " & cboOdjeli.SelectedValue & " order by Naziv", Nothing, True)
                End If
            Else
                dgvArtikli.DataSource = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Vrsta = 9 and EAN.GlavniEAN = 1 order by Naziv", Nothing, True)
            End If
            dgvArtikli.CurrentCell = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The error box is shown only for a real load failure. When SelectedValue is still a
            ' non-numeric row object during binding, the exception is dropped silently.
            If mSviArtikli OrElse IsNumeric(cboOdjeli.SelectedValue) Then
                XtraMessageBox.Show(ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3400, "DEFINIRANJE ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    Private Sub cboOdjeli_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedValueChanged
        ' Every change of department value, including ones made from code, reloads the article
        ' list.
        UcitajArtikle(False)
    End Sub

    Private Sub btnSviArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSviArtikli.Click
        ' The reload happens through SelectedValueChanged; if -1 is already selected, nothing
        ' changes and no reload occurs.
        cboOdjeli.SelectedValue = -1
    End Sub

    Private Sub txtFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        Try
            ' Doubling single quotes keeps the text inside the SQL literal, so O'Neil becomes
            ' O''Neil. The filter ignores the chosen department.
            Dim sFilter As String = txtFilter.Text.Replace("'", "''")
            If rbPoNazivu.Checked Then
                ' By name, only each article's main EAN row is returned, so an article appears
                ' once.
                dgvArtikli.DataSource = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Vrsta = 9 and EAN.GlavniEAN = 1 and Artikli.Naziv like '%" & sFilter & "%' order by Naziv", Nothing, True)
            Else
                ' By EAN there is no GlavniEAN condition, so an article with two matching EANs is
                ' listed twice.
                dgvArtikli.DataSource = SelectResult(" Select Artikli.ID as IDArtikla, Artikli.Naziv, EAN.EAN from Artikli inner join EAN on Artikli.ID = EAN.IDArtikla where Artikli.Vrsta = 9 and EAN.EAN like '%" & sFilter & "%' order by Naziv", Nothing, True)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3401, "GREŠKA PRI PRETRAŽIVANJU ARTIKALA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3400, "DEFINIRANJE ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "Rad sa tabelama identifikatora"
    ''' <summary>
    ''' A click on the Odabir button cell assigns an identifier of the row's group, one on Brisanje
    ''' removes it.
    ''' </summary>
    Private Sub dgvIdent_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvIdent.CellContentClick
        ' On a database that is not the main one, the click only shows the message and nothing is
        ' written.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If dgvIdent.RowCount = 0 Then Exit Sub
        If dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        ' Assigning Nothing to a Long gives 0. The test below therefore treats a FindIdent result
        ' of 0 as "nothing chosen" and skips all writes.
        Dim myIdentID As Long = Nothing
        Dim myTable As DataTable = Nothing
        If e.ColumnIndex = Odabir.Index Then 'Klik dugme
            ' The group is taken from the first selected row of dgvIdent, not from e.RowIndex.
            myIdentID = frmFindIdentArtikli.FindIdent(dgvIdent.SelectedRows(0).Cells("IDGrupe").Value)
            If myIdentID <> Nothing Then
                ' Looking up the article and group pair first keeps at most one assignment per
                ' pair: no row means insert, an existing row means update.
                myTable = SelectResult("Select * from Artikli_Identifikatori where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value, Nothing, True)
                If myTable.Rows.Count = 0 Then 'znaci da nije spremljen Artikli_Identifikatori
                    sSQL = " INSERT INTO Artikli_Identifikatori ( IDArtikla, IDGrupe, IdentID ) " & _
                                 " Values ( " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & "," & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value & "," & myIdentID & ")"
                    myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                Else
                    sSQL = " UPDATE Artikli_Identifikatori " & _
                                  "SET IdentID = " & myIdentID & _
                                  " where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & _
                                  " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                    myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                End If
                ' Copying runs before the reload, so a failed copy still leaves the local change
                ' saved and shown.
                KopirajNaUdaljeneLokacije()
                UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
            End If
        Else 'za brisanje
            If e.ColumnIndex = Brisanje.Index Then
                ' The delete runs without confirmation and even when the pair has no row, in which
                ' case it affects nothing.
                sSQL = " DELETE FROM Artikli_Identifikatori " & _
                              "where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & _
                              " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                KopirajNaUdaljeneLokacije()
                UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
            End If
        End If
        
    End Sub

    ''' <summary>Copies the selected article's identifiers to the other databases when the setting asks for it.</summary>
    Private Sub KopirajNaUdaljeneLokacije()
        ' The setting is read from the registry through GetSetting; only the value "1" enables
        ' copying, and the default is "0".
        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
            ' The first call closes any earlier message before the progress text is shown.
            poruka_radim(True, "", "")
            poruka_radim(False, ml_string(3297, "AŽURIRAM UDALJENU LOKACIJU !"), "")
            ' Copying works from the article selected in dgvArtikli, so it must still be selected
            ' when this runs.
            If Not KopirajMaticnePodatkeUDrugeBaze(CBMaticni.IdentArtikli, dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value) Then
                Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
            Else
                Poruka(ml_string(3299, "PODACI USPJEŠNO KOPIRANI NA UDALJENE LOKACIJE !"))
            End If
            poruka_radim(True, "", "")
        End If
    End Sub

    Private Sub UcitajIdentifikatore(ByVal mIDArtikla As Long)
        Dim myIdent As DataTable = Nothing
        '***************************************************************************************************************************
        '                       SELECT ZA DOVLAČENJE POSTOJEĆIH IDENTIFIKATORA KOD ODABRANOG ARTIKLA
        '***************************************************************************************************************************
        Try
            ' Inner joins drop any assignment whose IdentID has no matching row in Identifikatori
            ' for the same group. Such an assignment shows as empty.
            myIdent = SelectResult(" Select IdentifikatoriGrupe.IDGrupe, IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent from IdentifikatoriGrupe " & _
                                   "inner join identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " & _
                                   "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.idgrupe and identifikatori.identid = Artikli_Identifikatori.IdentID " & _
                                   "where Artikli_Identifikatori.IDArtikla = " & mIDArtikla & " order by IdentifikatoriGrupe.idgrupe, identifikatori.IdentID", Nothing, True)
            If myIdent.Rows.Count > 0 Then
                IdentGrid(myIdent)
            Else
                ' No assignments found: both identifier columns of every group row are blanked so
                ' nothing from the previous article remains.
                For i As Integer = 0 To dgvIdent.RowCount - 1
                    dgvIdent.Rows(i).Cells("IdentID").Value = ""
                    dgvIdent.Rows(i).Cells("NazivIdent").Value = ""
                Next
            End If
        Catch ex As Exception
            ' On error the grid keeps whatever identifiers were shown before.
            myIdent = Nothing
            XtraMessageBox.Show(ml_string(3402, "GREŠKA PRI UČITAVANJU IDENTIFIKATORA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3400, "DEFINIRANJE ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub IdentGrid(ByVal myTable As DataTable)
        If dgvIdent.RowCount = 0 Then Exit Sub
        ' All rows are blanked first, so groups without an assignment end up empty rather than
        ' keeping old values.
        For i As Integer = 0 To dgvIdent.RowCount - 1
            dgvIdent.Rows(i).Cells("IdentID").Value = ""
            dgvIdent.Rows(i).Cells("NazivIdent").Value = ""
        Next
        For i As Integer = 0 To dgvIdent.RowCount - 1
            ' Each group row is matched against every result row. If a group had two assignments,
            ' IdentIDs 5 and 7, the ascending order makes 7 the value left showing.
            For x As Integer = 0 To myTable.Rows.Count - 1
                ' Both sides are Object, so VB compares them late bound as numbers.
                If dgvIdent.Rows(i).Cells("IDGrupe").Value = myTable.Rows(x).Item("IDGrupe") Then
                    dgvIdent.Rows(i).Cells("IdentID").Value = myTable.Rows(x).Item("IdentID")
                    dgvIdent.Rows(i).Cells("NazivIdent").Value = myTable.Rows(x).Item("NazivIdent")
                End If
            Next
        Next
    End Sub

#End Region

    Private Sub dgvArtikli_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArtikli.CellContentClick

    End Sub

    ''' <summary>
    ''' A click reloads identifiers even when the selection did not change.
    ''' </summary>
    Private Sub dgvArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.Click
        If dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
        UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
    End Sub

    ''' <summary>
    ''' While dgvArtikli is rebound, the selection can be empty. SelectedRows(0) then throws, and
    ''' the empty catch ignores it.
    ''' </summary>
    Private Sub dgvArtikli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvArtikli.SelectionChanged
        Try
            UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler: Enter assigns and Delete removes. Like the click
    ''' handler, it calls KopirajMaticnePodatkeUDrugeBaze when copying is enabled.
    ''' </summary>
    Private Sub dgvIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvIdent.KeyDown
        ' On a non-main database Enter and Delete, the keys that change identifiers, show the message.
        If (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Delete) AndAlso OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If dgvIdent.RowCount = 0 Then Exit Sub
        If dgvArtikli.SelectedRows.Count = 0 Then Exit Sub
        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim myIdentID As Long = Nothing
        Dim myTable As DataTable = Nothing
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid from moving to the next row on Enter, so the group just edited stays
            ' selected.
            e.SuppressKeyPress = True
            myIdentID = frmFindIdentArtikli.FindIdent(dgvIdent.SelectedRows(0).Cells("IDGrupe").Value)
            If myIdentID <> Nothing Then
                myTable = SelectResult("Select * from Artikli_Identifikatori where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value, Nothing, True)
                If myTable.Rows.Count = 0 Then 'znaci da nije spremljen Artikli_Identifikatori
                    sSQL = " INSERT INTO Artikli_Identifikatori ( IDArtikla, IDGrupe, IdentID ) " & _
                                 " Values ( " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & "," & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value & "," & myIdentID & ")"
                    myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                Else
                    sSQL = " UPDATE Artikli_Identifikatori " & _
                                  "SET IdentID = " & myIdentID & _
                                  " where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & _
                                  " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                    myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                End If
                KopirajNaUdaljeneLokacije()
                UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
            End If
        Else
            ' Delete is not suppressed, so the grid also receives the key after the row is
            ' removed.
            If e.KeyCode = Keys.Delete Then
                sSQL = " DELETE FROM Artikli_Identifikatori " & _
                              "where IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & _
                              " and IDGrupe = " & dgvIdent.SelectedRows(0).Cells("IDGrupe").Value
                myCommand.CommandText = sSQL : myCommand.ExecuteNonQuery()
                KopirajNaUdaljeneLokacije()
                UcitajIdentifikatore(dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value)
            End If
        End If

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' The progress call is wrapped separately so a failure in it does not stop printing.
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Dim myTable As DataTable = Nothing
        Try
            ' Yes, the default button, prints every article; No prints only the article selected
            ' in dgvArtikli.
            If XtraMessageBox.Show(ml_string(3403, "UKOLIKO KLIKNETE ( DA ) ISPISAT ĆE SE SVI ARTIKLI") & vbCrLf & _
                                ml_string(3404, "U SUPROTNOM ISPISAT ĆE SE SAMO ODABRANI ARTIKL !"), ml_string(3405, "ISPIS IDENTIFIKATORA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                ' GROUP BY over every selected column works as DISTINCT, so repeated join rows
                ' print once. No Vrsta filter applies, so this includes articles of every kind
                ' that have identifiers.
                myTable = SelectResult(" Select Artikli.ID, Artikli.Naziv, IdentifikatoriGrupe.IDGrupe, IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent from IdentifikatoriGrupe " & _
                                        "inner join identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " & _
                                        "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.idgrupe and identifikatori.identid = Artikli_Identifikatori.IdentID " & _
                                        "inner join Artikli on Artikli.ID = Artikli_Identifikatori.IDArtikla " & _
                                        "group by Artikli.ID, Artikli.Naziv, IdentifikatoriGrupe.IDGrupe, " & _
                                        "IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent " & _
                                        "order by Artikli.ID, IdentifikatoriGrupe.idgrupe, identifikatori.IdentID", Nothing, True)
            Else
                ' With no article selected, SelectedRows(0) throws and the catch below reports it
                ' as a load error.
                myTable = SelectResult(" Select Artikli.ID, Artikli.Naziv, IdentifikatoriGrupe.IDGrupe, IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent from IdentifikatoriGrupe " & _
                                       "inner join identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe " & _
                                       "inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.idgrupe and identifikatori.identid = Artikli_Identifikatori.IdentID " & _
                                       "inner join Artikli on Artikli.ID = Artikli_Identifikatori.IDArtikla " & _
                                       "where Artikli_Identifikatori.IDArtikla = " & dgvArtikli.SelectedRows(0).Cells("IDArtikla").Value & _
                                       " group by Artikli.ID, Artikli.Naziv, IdentifikatoriGrupe.IDGrupe," & _
                                       " IdentifikatoriGrupe.NazivGrupe, Identifikatori.IdentID, Identifikatori.NazivIdent" & _
                                       " order by Artikli.ID, IdentifikatoriGrupe.idgrupe, identifikatori.IdentID", Nothing, True)
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3407, "ISPIS ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Try
            ' frmCR is reused, so the previous report document is closed and disposed before a new
            ' one replaces it.
            If TypeOf frmCR.CrystalReportViewer1.ReportSource Is ReportDocument Then
                DirectCast(frmCR.CrystalReportViewer1.ReportSource, ReportDocument).Close()
                DirectCast(frmCR.CrystalReportViewer1.ReportSource, ReportDocument).Dispose()
            End If
            Dim rpt As New rptArtikliIdent
            ' The data source is bound before the report is handed to the viewer; parameters are
            ' set afterwards.
            rpt.SetDataSource(myTable)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rpt.SetParameterValue("NazivDokumenta", ml_string(6374, "ARTIKLI - IDENTIFIKATORI"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The footer holds the application version as Major.Minor.Build, the machine name, the
            ' user name and the current time in "dd.MM.yyyy HH:mm:ss" format.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            poruka_radim(True, "", "")
            ' The progress message is closed before the viewer opens; Show is non-modal, so this
            ' form stays usable.
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(3407, "ISPIS ARTIKALA I IDENTIFIKATORA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
       
    End Sub
End Class
