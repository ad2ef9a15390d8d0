' Builds, for a chosen date range, a per-cost-center and per-article comparison of goods taken in
' against retail sales, with both ratios given as percentages. Goods taken in are closed,
' non-cancelled receipts plus incoming transfers, and sales are valued at purchase price. Load
' fills the cost-center, department and ten identifier combo boxes, and in each a -1 row means no
' filter. The article filter is kept in lblPLU as a comma-separated list of article IDs, set by
' the EAN box, the article picker or the all-articles check box. btnPrikazi turns all these
' choices into one SQL string and binds the result to the grid, and btnIspis hands that same bound
' table to a Crystal report.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class frmPregledRobniOmjerNabaveIProdaje

    ''' <summary>
    ''' Selecting the whole text on focus lets a newly scanned or typed code replace the previous
    ''' one instead of being appended to it.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter either resolves a typed EAN to one article or, on an empty box, opens the article
    ''' picker. The chosen IDs end up in lblPLU, which btnPrikazi turns into the article filter.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' txtEAN is disabled while the box is checked, so this normally changes nothing. If
            ' the box were checked, its CheckedChanged handler would clear txtEAN and reset lblPLU
            ' before the test below.
            chkSviArtikli.Checked = False

            ' Resetting first means that a failed lookup leaves lblPLU at "0", which btnPrikazi
            ' reads as no article restriction.
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    ' Exact match on the EAN table. Apostrophes are doubled so that the typed text
                    ' stays inside the SQL string literal.
                    Dim Artikl As DataTable = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'")
                    ' An unknown code shows a message and leaves the form unfiltered, because
                    ' lblPLU is still "0".
                    If Artikl.Rows.Count = 0 Then
                        Artikl = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' Only the first matching row is used. The article ID goes into nudIDArtikla,
                    ' which PostaviArtikl reads for its own queries.
                    nudIDArtikla.Value = Artikl.Rows(0).Item("IDArtikla")
                    ' PostaviArtikl overwrites txtEAN with the article's main EAN, so a secondary
                    ' code the user typed is replaced by the main one.
                    PostaviArtikl(nudIDArtikla.Value)

                    lblPLU.Text = nudIDArtikla.Value

                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            Else

                ' The picker returns a string that is either empty, a single article ID, or
                ' several IDs separated by commas. Whatever it returns becomes the article filter
                ' as it stands.
                lblPLU.Text = frmFindPLU1.FindPLU(9, 96, 999, 0, 999, 999, 999, 999, 999, 999, 999)
                Dim pArray(0) As String
                ' Split always yields at least one element. For example, "12,15" gives two
                ' elements and "12" gives one.
                pArray = Split(lblPLU.Text, ",")
                ' Several IDs are treated as a group. Only the label changes and the individual
                ' IDs stay in lblPLU for the query.
                If pArray.Count > 1 Then
                    lblNazivArtikla.Text = ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send(vbTab)
                    ' Both outcomes of this test end the handler, because no further step follows
                    ' inside this branch.
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    ' An empty result from the picker switches to all articles. Checking the box
                    ' also raises CheckedChanged, which sets the caption and disables txtEAN.
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        ' The single ID string is implicitly converted to the numeric control
                        ' value. An ID of 0 stops here without loading any article details.
                        nudIDArtikla.Value = lblPLU.Text
                        If nudIDArtikla.Value = 0 Then
                            Exit Sub
                        Else
                            PostaviArtikl(nudIDArtikla.Value)
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the article name and main EAN for the article currently in nudIDArtikla. Both callers
    ''' pass nudIDArtikla.Value, so the ID parameter and the control value are the same.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim Artikli As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value)
            ' Rows(0) throws when no article has this ID. The Catch below then shows the error
            ' text and leaves the name label empty.
            lblNazivArtikla.Text = Artikli.Rows(0).Item("Naziv")

            'Pronalazak ima li artikl GlavniEAN = 1
            Dim found As Boolean = False
            ' An article can have several EAN rows. The one flagged GlavniEAN is preferred, and
            ' otherwise the first returned row is shown.
            Dim EANtable As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value)
            If EANtable.Rows.Count > 0 Then
                For br As Integer = 0 To EANtable.Rows.Count - 1
                    If EANtable.Rows(br).Item("GlavniEAN") = True Then
                        txtEAN.Text = EANtable.Rows(br).Item("EAN")
                        found = True
                        Exit For
                    Else
                        found = False
                    End If
                Next
                ' When no row carries the main-EAN flag, the first row's EAN is shown instead.
                If found = False Then
                    txtEAN.Text = EANtable.Rows(0).Item("EAN")
                End If
                ' Focus moves on only when an EAN was found and shown. An article without any EAN
                ' rows keeps focus in txtEAN.
                SendKeys.Send(vbTab)
            End If
            EANtable = Nothing


        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares every filter before the first display: the cost centers, the current month as the
    ''' date range, the departments, and ten identifier groups. Each identifier combo is hidden when
    ''' its group has nothing to choose.
    ''' </summary>
    Private Sub frmPregledRobniTRG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Mjesta troška
        Dim MTtable As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT")
        ' The UNION adds a -1 row captioned as all cost centers. Sorting by MT puts it ahead of
        ' non-negative IDs, and btnPrikazi treats -1 as no cost-center condition.
        cboMT.DataSource = MTtable
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        'datumi
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The last day of the month is concatenated with a time string, and VB converts the
        ' resulting text back to a Date using the current culture. For example, in a 30-day month
        ' the value ends up on day 30 at 23:59:59.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month)) & " 23:59:59"

        'Odjeli
        Dim OdjeliTable As DataTable = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli order by ID")
        ' The -1 "all departments" row is selected from Odjeli itself. An empty Odjeli table
        ' therefore produces no rows at all, which triggers the warning below.
        cboOdjeli.DataSource = OdjeliTable
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"
        If cboOdjeli.Items.Count > 0 Then
            ' Starting on -1 means no department condition until the user picks one.
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(2298, "Pregled realizacije robno"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' IDENTIFIKATORI
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim Iden As DataTable = Nothing

        'PRVI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=1 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        ' Each of the ten identifier blocks follows the same pattern for IDGrupe 1 to 10. The -1
        ' "all" row is added on top of the group's own entries.
        cboIden1.DataSource = Iden
        cboIden1.DisplayMember = "NazivIdent"
        cboIden1.ValueMember = "IdentID"
        ' With no selection, SelectedValue is Nothing. In btnPrikazi's late-bound "> 0" test this
        ' compares as zero, so the group adds no filter, the same as the -1 row.
        cboIden1.SelectedIndex = -1


        ' The -1 row alone gives a count of 1, so more than one row means the group has real
        ' entries. The UNION branch reads from Identifikatori, so an empty table gives 0 rows and
        ' also hides the combo.
        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=1")
            ' The label takes the group's name and expects a matching IdentifikatoriGrupe row. The
            ' same text is later passed to the report as the IdenG1 header.
            lblIden1.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden1.Visible = True
        Else
            lblIden1.Text = ""
            cboIden1.Visible = False
        End If


        'DRUGI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=2 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        ' Group 2, handled exactly like group 1.
        cboIden2.DataSource = Iden
        cboIden2.DisplayMember = "NazivIdent"
        cboIden2.ValueMember = "IdentID"
        cboIden2.SelectedIndex = -1

        ' Same visibility rule as group 1: a real entry must exist besides the -1 row.
        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=2")
            lblIden2.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden2.Visible = True
        Else
            lblIden2.Text = ""
            cboIden2.Visible = False
        End If


        'TREĆI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=3 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        ' Group 3, handled exactly like group 1.
        cboIden3.DataSource = Iden
        cboIden3.DisplayMember = "NazivIdent"
        cboIden3.ValueMember = "IdentID"
        cboIden3.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=3")
            lblIden3.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden3.Visible = True
        Else
            lblIden3.Text = ""
            cboIden3.Visible = False
        End If

        'ČETVRTI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=4 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        cboIden4.DataSource = Iden
        cboIden4.DisplayMember = "NazivIdent"
        cboIden4.ValueMember = "IdentID"
        cboIden4.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=4")
            lblIden4.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden4.Visible = True
        Else
            lblIden4.Text = ""
            cboIden4.Visible = False
        End If

        'PETI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=5 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        ' Groups 5 to 10 repeat the same pattern. Only the IDGrupe number and the combo and label
        ' pair change.
        cboIden5.DataSource = Iden
        cboIden5.DisplayMember = "NazivIdent"
        cboIden5.ValueMember = "IdentID"
        cboIden5.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=5")
            lblIden5.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden5.Visible = True
        Else
            lblIden5.Text = ""
            cboIden5.Visible = False
        End If

        'ŠESTI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=6 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        cboIden6.DataSource = Iden
        cboIden6.DisplayMember = "NazivIdent"
        cboIden6.ValueMember = "IdentID"
        cboIden6.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=6")
            lblIden6.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden6.Visible = True
        Else
            lblIden6.Text = ""
            cboIden6.Visible = False
        End If


        'SEDMI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=7 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        cboIden7.DataSource = Iden
        cboIden7.DisplayMember = "NazivIdent"
        cboIden7.ValueMember = "IdentID"
        cboIden7.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=7")
            lblIden7.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden7.Visible = True
        Else
            lblIden7.Text = ""
            cboIden7.Visible = False
        End If


        'OSMI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=8 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        cboIden8.DataSource = Iden
        cboIden8.DisplayMember = "NazivIdent"
        cboIden8.ValueMember = "IdentID"
        cboIden8.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=8")
            lblIden8.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden8.Visible = True
        Else
            lblIden8.Text = ""
            cboIden8.Visible = False
        End If


        'DEVETI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=9 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        cboIden9.DataSource = Iden
        cboIden9.DisplayMember = "NazivIdent"
        cboIden9.ValueMember = "IdentID"
        cboIden9.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=9")
            lblIden9.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden9.Visible = True
        Else
            lblIden9.Text = ""
            cboIden9.Visible = False
        End If

        'DESETI IDENTIFIKATOR
        Iden = SelectResult("Select IDentID ,NazivIdent from Identifikatori where IDGrupe=10 UNION SELECT -1 as IDentID, 'SVE ' as NazivIdent from Identifikatori order by IdentID")
        ' Group 10 is the last one, and btnPrikazi and btnIspis read all ten combos.
        cboIden10.DataSource = Iden
        cboIden10.DisplayMember = "NazivIdent"
        cboIden10.ValueMember = "IdentID"
        cboIden10.SelectedIndex = -1

        If Iden.Rows.Count > 1 Then
            'grupa
            Dim tbl As DataTable = SelectResult("Select NazivGrupe from IdentifikatoriGrupe where IDGrupe=10")
            lblIden10.Text = tbl.Rows(0).Item("NazivGrupe")
            cboIden10.Visible = True
        Else
            lblIden10.Text = ""
            cboIden10.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Assembles one SQL statement from the form's filters and binds its result to the grid.
    ''' poruka_radim(False) is called before the query, and poruka_radim(True) afterwards on both
    ''' the success path and the error path.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            poruka_radim(False)
            ' Lets the form process pending messages before the possibly long query blocks the UI
            ' thread.
            Application.DoEvents()

            If txtEAN.Text = "" Then
                ' The query filters on lblPLU, not on this control. This reset only keeps the
                ' control consistent with the empty box.
                nudIDArtikla.Value = 0
            End If

            Dim MT1 As String = ""
            Dim Odjel As String = ""
            Dim PLU As String = ""
            Dim IZBOR As String = ""
            Dim Sort As String = ""

            ' With no sort option checked, Sort stays empty and the outer query has no ORDER BY.
            If rbSortPoSifri.Checked = True Then
                Sort = " order by z.sifra "
            ElseIf rbSortPoNazivu.Checked = True Then
                Sort = " order by z.Naziv "
            ElseIf rbSortPoEanu.Checked = True Then
                Sort = " order by z.EAN "
            End If

            ' MT1 and Odjel are spliced into the middle-level WHERE, right after the main-EAN
            ' condition. For example, cost center 3 gives "and x.MT=3".
            If cboMT.SelectedValue = -1 Then
                MT1 = ""
            Else
                MT1 = "and x.MT=" & cboMT.SelectedValue.ToString & " "
            End If

            If cboOdjeli.SelectedValue = -1 Then
                Odjel = ""
            Else
                Odjel = "and Artikli.Odjel=" & cboOdjeli.SelectedValue.ToString & " "
            End If

            'IDENTIFIKATORI
            If cboIden1.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=1 AND Artikli_Identifikatori.IdentID = " & cboIden1.SelectedValue & ")"
                End If
            End If

            If cboIden2.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=2 AND Artikli_Identifikatori.IdentID = " & cboIden2.SelectedValue & ")"
                End If
            End If

            If cboIden3.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=3 AND Artikli_Identifikatori.IdentID = " & cboIden3.SelectedValue & ")"
                End If
            End If

            If cboIden4.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=4 AND Artikli_Identifikatori.IdentID = " & cboIden4.SelectedValue & ")"
                End If
            End If

            If cboIden5.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=5 AND Artikli_Identifikatori.IdentID = " & cboIden5.SelectedValue & ")"
                End If
            End If

            If cboIden6.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=6 AND Artikli_Identifikatori.IdentID = " & cboIden6.SelectedValue & ")"
                End If
            End If

            If cboIden7.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=7 AND Artikli_Identifikatori.IdentID = " & cboIden7.SelectedValue & ")"
                End If
            End If

            If cboIden8.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=8 AND Artikli_Identifikatori.IdentID = " & cboIden8.SelectedValue & ")"
                End If
            End If

            If cboIden9.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=9 AND Artikli_Identifikatori.IdentID = " & cboIden9.SelectedValue & ")"
                End If
            End If

            If cboIden10.SelectedValue > 0 Then
                If PLU = "" Then
                    PLU = " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                Else
                    PLU &= "" & " and z.IDArtikla in (Select IDArtikla from Artikli_Identifikatori" & " where Artikli_Identifikatori.IDGrupe=10 AND Artikli_Identifikatori.IdentID = " & cboIden10.SelectedValue & ")"
                End If
            End If

            ' The accumulated " and ..." conditions follow the ON clause of this join and extend
            ' it. An article with several identifier rows is joined once per row, and the outer
            ' GROUP BY over every z column folds those duplicates back into one row.
            If PLU <> "" Then
                PLU = " INNER JOIN Artikli_Identifikatori ON z.IDArtikla=Artikli_Identifikatori.IDArtikla " & PLU
            End If

            ' The article restriction applies only while the all-articles box is unchecked and
            ' lblPLU is not "0". The Count test is always true, because Split always returns at
            ' least one element.
            If chkSviArtikli.Checked = False Then
                Dim PLUNizI(0) As String
                PLUNizI = Split(lblPLU.Text, ",")
                If PLUNizI.Count > 0 And lblPLU.Text <> "0" Then
                    IZBOR = " and ("
                    ' Builds an OR list over the IDs. For example, "12,15" becomes " and (
                    ' x.IDArtikla = 12 or x.IDArtikla = 15 ) ".
                    For index As Integer = 0 To PLUNizI.Count - 1
                        IZBOR = IZBOR & " x.IDArtikla = " & PLUNizI(index)
                        If index = PLUNizI.Count - 1 Then
                            IZBOR = IZBOR & " ) "
                        Else
                            IZBOR = IZBOR & " or"
                        End If
                    Next
                Else
                    IZBOR = ""
                End If
            End If

            ' The innermost x unions three sources, each with zeroed columns for the other side.
            ' Closed, non-cancelled receipts count by their own MT. Closed, non-cancelled incoming
            ' transfers (Ulaz = 1) count toward Dopremno. Retail sales count as outflow at their
            ' NC price. The middle level sums per MT and article and keeps only rows whose EAN is
            ' flagged main, so articles without a main EAN drop out. It computes OKol and OKn as
            ' outflow divided by inflow times 100, with 0 when the inflow is zero. With decimal
            ' quantities, 200 in and 150 out give 75. The outer z level applies the identifier
            ' join and the sort.
            Dim qry As String = " Select z.MT, z.NazivMT,z.Odjel, z.NazivOdjela, z.IDArtikla, z.Sifra, z.EAN, z.Naziv, z.UlKol, z.UlKn, z.IzKol, z.IzKn, z.OKol, z.OKn from (Select x.MT, MT.NazivMT, Artikli.Odjel, Odjeli.Naziv as NazivOdjela, x.IDArtikla, Artikli.Sifra, EAN.EAN, Artikli.Naziv, SUM(x.UlKol) as UlKol, SUM(x.UlKn) as UlKn, SUM(x.IzKol) as IzKol, SUM(x.IzKn) as IzKn, OKol = CASE WHEN SUM(x.UlKol)=0 then 0 else SUM(x.IzKol)/ SUM(x.UlKol)*100 END, OKn = CASE WHEN SUM(x.UlKn)=0 then 0 else SUM(x.IzKn)/ SUM(x.UlKn)*100 END from (SELECT PrimkeG.MT, PrimkeS.IDArtikla, SUM(PrimkeS.Kolicina) as UlKol, SUM(PrimkeS.Kolicina*NC) as UlKn, 0 as IzKol, 0 as IzKn from PrimkeG INNER JOIN PrimkeS on PrimkeG.ID=Primkes.IDGlave where PrimkeG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0 group by PrimkeG.MT,PrimkeS.IDArtikla UNION ALL SELECT MedjusklG.Dopremno as MT, MedjusklS.IDArtikla, SUM(MedjusklS.Kolicina) as UlKol, SUM(MedjusklS.Kolicina*MedjusklS.NC) as UlKn, 0 as IzKol, 0 as IzKn from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where MedjusklG.Ulaz = 1 and MedjusklG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MedjusklG.Zakljuceno=1 and MedjusklG.Storno=0 group by MedjusklG.Dopremno, MedjusklS.IDArtikla UNION ALL SELECT MPRGlava.MT, MPRStavke.IDArtikla, 0 AS UlKol, 0 as UlKn, SUM(MPRStavke.Kolicina) as IzKol, SUM(MPRStavke.Kolicina*MPRStavke.NC) as IzKn from MPRGlava inner join MPRStavke on MPRGlava.ID=MPRStavke.ID where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' group by MPRGlava.MT, MPRStavke.IDArtikla)x inner join Artikli on Artikli.ID = x.IDArtikla left join EAN on x.IDArtikla = EAN.IDArtikla Left Join MT on x.MT = MT.MT Left Join Odjeli on Artikli.Odjel = Odjeli.ID where EAN.GlavniEAN = 1" & MT1 & IZBOR & Odjel & " group by x.MT, mt.NazivMT, Artikli.Odjel, Odjeli.Naziv, x.IDArtikla, Artikli.Sifra, EAN.EAN, Artikli.Naziv)z" & PLU & " group by z.MT, z.NazivMT,z.Odjel, z.NazivOdjela, z.IDArtikla, z.Sifra, z.EAN, z.Naziv, z.UlKol, z.UlKn, z.IzKol, z.IzKn, z.OKol, z.OKn" & Sort

            ' The grid gets the result table directly. btnIspis later passes the same DataSource
            ' object to the report.
            DataGridView1.DataSource = SelectResult(qry)

            poruka_radim(True)
        Catch ex As Exception
            poruka_radim(True)
            ' Any failure is shown in a message box whose text includes the database or conversion
            ' error message.
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbCrLf & vbCrLf & ex.Message, ml_string(5189, "PREGLED OMJERA NABAVE I PRODAJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the table last bound by btnPrikazi. The header parameters are read from the controls
    ''' at print time, so filters changed after the last display show in the header but not in the
    ''' rows.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' A failure in the busy indicator is swallowed so that it cannot stop the report from
        ' being built.
        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Try
            Dim rpt As New rptPregledOmjeraNabaveIProdajeRobno
            ' The report takes the grid's current DataSource as its data. If nothing has been
            ' displayed yet, the outcome depends on the report engine, and any exception lands in
            ' the Catch below.
            rpt.SetDataSource(DataGridView1.DataSource)

            ' The report object is attached to the viewer before its parameters are filled. This
            ' works because the viewer form is shown only after every parameter is set.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Every caption is looked up through ml_string by numeric key, with the literal as the
            ' fallback text. This keeps the printed labels in the user's language.
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mOdjel", ml_string(77, "Odjel:"))
            rpt.SetParameterValue("mSifra", ml_string(1475, "Šifra"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicinaNabava", ml_string(6698, "Količina nabava"))
            rpt.SetParameterValue("mNV", ml_string(2315, "Nabavna vrijednost"))
            rpt.SetParameterValue("mKolicinaProdaneRobe", ml_string(6699, "Količina prodane robe"))
            rpt.SetParameterValue("mNVProdaneRobe", ml_string(6700, "Nabavna vrijednost prodane robe"))
            rpt.SetParameterValue("mOmjerKolicina", ml_string(2365, "Omjer količina"))
            rpt.SetParameterValue("mOmjerIznosa", ml_string(6701, "Omjer iznosa"))
            rpt.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))
            rpt.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(5189, "PREGLED OMJERA NABAVE I PRODAJE"))
            ' The company header fields come from shared variables named m..., which the report
            ' prints as they are.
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
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Odjel", cboOdjeli.Text)

            'IDENTIFIKATORI
            rpt.SetParameterValue("IdenG1", lblIden1.Text)
            rpt.SetParameterValue("IdenG2", lblIden2.Text)
            rpt.SetParameterValue("IdenG3", lblIden3.Text)
            rpt.SetParameterValue("IdenG4", lblIden4.Text)
            rpt.SetParameterValue("IdenG5", lblIden5.Text)
            rpt.SetParameterValue("IdenG6", lblIden6.Text)
            rpt.SetParameterValue("IdenG7", lblIden7.Text)
            rpt.SetParameterValue("IdenG8", lblIden8.Text)
            rpt.SetParameterValue("IdenG9", lblIden9.Text)
            rpt.SetParameterValue("IdenG10", lblIden10.Text)

            ' The Iden parameters carry the visible combo text. An unselected combo passes its
            ' text, which may be empty.
            rpt.SetParameterValue("Iden1", cboIden1.Text)
            rpt.SetParameterValue("Iden2", cboIden2.Text)
            rpt.SetParameterValue("Iden3", cboIden3.Text)
            rpt.SetParameterValue("Iden4", cboIden4.Text)
            rpt.SetParameterValue("Iden5", cboIden5.Text)
            rpt.SetParameterValue("Iden6", cboIden6.Text)
            rpt.SetParameterValue("Iden7", cboIden7.Text)
            rpt.SetParameterValue("Iden8", cboIden8.Text)
            rpt.SetParameterValue("Iden9", cboIden9.Text)
            rpt.SetParameterValue("Iden10", cboIden10.Text)

            ' The info line joins the major, minor and build version with the machine name, the
            ' user name and the print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The dates are passed as full Date values. dtpDatumDo carries the 23:59:59 time set
            ' in Load unless the user changed it.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' frmCR is used through its default instance, so the same viewer window is reused
            ' across prints.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True)

        Catch ex As Exception
            poruka_radim(True)
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub


    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    ''' <summary>
    ''' Enter acts like Tab on every filter control that has this handler, so the user can move
    ''' through the filters with the keyboard. The same pattern repeats for the combos and date
    ''' pickers below.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus
    End Sub

    Private Sub cboOdjeli_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus
    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged
    End Sub

    Private Sub cboIden1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.GotFocus
    End Sub

    Private Sub cboIden1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden1.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden1.LostFocus
    End Sub

    Private Sub cboIden1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIden1.SelectedIndexChanged
    End Sub

    Private Sub cboIden2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.GotFocus
    End Sub

    Private Sub cboIden2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden2.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden2.LostFocus
    End Sub

    Private Sub cboIden2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIden2.SelectedIndexChanged
    End Sub

    Private Sub cboIden3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden3.GotFocus
    End Sub

    Private Sub cboIden4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden4.GotFocus
    End Sub

    Private Sub cboIden5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden5.GotFocus
    End Sub

    Private Sub cboIden6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden6.GotFocus
    End Sub

    Private Sub cboIden7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden7.GotFocus
    End Sub

    Private Sub cboIden8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden8.GotFocus
    End Sub

    Private Sub cboIden9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIden9.GotFocus
    End Sub

    ''' <summary>
    ''' Enter moves on from the start date to the next control in tab order.
    ''' </summary>
    Private Sub dtpDatumOd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
    End Sub

    ''' <summary>
    ''' Enter moves on from the end date to the next control in tab order.
    ''' </summary>
    Private Sub dtpDatumDo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
    End Sub

    ''' <summary>
    ''' Identifier combos 3 to 9 repeat the Enter-to-Tab handler used by the earlier filter
    ''' controls.
    ''' </summary>
    Private Sub cboIden3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden3.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden4.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden5.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden6.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden7_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden7.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden8_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden8.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboIden9_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboIden9.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Both states reset lblPLU to "0", so btnPrikazi adds no article restriction until a new
    ''' article is chosen. Unchecking the box reopens and focuses the EAN box for a new entry.
    ''' Checking it shows the all-articles caption and locks the box.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        lblPLU.Text = "0"
        If chkSviArtikli.Checked = False Then
            txtEAN.Enabled = True
            txtEAN.Clear()
            txtEAN.Focus()
            txtEAN.SelectAll()
        Else
            lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
            txtEAN.Clear()
            txtEAN.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because the color setup and everything else use the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)

        ' Korisnikove poruke
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
