' Shows per-article purchase quantities and values for a date range, filtered by cost centre (MT),
' department and article, and prints them as a Crystal report. The load and selection handlers
' turn the combo and EAN choices into comma-separated ID lists kept in lblMT, lblOdjel and lblPLU,
' where "0" means no filter. btnPrikazi_Click reads those labels, runs dbo.UlazneKolicine into the
' temporary table #TempUlaz once per cost centre, then filters, sorts and collects the rows into
' one DataTable bound to dgv. btnIspis_Click reports whatever dgv currently holds, so a print
' reflects the last display.
Imports DevExpress.XtraEditors
Public Class frmPregledNabavePoArtiklimaRF
    ''' <summary>
    ''' Rebuilt on every btnPrikazi click as an SQL condition such as " ( IDArtikla = 12 or
    ''' IDArtikla = 15 ) ", or left empty when no article filter applies.
    ''' </summary>
    Private mIDArtikla As String = ""

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the editor localizer
        ' for the whole process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledNabavePoArtiklima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The UNION adds two pseudo-rows, -1 for all cost centres and 0 for a group chosen in a
        ' picker, and removes duplicates so each appears once. "order by MT" puts -1 first and 0
        ' second. Both pseudo-rows are selected from MT, so an empty MT table leaves the combo
        ' with no rows at all. Inactive cost centres are left out of the real rows.
        Dim mMTDT As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)

        cboMT.DataSource = mMTDT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default period is the whole current month: in a 30-day month it runs from day 1 at
        ' 00:00:00 to day 30 at 23:59:59.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The end date is built as a string and the fixed time is appended, so the value is parsed
        ' back using the current culture's date format.
        dtpDatumDo.Value = CStr(DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))) & " 23:59:59"

        ' Same pattern as the cost-centre combo: -1 stands for all departments and 0 for a picked
        ' group. This query has no Aktivan filter.
        cboOdjeli.DataSource = SelectResult("Select ID,Naziv from Odjeli UNION SELECT -1 as ID, 'SVI ODJELI' as Naziv from Odjeli UNION SELECT 0 as ID, 'GRUPE ODJELA' as Naziv from Odjeli order by ID", Nothing, True)
        cboOdjeli.DisplayMember = "Naziv"
        cboOdjeli.ValueMember = "ID"

        ' The pseudo-rows come from the Odjeli table itself, so the count is zero only when no
        ' departments exist.
        If cboOdjeli.Items.Count > 0 Then
            ' -1 sorts first, so this normally matches the row that binding has already selected.
            cboOdjeli.SelectedValue = -1
            cboOdjeli.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3399, "UNESITE ODJELE!"), MLString.ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            cboOdjeli.Enabled = False
        End If

        ' Sets the initial cost-centre filter the same way cboMT_SelectedIndexChanged does. -1
        ' becomes "0" (no filter), 0 opens the group picker, and a real MT is used as is.
        Try
            If cboMT.SelectedValue = -1 Then
                lblMT.Text = "0"
            ElseIf cboMT.SelectedValue = 0 Then
                lblMT.Text = frmFindMT.FindMT(999, 0L)
            Else
                lblMT.Text = cboMT.SelectedValue
            End If
        Catch ex As Exception
        End Try

        Provjera()

    End Sub

    ''' <summary>
    ''' Resets the form to "all articles": lblPLU = "0" removes the article condition in btnPrikazi.
    ''' Checking chkSviArtikli runs its handler only when the box was unchecked, and that handler
    ''' sets the label text shown for all articles.
    ''' </summary>
    Private Sub ObrisiOdabraniArtikl()

        txtEAN.Clear()
        lblNazivArtikla.Text = ""
        nudIDArtikla.Value = 0
        lblPLU.Text = "0"
        chkSviArtikli.Checked = True
        txtEAN.Enabled = False

    End Sub


    ''' <summary>
    ''' Enables each combo only when it has rows. Article entry by EAN is offered only while "all
    ''' departments" (-1) is selected. Any other department choice drops the chosen article through
    ''' ObrisiOdabraniArtikl. Errors are swallowed.
    ''' </summary>
    Private Sub Provjera()
        Try
            If cboMT.Items.Count = 0 Then
                cboMT.Enabled = False
            Else
                cboMT.Enabled = True
            End If
            If cboOdjeli.Items.Count = 0 Then
                cboOdjeli.Enabled = False
            Else
                cboOdjeli.Enabled = True
            End If


            If cboOdjeli.SelectedValue = -1 Then
                txtEAN.Enabled = True
            Else
                ObrisiOdabraniArtikl()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the cost-centre choice into the list in lblMT that btnPrikazi splits on commas. If the
    ''' group picker returns nothing, lblMT falls back to "0", which btnPrikazi treats like "all".
    ''' In the group case lblMTNaziv is not set here; btnPrikazi rebuilds it from lblMT.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try
            If cboMT.SelectedValue = -1 Then
                lblMT.Text = "0"
                lblMTNaziv.Text = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            ElseIf cboMT.SelectedValue = 0 Then
                lblMT.Text = frmFindMT.FindMT(999, 0L)
                If lblMT.Text = "" Then
                    lblMT.Text = "0"
                End If
            Else
                lblMT.Text = cboMT.SelectedValue
                lblMTNaziv.Text = cboMT.Text
            End If

        Catch ex As Exception
        End Try


        Provjera()
    End Sub

    ''' <summary>
    ''' Runs the report query. For each selected cost centre it creates #TempUlaz, fills it from
    ''' dbo.UlazneKolicine, selects it with the article/department condition and ORDER BY, drops it,
    ''' and appends the rows to tableTemp. The Catch makes sure the temp table is gone, so the next
    ''' click can create it again.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim sSQL As String = ""

        ' #TempUlaz is a local temp table, visible only to the session that created it. The SELECT
        ' run through SelectResult finds it only when that helper uses the same connection as
        ' cmdMain.
        Dim cmdMain As New SqlClient.SqlCommand(sSQL, myConnection)

        Dim dt As DataTable = Nothing
        Dim dtMT As DataTable = Nothing

        Dim where As String = ""

        ' These two codes go to the procedure as its fourth and fifth arguments. The rbSve, rbTrg
        ' and rbUgo radio buttons choose the pair: U/T, T/T or U/U.
        Dim UlazniObjekt As String = "U"
        Dim IzlazniObjekt As String = "T"

        Try
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            ' Despite its name, "where" holds only the ORDER BY clause appended at the very end of
            ' each SELECT. It is empty when no sort option is checked.
            If rbSortPoSifri.Checked Then
                where = " order by sifra "
            ElseIf rbSortPoNazivu.Checked Then
                where = " order by Naziv "
            ElseIf rbSortPoEanu.Checked Then
                where = " order by EAN "
            End If

            If rbSve.Checked Then
                UlazniObjekt = "U"
                IzlazniObjekt = "T"
            ElseIf rbTrg.Checked Then
                UlazniObjekt = "T"
                IzlazniObjekt = "T"
            ElseIf rbUgo.Checked Then
                UlazniObjekt = "U"
                IzlazniObjekt = "U"
            End If

            Dim mMT As String = ""
            Dim mMTs(0) As String
            ' Rebuilds the cost-centre caption used on screen and in the report. For example,
            ' "3,7" becomes the two MT names joined by a comma. Each ID must be an active MT,
            ' otherwise Rows(0) throws and the outer Catch reports the error.
            mMTs = Strings.Split(lblMT.Text, ",")
            If mMTs.Count > 0 And lblMT.Text <> "0" Then
                For i As Integer = 0 To mMTs.Count - 1
                    Dim dtMTNaziv As DataTable = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" & mMTs(i), Nothing, True)
                    If i = mMTs.Count - 1 Then
                        mMT = mMT & dtMTNaziv.Rows(0)("NazivMT")
                    Else
                        mMT = mMT & dtMTNaziv.Rows(0)("NazivMT") & ","
                    End If
                Next
            Else
                mMT = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            End If

            lblMTNaziv.Text = mMT

            Dim mOdjel As String = ""
            Dim mOdjels(0) As String
            ' Builds the department condition. For example, lblOdjel "2,5" becomes " ( Odjel = 2
            ' or Odjel = 5 ) ", and "0" gives an empty string.
            mOdjels = Strings.Split(lblOdjel.Text, ",")
            If mOdjels.Count > 0 And lblOdjel.Text <> "0" Then
                mOdjel = " ("
                For i As Integer = 0 To mOdjels.Count - 1
                    mOdjel = mOdjel & " Odjel = " & mOdjels(i)
                    If i = mOdjels.Count - 1 Then
                        mOdjel = mOdjel & " ) "
                    Else
                        mOdjel = mOdjel & " or"
                    End If
                Next

            Else
                mOdjel = ""
            End If

            mIDArtikla = ""
            Dim mArts(0) As String
            ' Same construction for articles from lblPLU. For example, "12" becomes " ( IDArtikla
            ' = 12 ) ".
            mArts = Strings.Split(lblPLU.Text, ",")
            If mArts.Count > 0 And lblPLU.Text <> "0" Then
                mIDArtikla = " ("
                For i As Integer = 0 To mArts.Count - 1
                    mIDArtikla = mIDArtikla & " IDArtikla = " & mArts(i)
                    If i = mArts.Count - 1 Then
                        mIDArtikla = mIDArtikla & " ) "
                    Else
                        mIDArtikla = mIDArtikla & " or"
                    End If
                Next

            Else
                mIDArtikla = ""
            End If

            Dim intSelection As Integer = 3

            If chkHrana.Checked = True And chkPice.Checked = False Then 'ako je samo hrana
                intSelection = 1
            ElseIf chkHrana.Checked = False And chkPice.Checked = True Then 'ako je samo pice
                intSelection = 2
            Else
                intSelection = 3 'ako nije stisnuto niti jedno ili su hrana i spice zajedno
            End If

            ' Column names here are the field names btnIspis hands to the report through
            ' dgv.DataSource.
            Dim tableTemp As New DataTable

            Dim columnMT As New DataColumn("MT", GetType(Long))
            Dim column1 As New DataColumn("NazivMT", GetType(String))
            Dim column2 As New DataColumn("IDOdjela", GetType(Long))
            Dim column3 As New DataColumn("NazivOdjela", GetType(String))
            Dim column5 As New DataColumn("IDArtikla", GetType(Long))
            Dim column10 As New DataColumn("NazivArtikla", GetType(String))
            Dim column11 As New DataColumn("UkupnoPrimke", GetType(Decimal))
            Dim column12 As New DataColumn("UkupnoMSU", GetType(Decimal))
            Dim column13 As New DataColumn("NC", GetType(Decimal))
            Dim column4 As New DataColumn("NBV", GetType(Decimal))
            Dim column6 As New DataColumn("UkupnoPovrat", GetType(Decimal))
            Dim column7 As New DataColumn("UkupnoNabava", GetType(Decimal))
            Dim column8 As New DataColumn("Sifra", GetType(String))
            Dim column9 As New DataColumn("EAN", GetType(String))

            tableTemp.Columns.Add(columnMT)
            tableTemp.Columns.Add(column1)
            tableTemp.Columns.Add(column2)
            tableTemp.Columns.Add(column3)
            tableTemp.Columns.Add(column5)
            tableTemp.Columns.Add(column10)
            tableTemp.Columns.Add(column11)
            tableTemp.Columns.Add(column12)
            tableTemp.Columns.Add(column13)
            tableTemp.Columns.Add(column4)
            tableTemp.Columns.Add(column6)
            tableTemp.Columns.Add(column7)
            tableTemp.Columns.Add(column8)
            tableTemp.Columns.Add(column9)

            Dim mArtikliPLU As String = ""
            Dim mMTPLU As String = ""
            ' Chooses the connectors so the two conditions join into one valid WHERE. For example,
            ' with both filters set, the query becomes "Select * from #TempUlaz  where  (
            ' IDArtikla = 12 )  and  ( Odjel = 2 )  order by Naziv ". With only a department it
            ' becomes " where  ( Odjel = 2 ) ".
            If mIDArtikla = "" And mOdjel = "" Then
                mArtikliPLU = ""
                mMTPLU = ""
            ElseIf mIDArtikla <> "" And mOdjel = "" Then
                mArtikliPLU = " where "
                mMTPLU = ""
            ElseIf mIDArtikla <> "" And mOdjel <> "" Then
                mArtikliPLU = " where "
                mMTPLU = " and "
            ElseIf mIDArtikla = "" And mOdjel <> "" Then
                mArtikliPLU = ""
                mMTPLU = " where "
            End If

            ' A single real cost centre is selected. MT and NazivMT for every row come straight
            ' from the combo.
            If cboMT.SelectedValue > 0 Then

                ' INSERT ... EXEC requires the temp table's columns to match the result set of
                ' dbo.UlazneKolicine in number and order. The dates are sent as yyyy-MM-dd
                ' HH:mm:ss, and the last argument is the food/drink selection.
                sSQL = "CREATE TABLE #TempUlaz ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), Naziv nvarchar(50), Odjel int, OdjelNaziv nvarchar(50), Primka decimal (18,5) , Otpis decimal (18,5), Povrat decimal (18,5), MSU decimal (18,5), MSI decimal (18,5), NBV decimal (18,5), NC decimal (18,5), NabavaKol decimal (18,5) ) " & _
                       "INSERT INTO #TempUlaz EXEC dbo.UlazneKolicine " & cboMT.SelectedValue & ", '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "', '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & UlazniObjekt & "', '" & IzlazniObjekt & "'," & intSelection
                cmdMain.CommandText = sSQL
                cmdMain.ExecuteNonQuery()

                sSQL = "Select * from #TempUlaz " & mArtikliPLU & mIDArtikla & mMTPLU & mOdjel & where

                dt = SelectResult(sSQL, Nothing, True)

                ' The table is dropped right after reading, because the next CREATE TABLE on this
                ' session (next loop pass or next click) fails if it still exists.
                sSQL = "DROP Table #TempUlaz"
                cmdMain.CommandText = sSQL
                cmdMain.ExecuteNonQuery()

                ' Exit Try skips both the grid update and the final poruka_radim call, so the grid
                ' is cleared here.
                If dt.Rows.Count = 0 Then
                    If dgv.DataSource IsNot Nothing Then
                        CType(dgv.DataSource, DataTable).Rows.Clear()
                    End If
                    poruka_radim(True, "", "")
                    Exit Try
                End If

                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = tableTemp.NewRow

                    dr("MT") = cboMT.SelectedValue
                    dr("NazivMT") = cboMT.Text
                    dr("IDOdjela") = dt.Rows(i)("Odjel")
                    dr("NazivOdjela") = dt.Rows(i)("OdjelNaziv")
                    dr("IDArtikla") = dt.Rows(i)("IDArtikla")
                    dr("NazivArtikla") = dt.Rows(i)("Naziv")
                    dr("UkupnoPrimke") = dt.Rows(i)("Primka")
                    dr("UkupnoMSU") = dt.Rows(i)("MSU")
                    dr("NC") = dt.Rows(i)("NC")
                    dr("NBV") = dt.Rows(i)("NBV")
                    dr("UkupnoPovrat") = dt.Rows(i)("Povrat")
                    dr("UkupnoNabava") = dt.Rows(i)("NabavaKol")
                    dr("Sifra") = dt.Rows(i)("Sifra")
                    dr("EAN") = dt.Rows(i)("EAN")
                    tableTemp.Rows.Add(dr)
                Next

            ElseIf cboMT.SelectedValue = -1 OrElse lblMT.Text = "0" Then

                dtMT = SelectResult("Select MT from MT where Aktivan = 1 order by MT", Nothing, True)
                For j As Integer = 0 To dtMT.Rows.Count - 1
                    Dim dtMTNaziv As DataTable = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" & dtMT.Rows(j)("MT"), Nothing, True)
                    sSQL = "CREATE TABLE #TempUlaz ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), Naziv nvarchar(50), Odjel int, OdjelNaziv nvarchar(50), Primka decimal (18,5) , Otpis decimal (18,5), Povrat decimal (18,5), MSU decimal (18,5), MSI decimal (18,5), NBV decimal (18,5), NC decimal (18,5), NabavaKol decimal (18,5) ) " & _
                           "INSERT INTO #TempUlaz EXEC dbo.UlazneKolicine " & dtMT.Rows(j)("MT") & ", '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "', '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & UlazniObjekt & "', '" & IzlazniObjekt & "'," & intSelection
                    cmdMain.CommandText = sSQL
                    cmdMain.ExecuteNonQuery()

                    sSQL = "Select * from #TempUlaz " & mArtikliPLU & mIDArtikla & mMTPLU & mOdjel & where

                    dt = SelectResult(sSQL, Nothing, True)

                    sSQL = "DROP Table #TempUlaz"
                    cmdMain.CommandText = sSQL
                    cmdMain.ExecuteNonQuery()

                    If dt.Rows.Count = 0 Then
                        Continue For
                    End If

                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = tableTemp.NewRow

                        dr("MT") = dtMT.Rows(j)("MT")
                        dr("NazivMT") = dtMTNaziv.Rows(0)("NazivMT")
                        dr("IDOdjela") = dt.Rows(i)("Odjel")
                        dr("NazivOdjela") = dt.Rows(i)("OdjelNaziv")
                        dr("IDArtikla") = dt.Rows(i)("IDArtikla")
                        dr("NazivArtikla") = dt.Rows(i)("Naziv")
                        dr("UkupnoPrimke") = dt.Rows(i)("Primka")
                        dr("UkupnoMSU") = dt.Rows(i)("MSU")
                        dr("NC") = dt.Rows(i)("NC")
                        dr("NBV") = dt.Rows(i)("NBV")
                        dr("UkupnoPovrat") = dt.Rows(i)("Povrat")
                        dr("UkupnoNabava") = dt.Rows(i)("NabavaKol")
                        dr("Sifra") = dt.Rows(i)("Sifra")
                        dr("EAN") = dt.Rows(i)("EAN")
                        tableTemp.Rows.Add(dr)
                    Next

                Next

            ElseIf cboMT.SelectedValue = 0 Then
                ' If the group picker returned nothing, lblMT is "0" and the branch above has
                ' already loaded every active MT.
                mMTs = Strings.Split(lblMT.Text, ",")
                ' Loops over the picked IDs. Here i indexes the cost centre and j the result row,
                ' the reverse of the branch above.
                If mMTs.Count > 0 And lblMT.Text <> "0" Then
                    For i As Integer = 0 To mMTs.Count - 1
                        Dim dtMTNaziv As DataTable = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" & mMTs(i), Nothing, True)

                        sSQL = "CREATE TABLE #TempUlaz ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), Naziv nvarchar(50), Odjel int, OdjelNaziv nvarchar(50), Primka decimal (18,5) , Otpis decimal (18,5), Povrat decimal (18,5), MSU decimal (18,5), MSI decimal (18,5), NBV decimal (18,5), NC decimal (18,5), NabavaKol decimal (18,5) ) " & _
                             "INSERT INTO #TempUlaz EXEC dbo.UlazneKolicine " & mMTs(i) & ", '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "', '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "','" & UlazniObjekt & "', '" & IzlazniObjekt & "'," & intSelection
                        cmdMain.CommandText = sSQL
                        cmdMain.ExecuteNonQuery()

                        sSQL = "Select * from #TempUlaz " & mArtikliPLU & mIDArtikla & mMTPLU & mOdjel & where

                        dt = SelectResult(sSQL, Nothing, True)

                        sSQL = "DROP Table #TempUlaz"
                        cmdMain.CommandText = sSQL
                        cmdMain.ExecuteNonQuery()

                        If dt.Rows.Count = 0 Then
                            Continue For
                        End If

                        For j As Integer = 0 To dt.Rows.Count - 1
                            Dim dr As DataRow = tableTemp.NewRow

                            ' The ID string from the picker is converted into the Long column MT.
                            dr("MT") = mMTs(i)
                            dr("NazivMT") = dtMTNaziv.Rows(0)("NazivMT")
                            dr("IDOdjela") = dt.Rows(j)("Odjel")
                            dr("NazivOdjela") = dt.Rows(j)("OdjelNaziv")
                            dr("IDArtikla") = dt.Rows(j)("IDArtikla")
                            dr("NazivArtikla") = dt.Rows(j)("Naziv")
                            dr("UkupnoPrimke") = dt.Rows(j)("Primka")
                            dr("UkupnoMSU") = dt.Rows(j)("MSU")
                            dr("NC") = dt.Rows(j)("NC")
                            dr("NBV") = dt.Rows(j)("NBV")
                            dr("UkupnoPovrat") = dt.Rows(j)("Povrat")
                            dr("UkupnoNabava") = dt.Rows(j)("NabavaKol")
                            dr("Sifra") = dt.Rows(j)("Sifra")
                            dr("EAN") = dt.Rows(j)("EAN")
                            tableTemp.Rows.Add(dr)
                        Next

                    Next
                End If
            End If

            ' An empty result clears the rows of the table already bound instead of rebinding, so
            ' the grid keeps its columns. With more than one row, the grid scrolls to the last
            ' one.
            If tableTemp.Rows.Count <> 0 Then
                dgv.DataSource = tableTemp
                dgv.CurrentCell = Nothing
                If dgv.RowCount > 1 Then
                    dgv.FirstDisplayedScrollingRowIndex = dgv.RowCount - 1
                End If

                System.Windows.Forms.Application.DoEvents()
            Else
                If dgv.DataSource IsNot Nothing Then
                    CType(dgv.DataSource, DataTable).Rows.Clear()
                End If
            End If

            poruka_radim(True, "", "")

        Catch ex As Exception

            ' Drops #TempUlaz if a failure left it behind, so the next CREATE TABLE succeeds. A
            ' failure of this cleanup is ignored so the error message is still shown.
            Try
                cmdMain.CommandText = "IF OBJECT_ID('tempdb..#TempUlaz') IS NOT NULL DROP TABLE #TempUlaz"
                cmdMain.ExecuteNonQuery()
            Catch
            End Try
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3615, "GREŠKA PRI PRIKAZU") & ControlChars.NewLine & ControlChars.NewLine & ex.Message, MLString.ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Provjera runs first and resets the article choice. Index 0 is the -1 "all departments" row,
    ''' so any other index, including the group row, means a department filter. Then lblOdjel gets
    ''' "0", the picked group list (or "0" if the picker returns nothing), or the single department
    ''' ID.
    ''' </summary>
    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged
        Provjera()
        If cboOdjeli.SelectedIndex > 0 Then
            ObrisiOdabraniArtikl()
            lblNazivArtikla.Text = MLString.ml_string(5023, "ODABRANI SU ARTIKLI IZ ODJELA ") & cboOdjeli.Text
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
            ObrisiOdabraniArtikl()
        End If
        Try
            If cboOdjeli.SelectedValue = -1 Then
                lblOdjel.Text = "0"
            ElseIf cboOdjeli.SelectedValue = 0 Then
                lblOdjel.Text = frmFindOdjeli.FindOdjeli()
                If lblOdjel.Text = "" Then
                    lblOdjel.Text = "0"
                End If
            Else
                lblOdjel.Text = cboOdjeli.SelectedValue
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Both branches reset lblPLU to "0", so toggling the box removes any chosen article.
    ''' Unchecking only readies txtEAN for a new entry.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked Then
            txtEAN.Enabled = False
            txtEAN.Clear()
            lblNazivArtikla.Text = MLString.ml_string(5024, "ODABRANI SU SVI ARTIKLI")
            lblPLU.Text = "0"
        Else
            txtEAN.Enabled = True
            txtEAN.Clear()
            lblNazivArtikla.Text = ""
            lblPLU.Text = "0"
            txtEAN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter with a code looks the code up in the EAN table and filters on its article. Enter on an
    ''' empty box opens the article picker instead. The typed text is saved first because unchecking
    ''' chkSviArtikli clears txtEAN in its handler.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim mEAN As String = txtEAN.Text
            chkSviArtikli.Checked = False
            txtEAN.Text = mEAN
            lblPLU.Text = "0"
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try

                    ' Single quotes are doubled so the typed code stays inside the SQL string
                    ' literal. When no row matches, lblPLU stays "0" and the query runs for all
                    ' articles.
                    Dim dt As DataTable = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                    End If

                    PostaviArtikl(nudIDArtikla.Value)

                    lblPLU.Text = nudIDArtikla.Value
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else

                ' The picker returns the chosen article IDs as a comma-separated list, stored
                ' directly as the filter, or an empty string when nothing is chosen.
                lblPLU.Text = frmFindPLU1.FindPLU(2, 3, 9, 0L, 96, 999, 999, 999, 999, 999, 999)
                Dim mArtikliPLU(0) As String
                mArtikliPLU = Strings.Split(lblPLU.Text, ",")
                ' Split of an empty string gives one element, so a cancelled picker reaches the
                ' Else branch. A list like "5,8" (two elements) is kept as an article group.
                If mArtikliPLU.Count > 1 Then
                    lblNazivArtikla.Text = MLString.ml_string(3390, "GRUPA ARTIKALA")
                    SendKeys.Send("{TAB}")
                    If nudIDArtikla.Value = 0 Then
                        Exit Sub
                    End If
                Else
                    If lblPLU.Text = "" Then
                        lblPLU.Text = "0"
                        chkSviArtikli.Checked = True
                        nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        nudIDArtikla.Value = lblPLU.Text
                        If nudIDArtikla.Value = 0 Then
                            Exit Sub
                        End If
                        PostaviArtikl(nudIDArtikla.Value)
                        Exit Sub
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads nudIDArtikla.Value rather than the ID parameter; every caller sets the two to the same
    ''' value first. Shows the article name, then fills txtEAN with the EAN marked GlavniEAN, or the
    ''' first EAN if none is marked, and tabs focus onward. An unknown ID makes Rows(0) throw, which
    ''' is reported through Poruka. With no EAN rows, txtEAN is left unchanged.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim dt As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = dt.Rows(0)("Naziv")

            Dim pronadjen As Boolean = False
            Dim dt2 As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            If dt2.Rows.Count > 0 Then
                For i As Integer = 0 To dt2.Rows.Count - 1

                    If dt2.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dt2.Rows(i)("EAN")
                        pronadjen = True
                        SendKeys.Send("{TAB}")
                        Exit For
                    Else
                        pronadjen = False
                    End If
                Next
                If pronadjen = False Then
                    txtEAN.Text = dt2.Rows(0)("EAN")
                    SendKeys.Send("{TAB}")
                End If
            End If
            dt2 = Nothing
        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Prints whatever tableTemp the last btnPrikazi bound to dgv. The period parameters are read
    ''' from the pickers at print time, and the cost-centre caption is read from lblMTNaziv as set
    ''' by the last display.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            ' SetDataSource receives dgv.DataSource, so printing before any display passes
            ' Nothing, and any resulting error is shown by the Catch.
            Dim crDoc As New SmartOffice.rptPregledNabavePoArtiklima_RF

            crDoc.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = crDoc
            crDoc.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            crDoc.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            crDoc.SetParameterValue("mNazivArtikla", MLString.ml_string(113, "NazivArtikla"))
            crDoc.SetParameterValue("mSifra", MLString.ml_string(1475, "Šifra"))
            crDoc.SetParameterValue("mUkupnoPrimke", MLString.ml_string(6540, "Ukupno primke"))
            crDoc.SetParameterValue("mUkupnoMSU", MLString.ml_string(6541, "Ukupno MSU"))
            crDoc.SetParameterValue("mUkupnoPovrat", MLString.ml_string(6544, "Ukupno povrat"))
            crDoc.SetParameterValue("mUkupnoNabava", MLString.ml_string(6545, "Ukupno nabava"))
            crDoc.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            crDoc.SetParameterValue("mNBV", MLString.ml_string(3235, "NBV"))
            crDoc.SetParameterValue("mUkupnoZaMT", MLString.ml_string(6546, "Ukupno za MT:"))
            crDoc.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            ' The title is two localized lines joined by a newline.
            crDoc.SetParameterValue("NaslovDokumenta", MLString.ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA") & ControlChars.NewLine & MLString.ml_string(6547, "ROBNO - FINANCIJSKI"))
            crDoc.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            crDoc.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            crDoc.SetParameterValue("Tel", mTelefon)
            crDoc.SetParameterValue("Fax", mFax)
            crDoc.SetParameterValue("Ziro", mZiro)
            crDoc.SetParameterValue("MB", mMB)
            crDoc.SetParameterValue("OIB", mOIB)
            crDoc.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            crDoc.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            crDoc.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            crDoc.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            crDoc.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            crDoc.SetParameterValue("MT", lblMTNaziv.Text)
            crDoc.SetParameterValue("DatumOd", dtpDatumOd.Value)
            crDoc.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' The footer combines the application version (major.minor.build), machine name, user
            ' name and current timestamp.
            crDoc.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

            poruka_radim(True, "", "")

        Catch ex As Exception

            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3334, "GREŠKA - ") & ex.Message, MLString.ml_string(5022, "PREGLED NABAVE PO ARTIKLIMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
