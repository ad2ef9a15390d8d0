''' <summary>
''' Lists departments from the Odjeli table in a grid with a checkable Odabir column and, on print,
''' builds an in-memory table of the articles in every ticked department, which it hands to a
''' Crystal report shown in frmCR. Load fills the grid, and the select-all, clear-all and cell-click
''' handlers only change the Odabir flags. IspisUgo reads those flags and the three radio buttons
''' when print is pressed, so the grid must be loaded first. For each article it runs extra lookups
''' for the tax rate, the PP name and the unit name, and turns stored codes into display text.
''' Report labels come from ml_string with fallback text.
''' </summary>
Public Class frmPregledArtikalauBazi

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the localizer for
        ' every DevExpress editor in the application, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledArtikalauBazi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrikazOdjela()
    End Sub

    Private Sub PrikazOdjela()
        Dim dt As DataTable = Nothing

        ' The ID and Naziv columns are read back later by IspisUgo through Cells("ID") and
        ' Cells("Naziv"), so renaming them in this query breaks printing.
        dt = modSmartOffice.SelectResult("Select ID,Naziv from Odjeli order by Naziv", Nothing, True)
        dgv.DataSource = dt
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        IspisUgo()
    End Sub


    Private Sub IspisUgo()
        ' Any exception from showing the busy message is swallowed so that printing still goes
        ' ahead; DoEvents lets the UI repaint before the long run of queries.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        ' kDT has no ID column, so only the columns added below reach the report through
        ' SetDataSource.
        Dim kDT As New DataTable


        Dim SQL_Pomocni As String = ""


        Dim colNaziv As DataColumn = New DataColumn("Naziv", GetType(String))
        Dim colNazivKasa As DataColumn = New DataColumn("NazivKasa", GetType(String))
        ' Odjel is filled from the grid's department ID, not from the article's own Odjel value,
        ' though both match because of the query filter.
        Dim colOdjel As DataColumn = New DataColumn("Odjel", GetType(Int64))
        ' Porez stores the looked-up tax rate, not the PoreziPDV ID that Artikli holds.
        Dim colPorez As DataColumn = New DataColumn("Porez", GetType(Decimal)) 'stopa poreza
        Dim colPPDa As DataColumn = New DataColumn("PPda", GetType(String))
        Dim colPP As DataColumn = New DataColumn("PP", GetType(String))
        Dim colVrsta As DataColumn = New DataColumn("Vrsta", GetType(String))
        Dim colAmbalaza As DataColumn = New DataColumn("Ambalaza", GetType(Decimal))
        Dim colOrderman As DataColumn = New DataColumn("Orderman", GetType(String))
        Dim colHrana As DataColumn = New DataColumn("Hrana", GetType(String))
        Dim colStraniNaziv As DataColumn = New DataColumn("StraniNaziv", GetType(String))
        Dim colJMJ As DataColumn = New DataColumn("JMJ", GetType(String))
        Dim colUserOrg As DataColumn = New DataColumn("UserOrg", GetType(String))
        Dim colDatumOrg As DataColumn = New DataColumn("DatumOrg", GetType(Date))
        Dim colUserLast As DataColumn = New DataColumn("UserLast", GetType(String))
        Dim colDatumLast As DataColumn = New DataColumn("DatumLast", GetType(Date))
        Dim colNazivOdjela As DataColumn = New DataColumn("NazivOdjela", GetType(String))


        kDT.Columns.Add(colNaziv)
        kDT.Columns.Add(colNazivKasa)
        kDT.Columns.Add(colOdjel)
        kDT.Columns.Add(colPorez)
        kDT.Columns.Add(colPPDa)
        kDT.Columns.Add(colPP)
        kDT.Columns.Add(colVrsta)
        kDT.Columns.Add(colAmbalaza)
        kDT.Columns.Add(colOrderman)
        kDT.Columns.Add(colHrana)
        kDT.Columns.Add(colStraniNaziv)
        kDT.Columns.Add(colJMJ)
        kDT.Columns.Add(colUserOrg)
        kDT.Columns.Add(colDatumOrg)
        kDT.Columns.Add(colUserLast)
        kDT.Columns.Add(colDatumLast)
        kDT.Columns.Add(colNazivOdjela)

        Dim dtPomDT As DataTable = Nothing

        ' Only rows whose Odabir cell equals True are queried; if none are ticked, the report
        ' receives an empty table.
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells("Odabir").Value = True Then
                ' Odabrani je artikl. napravi upit i traži sve artikl u talvenor odjelu

                If rbAktivniArtikli.Checked Then
                    ' The three queries differ only in the Aktivan filter: =1 for active articles,
                    ' no filter for all, =0 for inactive.
                    SQL_Pomocni = "select ID, Naziv, NazivKasa, Odjel, Porez, PPDa, PP, Vrsta, Ambalaza, Orderman, Hrana, StraniNaziv, JMJ, UserOrg, DatumOrg, UserLast, DatumLast from Artikli where odjel=" & dgv.Rows(i).Cells("ID").Value & " and Aktivan=1 order by Naziv"
                ElseIf rbSviArtikli.Checked Then
                    SQL_Pomocni = "select ID, Naziv, NazivKasa, Odjel, Porez, PPDa, PP, Vrsta, Ambalaza, Orderman, Hrana, StraniNaziv, JMJ, UserOrg, DatumOrg, UserLast, DatumLast from Artikli where odjel=" & dgv.Rows(i).Cells("ID").Value & " order by Naziv"
                ElseIf rbNeaktivniArtikli.Checked Then
                    SQL_Pomocni = "select ID, Naziv, NazivKasa, Odjel, Porez, PPDa, PP, Vrsta, Ambalaza, Orderman, Hrana, StraniNaziv, JMJ, UserOrg, DatumOrg, UserLast, DatumLast from Artikli where odjel=" & dgv.Rows(i).Cells("ID").Value & " and Aktivan=0 order by Naziv"
                End If

                ' Rows come back ordered by Naziv, and kDT keeps that order within each
                ' department, with departments in grid order.
                Dim dtPom As DataTable = modSmartOffice.SelectResult(SQL_Pomocni, Nothing, True)

                For j As Integer = 0 To dtPom.Rows.Count - 1

                    Dim neki_red As DataRow = kDT.NewRow
                    neki_red("Naziv") = dtPom.Rows(j)("Naziv")
                    neki_red("NazivKasa") = dtPom.Rows(j)("NazivKasa")
                    neki_red("Odjel") = dgv.Rows(i).Cells("ID").Value
                    'nadi stopu za porez
                    dtPomDT = modSmartOffice.SelectResult("Select Stopa from PoreziPDV where ID=" & dtPom.Rows(j)("Porez"), Nothing, True)
                    If dtPomDT.Rows.Count > 0 Then
                        neki_red("Porez") = dtPomDT.Rows(0)("Stopa")
                    Else
                        neki_red("Porez") = 999
                    End If
                    ' IIf evaluates the PPDa value as a Boolean, so True or a nonzero value gives
                    ' "DA" and anything else gives "NE".
                    neki_red("PPda") = IIf(dtPom.Rows(j)("PPDa"), "DA", "NE")
                    dtPomDT = modSmartOffice.SelectResult("Select Naziv from PoreziPP where ID=" & dtPom.Rows(j)("PP"), Nothing, True)
                    ' A PP ID with no matching PoreziPP row is shown as "???" rather than left
                    ' blank.
                    If dtPomDT.Rows.Count = 0 Then
                        neki_red("PP") = "???"
                    Else
                        neki_red("PP") = dtPomDT.Rows(0)("Naziv")
                    End If
                    ' Maps the numeric article type to text; a code not listed here, for example
                    ' 6, leaves the Vrsta column as DBNull.
                    Select Case dtPom.Rows(j)("Vrsta")
                        Case 0
                            neki_red("Vrsta") = "Prodajni artikl"
                        Case 1
                            neki_red("Vrsta") = "Usluga"
                        Case 2
                            neki_red("Vrsta") = "Sastojak"
                        Case 3
                            neki_red("Vrsta") = "Proizvodni artikl"
                        Case 4
                            neki_red("Vrsta") = "Menu artikl"
                        Case 5
                            neki_red("Vrsta") = "Trošak"
                        Case 9
                            neki_red("Vrsta") = "Trgovački artikl"
                        Case 96
                            neki_red("Vrsta") = "Artikl na konsignaciji"
                        Case 97
                            neki_red("Vrsta") = "PET ambalaža"
                        Case 98
                            neki_red("Vrsta") = "Staklena ambalaža"
                        Case 99
                            neki_red("Vrsta") = "AL/FE ambalaža"
                    End Select
                    neki_red("Ambalaza") = dtPom.Rows(j)("Ambalaza")
                    neki_red("Orderman") = IIf(dtPom.Rows(j)("Orderman"), "DA", "NE")
                    ' True gives "HRANA"; any other value is treated as a drink and gives "PIĆE".
                    neki_red("Hrana") = IIf(dtPom.Rows(j)("Hrana"), "HRANA", "PIĆE")
                    neki_red("StraniNaziv") = dtPom.Rows(j)("StraniNaziv")
                    ' As with PP, an unknown unit ID is shown as "???".
                    dtPomDT = modSmartOffice.SelectResult("Select NazivJMJ from JMJ where IDJMJ=" & dtPom.Rows(j)("JMJ"), Nothing, True)
                    If dtPomDT.Rows.Count = 0 Then
                        neki_red("JMJ") = "???"
                    Else
                        neki_red("JMJ") = dtPomDT.Rows(0)("NazivJMJ")
                    End If
                    neki_red("UserOrg") = dtPom.Rows(j)("UserOrg")
                    neki_red("DatumOrg") = dtPom.Rows(j)("DatumOrg")
                    neki_red("UserLast") = dtPom.Rows(j)("UserLast")
                    neki_red("DatumLast") = dtPom.Rows(j)("DatumLast")
                    ' The department name comes from the grid row, so every article of one
                    ' department carries the same name.
                    neki_red("NazivOdjela") = dgv.Rows(i).Cells("Naziv").Value

                    kDT.Rows.Add(neki_red)

                Next


            End If

        Next


        Dim VrstaPregleda As String

        ' The "all articles" text is used whenever neither the active nor the inactive option is
        ' checked.
        If rbAktivniArtikli.Checked Then
            VrstaPregleda = ml_string(4980, "SAMO AKTIVNI ARTIKLI")
        ElseIf rbNeaktivniArtikli.Checked Then
            VrstaPregleda = ml_string(4981, "SAMO NEAKTIVNI ARTIKLI")
        Else
            VrstaPregleda = ml_string(420, "SVI ARTIKLI")
        End If


        Dim cr As New rptPregledArtikalaUBazi

        cr.SetDataSource(kDT)


        ' Each label parameter is a translated string from ml_string, keyed by a numeric ID, with
        ' the Croatian text as the fallback.
        cr.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
        cr.SetParameterValue("mPDV", ml_string(875, "PDV"))
        cr.SetParameterValue("mNazivZaKasu", ml_string(303, "Naziv za kasu"))
        cr.SetParameterValue("mPP", ml_string(636, "PP"))
        cr.SetParameterValue("mGrupaPP", ml_string(6482, "Grupa PP"))
        cr.SetParameterValue("mStraniNaziv", ml_string(3220, "Strani naziv"))
        cr.SetParameterValue("mVrsta", ml_string(442, "Vrsta"))
        cr.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
        cr.SetParameterValue("mPiceHrana", ml_string(6483, "Piće/hrana"))
        cr.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
        cr.SetParameterValue("mUkupanBrArt", ml_string(6484, "UKUPAN BROJ ARTIKALA:"))
        cr.SetParameterValue("NaslovDokumenta", ml_string(6485, "PREGLED ARTIKALA U SUSTAVU"))
        ' The company header values come from shared variables that are expected to be set before
        ' this form prints.
        cr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        cr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        cr.SetParameterValue("Tel", mTelefon)
        cr.SetParameterValue("Fax", mFax)
        cr.SetParameterValue("Ziro", mZiro)
        cr.SetParameterValue("MB", mOIB)
        cr.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        cr.SetParameterValue("mFax", ml_string(23, "Fax:"))
        cr.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        cr.SetParameterValue("mMB", ml_string(15, "OIB:"))
        cr.SetParameterValue("VrstaPregleda", VrstaPregleda)

        ' The footer joins the application version as Major.Minor.Build, the machine name, the
        ' Windows user name and the current time as dd.MM.yyyy HH:mm:ss, separated by commas.
        cr.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        ' frmCR is used through its default instance and shown modelessly, so this form stays
        ' usable while the report is open.
        frmCR.CrystalReportViewer1.ReportSource = cr
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()


    End Sub


    ''' <summary>
    ''' These handlers only set the flags; nothing is printed until btnIspis is clicked.
    ''' </summary>
    Private Sub btnOznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOznaciSve.Click
        For i As Integer = 0 To dgv.RowCount - 1
            dgv.Rows(i).Cells("Odabir").Value = True
        Next
    End Sub

    Private Sub btnOdznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdznaciSve.Click
        For i As Integer = 0 To dgv.RowCount - 1
            dgv.Rows(i).Cells("Odabir").Value = False
        Next
    End Sub

    ''' <summary>
    ''' A content click on any cell flips Odabir on every selected row, not only on the clicked
    ''' cell, so several rows can be toggled at once.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Selected = True Then
                If dgv.Rows(i).Cells("Odabir").Value = True Then
                    dgv.Rows(i).Cells("Odabir").Value = False
                Else
                    dgv.Rows(i).Cells("Odabir").Value = True
                End If
            End If
        Next
    End Sub
End Class
