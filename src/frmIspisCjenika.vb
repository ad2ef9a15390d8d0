' Builds a list of articles in a grid and prints it as a price list, as declaration reports, or as
' labels sent straight to a label printer. Scanning or searching an article on Enter in txtEAN
' looks up its main EAN, name, unit and latest retail price for the chosen cost centre, then
' appends one grid row. The grid then drives both print buttons: btnCjenik passes its rows to an
' A4 price-list report, while btnDeklaracije asks for a declaration type and either fills a report
' shown in frmCR or builds printer command strings per row. The two public Datamax flags switch
' the table shape and label layout.
Imports System.Data.SqlClient
Imports ChilkatDotNet2
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.Threading
Imports RawPrinterHelper
''' <summary>
''' Form whose grid dgvCjenik is the single shared state: the key handler fills it, the cell-edit
''' and delete handlers adjust it, and both print buttons read it row by row by column name.
''' </summary>
Public Class frmIspisCjenika
    ''' <summary>
    ''' When True (and checked before mDatamaxEmark3 in the label branch), declarations get the
    ''' extra Velicina and ppmpc columns and labels use the second command layout; if both flags are
    ''' True, this one wins.
    ''' </summary>
    Public mDatamaxEmark2 As Boolean = False
    ''' <summary>
    ''' Second layout flag; it gives the same extra columns as mDatamaxEmark2 but its own label
    ''' header, and is only used when mDatamaxEmark2 is False.
    ''' </summary>
    Public mDatamaxEmark3 As Boolean = False

    ''' <summary>
    ''' Closes the form without printing; grid contents are discarded with it.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds the cost-centre list and creates the grid columns; the order the columns are added
    ''' here fixes the indexes used by the string array in txtEAN_KeyDown.
    ''' </summary>
    Private Sub frmIspisCjenika_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Cost centres are listed alphabetically by name, while the stored value is the MT key
        ' passed later to ZadnjaMpcTRG.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Default cost centre comes from the stored DefMT setting; Val turns missing or
        ' non-numeric text into 0, so for example "abc" selects value 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Column indexes 0 to 10 are RB, EAN, Naziv, MPC, JMJ, Napomena, Kolicina, IDArtikla,
        ' RucniUnosCijene, Velicina, ppmpc; the new-row array fills them in this same order.
        dgvCjenik.Columns.Add("RB", "RB")
        dgvCjenik.Columns.Add("EAN", "EAN")
        dgvCjenik.Columns.Add("Naziv", "Naziv artikla")
        dgvCjenik.Columns.Add("MPC", "MPC")
        dgvCjenik.Columns.Add("JMJ", "JMJ")
        dgvCjenik.Columns.Add("Napomena", "")
        dgvCjenik.Columns.Add("Kolicina", "Količina")
        dgvCjenik.Columns.Add("IDArtikla", "")
        dgvCjenik.Columns.Add("RucniUnosCijene", "RC")
        dgvCjenik.Columns.Add("Velicina", "Veličina")
        dgvCjenik.Columns.Add("ppmpc", "Prep.MPC")

        dgvCjenik.Columns("RB").Width = 40
        dgvCjenik.Columns("RB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvCjenik.Columns("EAN").Width = 120
        dgvCjenik.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgvCjenik.Columns("Naziv").Width = 300
        dgvCjenik.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgvCjenik.Columns("MPC").Width = 80
        dgvCjenik.Columns("MPC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' N2 formatting applies to display only; the cell values themselves are stored as already
        ' formatted text by the key handler.
        dgvCjenik.Columns("MPC").DefaultCellStyle.Format = "N2"

        dgvCjenik.Columns("JMJ").Width = 60
        dgvCjenik.Columns("JMJ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' Napomena holds the source document reference of the price and is carried into the
        ' declaration tables, but is not shown in the grid.
        dgvCjenik.Columns("Napomena").Visible = False

        dgvCjenik.Columns("Kolicina").Width = 50
        dgvCjenik.Columns("Kolicina").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' IDArtikla is hidden but is the key used by every later database query for the row.
        dgvCjenik.Columns("IDArtikla").Visible = False
        ' Hidden flag set by the cell-edit handler; declaration type 5 uses it to decide whether
        ' to keep the grid price or re-read the stored one.
        dgvCjenik.Columns("RucniUnosCijene").Visible = False

        dgvCjenik.Columns("Velicina").Width = 100
        dgvCjenik.Columns("Velicina").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgvCjenik.Columns("ppmpc").Width = 80
        dgvCjenik.Columns("ppmpc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCjenik.Columns("ppmpc").DefaultCellStyle.Format = "N2"

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus

    End Sub

    ''' <summary>
    ''' On Enter, resolves an article either from the typed EAN or, if the box is empty, from the
    ''' search dialog, then appends it to the grid with its latest price. Every failure path shows a
    ''' message and leaves the grid untouched.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then
            Try

                Dim mIdArtikla As Long, mJMJ As String, mNazivArtikla As String
                Dim mMPC As Decimal
                Dim mSqlDt As DataTable
                ' Receives the document reference of the price, built from VrstaDok, Broj and
                ' Godina of the price row.
                Dim mTekstNapomena As String = ""


                ' A non-empty box means a scanned or typed EAN; an empty box opens the article
                ' search instead.
                If txtEAN.Text <> "" Then
                    Try
                        ' Single quotes are doubled so an EAN containing an apostrophe stays
                        ' inside the SQL string literal.
                        mSqlDt = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                        ' An unknown EAN stops here; nothing else is changed except the message
                        ' shown.
                        If mSqlDt.Rows.Count = 0 Then
                            mSqlDt = Nothing
                            Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                        End If

                        ' The first matching EAN row decides the article; if several articles
                        ' share the EAN only that one is used.
                        mIdArtikla = CType(mSqlDt.Rows(0).Item("IDArtikla"), Long)
                        nudIDArtikla.Value = mIdArtikla


                        ' Re-reads every EAN of the article so the box can show its main EAN
                        ' rather than the one typed.
                        mSqlDt = SelectResult("Select * from EAN where IDArtikla=" & mIdArtikla, Nothing, True)

                        If mSqlDt.Rows.Count > 0 Then
                            Dim mGlavniEAN As Boolean = False
                            ' Takes the first row flagged GlavniEAN; when none is flagged, the
                            ' first EAN row is used instead, so an article scanned by a secondary
                            ' code is always listed under one consistent code.
                            For i = 0 To mSqlDt.Rows.Count - 1
                                If mSqlDt.Rows(i).Item("GlavniEAN") = True Then
                                    mGlavniEAN = True
                                    txtEAN.Text = CType(mSqlDt.Rows(i).Item("EAN"), String)
                                    Exit For
                                End If
                            Next
                            If mGlavniEAN = False Then
                                txtEAN.Text = CType(mSqlDt.Rows(0).Item("EAN"), String)
                            End If
                        End If
                    Catch ex As Exception
                        Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                    End Try
                Else


                    ' Presets the search dialog's filter controls to the same values passed to
                    ' FindPLU on the next line.
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999

                    ' FindPLU returns 0 when no article was picked, which cancels the whole add.
                    mIdArtikla = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

                    nudIDArtikla.Value = mIdArtikla

                    If mIdArtikla = 0 Then
                        nudIDArtikla.Value = 0
                        Exit Sub
                    Else
                        ' Same main-EAN selection as in the typed branch: GlavniEAN first, else
                        ' the first EAN row.
                        mSqlDt = SelectResult("Select * from EAN where IDArtikla=" & mIdArtikla, Nothing, True)
                        If mSqlDt.Rows.Count > 0 Then
                            Dim mGlavniEAN As Boolean = False
                            For i = 0 To mSqlDt.Rows.Count - 1
                                If mSqlDt.Rows(i).Item("GlavniEAN") = True Then
                                    mGlavniEAN = True
                                    txtEAN.Text = CType(mSqlDt.Rows(i).Item("EAN"), String)
                                    Exit For
                                End If
                            Next
                            If mGlavniEAN = False Then
                                txtEAN.Text = CType(mSqlDt.Rows(0).Item("EAN"), String)
                            End If
                        End If

                    End If
                End If


                ' The unit name is lower-cased in SQL, so it is printed in lower case on grid and
                ' reports; an article whose unit has no JMJ row is not found by this inner join.
                mSqlDt = SelectResult(" SELECT Artikli.Naziv, Lower(JMJ.NazivJMJ) as JMJ " & _
                    " FROM Artikli INNER JOIN " & _
                    " JMJ ON Artikli.JMJ = JMJ.IDJMJ " & _
                    " WHERE Artikli.ID = " & mIdArtikla, Nothing, True)

                ' No article row (for example a dangling EAN) stops the add with the
                ' missing-article message and the ID.
                If mSqlDt.Rows.Count = 0 Then
                    XtraMessageBox.Show(MLString.ml_string(4184, "Greška - nedostaje Artikl (ID=") & mIdArtikla & ")", MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    mNazivArtikla = CType(mSqlDt.Rows(0).Item("Naziv"), String)
                    mJMJ = CType(mSqlDt.Rows(0).Item("JMJ"), String)
                End If

                ' Asks for the latest price for the selected cost centre up to the last second of
                ' today, so prices dated later today are still included.
                mSqlDt = ZadnjaMpcTRG(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd 23:59:59"), mIdArtikla)
                mMPC = 0

                If mSqlDt.Rows.Count > 0 Then
                    ' A price row with a NULL MPC is treated the same as no price row: a message
                    ' and no grid row.
                    If IsDBNull(mSqlDt.Rows(0).Item("MPC")) Then
                        mMPC = 0
                        XtraMessageBox.Show(MLString.ml_string(4185, "Artikl nema kalkulaciju !"), MLString.ml_string(1613, "Ispis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        mMPC = CType(mSqlDt.Rows(0).Item("MPC"), Decimal)
                        ' Builds the reference text; for VrstaDok "KAL", Broj 12 and some year Y
                        ' it becomes "KAL 12 / Y".
                        mTekstNapomena = CType(mSqlDt.Rows(0).Item("VrstaDok") & " " & mSqlDt.Rows(0).Item("Broj") & " / " & mSqlDt.Rows(0).Item("Godina"), String)
                    End If

                Else
                    mMPC = 0
                    XtraMessageBox.Show(MLString.ml_string(4185, "Artikl nema kalkulaciju !"), MLString.ml_string(1613, "Ispis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' Eleven entries, indexes 0 to 10, one per grid column in the order created in the
                ' Load handler.
                Dim mStr(10) As String
                ' Running number is the count before adding plus one, so the third added row gets
                ' 3.
                mStr(0) = CType(dgvCjenik.RowCount + 1, String)
                mStr(1) = txtEAN.Text
                mStr(2) = mNazivArtikla
                ' Price is stored as formatted text; for 1234.5 it is "1,234.50" under a culture
                ' using those separators, and the declaration tables later convert it back into
                ' Decimal columns.
                mStr(3) = Format(mMPC, "#,##0.00").ToString()
                mStr(4) = mJMJ
                mStr(5) = mTekstNapomena
                ' Quantity is copied from nudKolicina at the moment of adding, so it must be set
                ' before pressing Enter on the EAN.
                mStr(6) = CType(nudKolicina.Value, String)
                mStr(7) = CType(nudIDArtikla.Value, String)
                ' New rows start with the manual-price flag at 0, meaning declaration type 5 will
                ' look up the stored price.
                mStr(8) = 0
                mStr(9) = ""
                ' The second price column starts equal to MPC and is printed as the extra price on
                ' the Datamax labels.
                mStr(10) = Format(mMPC, "#,##0.00").ToString()

                dgvCjenik.Rows.Add(mStr)

                ' Scrolls so the newly added last row is visible once there is more than one row.
                If dgvCjenik.RowCount > 1 Then
                    dgvCjenik.FirstDisplayedScrollingRowIndex = Me.dgvCjenik.RowCount - 1
                End If

                ' Clears the inputs and moves focus to the quantity box, ready for the next entry.
                txtEAN.Text = ""
                nudIDArtikla.Value = 0
                nudKolicina.Focus()

            Catch ex As Exception
                Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints declarations for all grid rows in the format chosen in frmVrstaDeklaracije: types 1
    ''' to 4 and 5 go to Crystal reports shown in frmCR, types 6 and 7 send raw commands to the
    ''' label printer.
    ''' </summary>
    Private Sub btnDeklaracije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeklaracije.Click
        ' An empty grid does nothing, not even opening the type dialog.
        If dgvCjenik.RowCount = 0 Then
            Exit Sub
        End If

        Try

            Dim mDt As DataTable
            Dim mDr As DataRow
            ' Decides at the end whether the report viewer is shown; the label-printer types clear
            ' it.
            Dim mReportLoad As Boolean = True
            mDt = New DataTable
            Dim mVrstaDeklaracije As Integer
            ' A returned 0 means the dialog was cancelled, so nothing is printed.
            mVrstaDeklaracije = frmVrstaDeklaracije.VrstaDeklaracije(True)
            If mVrstaDeklaracije = 0 Then
                Exit Sub
            End If

            ' The column set follows the Datamax flags: two extra columns, Velicina and ppmpc,
            ' exist only when either flag is set, and only those columns are read by the Datamax
            ' label layouts.
            If mDatamaxEmark2 = False And mDatamaxEmark3 = False Then
                mDt.Columns.Add("Naziv", GetType(String))
                mDt.Columns.Add("MPC", GetType(Decimal))
                mDt.Columns.Add("EAN", GetType(String))
                mDt.Columns.Add("JMJ", GetType(String))
                mDt.Columns.Add("Napomena", GetType(String))
                mDt.Columns.Add("Kolicina", GetType(Long))
                mDt.Columns.Add("IDArtikla", GetType(Long))
            Else
                mDt.Columns.Add("Naziv", GetType(String))
                mDt.Columns.Add("MPC", GetType(Decimal))
                mDt.Columns.Add("EAN", GetType(String))
                mDt.Columns.Add("JMJ", GetType(String))
                mDt.Columns.Add("Napomena", GetType(String))
                mDt.Columns.Add("Kolicina", GetType(Long))
                mDt.Columns.Add("IDArtikla", GetType(Long))
                mDt.Columns.Add("Velicina", GetType(String))
                mDt.Columns.Add("ppmpc", GetType(Decimal))
            End If


            ' The busy call is guarded separately so a failure there does not stop printing;
            ' DoEvents lets the form repaint before the long work starts.
            Try
                poruka_radim(False, "", "")
            Application.DoEvents()
            Catch ex As Exception

            End Try


            ' Types 5, 6 and 7 get one table row per grid row, with the quantity kept as a value;
            ' the others get one table row per printed copy.
            If (mVrstaDeklaracije = 5 Or mVrstaDeklaracije = 6 Or mVrstaDeklaracije = 7) Then
                If mDatamaxEmark2 = False And mDatamaxEmark3 = False Then
                    For i = 0 To dgvCjenik.Rows.Count - 1
                        mDr = mDt.NewRow()
                        ' Cells are copied by column name; text values such as the formatted MPC
                        ' are converted by the DataTable to each column's type.
                        mDr.Item("EAN") = dgvCjenik.Rows(i).Cells("EAN").Value
                        mDr.Item("Naziv") = dgvCjenik.Rows(i).Cells("Naziv").Value
                        mDr.Item("MPC") = dgvCjenik.Rows(i).Cells("MPC").Value
                        mDr.Item("JMJ") = dgvCjenik.Rows(i).Cells("JMJ").Value
                        mDr.Item("Napomena") = dgvCjenik.Rows(i).Cells("Napomena").Value
                        mDr.Item("Kolicina") = dgvCjenik.Rows(i).Cells("Kolicina").Value
                        mDr.Item("IDArtikla") = dgvCjenik.Rows(i).Cells("IDArtikla").Value
                        mDt.Rows.Add(mDr)
                    Next
                Else
                    For i = 0 To dgvCjenik.Rows.Count - 1
                        mDr = mDt.NewRow()
                        mDr.Item("EAN") = dgvCjenik.Rows(i).Cells("EAN").Value
                        mDr.Item("Naziv") = dgvCjenik.Rows(i).Cells("Naziv").Value
                        mDr.Item("MPC") = dgvCjenik.Rows(i).Cells("MPC").Value
                        mDr.Item("JMJ") = dgvCjenik.Rows(i).Cells("JMJ").Value
                        mDr.Item("Napomena") = dgvCjenik.Rows(i).Cells("Napomena").Value
                        mDr.Item("Kolicina") = dgvCjenik.Rows(i).Cells("Kolicina").Value
                        mDr.Item("IDArtikla") = dgvCjenik.Rows(i).Cells("IDArtikla").Value
                        mDr.Item("Velicina") = dgvCjenik.Rows(i).Cells("Velicina").Value
                        mDr.Item("ppmpc") = dgvCjenik.Rows(i).Cells("ppmpc").Value
                        mDt.Rows.Add(mDr)
                    Next
                End If


            Else
                ' Expands each grid row into Kolicina identical rows, so a row with quantity 3
                ' yields 3 report rows and a quantity of 0 yields none.
                For i = 0 To dgvCjenik.Rows.Count - 1
                    ' Convert.ToInt32 rounds a fractional quantity, for example 2.6 becomes 3.
                    For j = 0 To Convert.ToInt32(dgvCjenik.Rows(i).Cells("Kolicina").Value) - 1
                        mDr = mDt.NewRow()
                        mDr.Item("EAN") = dgvCjenik.Rows(i).Cells("EAN").Value
                        mDr.Item("Naziv") = dgvCjenik.Rows(i).Cells("Naziv").Value
                        mDr.Item("MPC") = dgvCjenik.Rows(i).Cells("MPC").Value
                        mDr.Item("JMJ") = dgvCjenik.Rows(i).Cells("JMJ").Value
                        mDr.Item("Napomena") = dgvCjenik.Rows(i).Cells("Napomena").Value
                        mDr.Item("Kolicina") = dgvCjenik.Rows(i).Cells("Kolicina").Value
                        mDr.Item("IDArtikla") = dgvCjenik.Rows(i).Cells("IDArtikla").Value
                        mDt.Rows.Add(mDr)
                    Next
                Next
            End If

            ' Reset to True before the type switch; only cases 6 and 7 set it to False.
            mReportLoad = True

            Select Case mVrstaDeklaracije
                Case 0
                    Exit Sub
                ' Types 1 and 2 bind the table to their report with no parameters.
                Case 1
                    Dim mrptD As New rptDeklaracije
                    mrptD.SetDataSource(mDt)
                    frmCR.CrystalReportViewer1.ReportSource = mrptD
                Case 2
                    Dim mrptD As New rptDeklaracije1
                    mrptD.SetDataSource(mDt)
                    frmCR.CrystalReportViewer1.ReportSource = mrptD
                Case 3
                    Dim mrptD As New rptDeklaracije3
                    mrptD.SetDataSource(mDt)
                    ' Type 3 also receives the user name parameter from mNazivKorisnika.
                    mrptD.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.CrystalReportViewer1.ReportSource = mrptD
                Case 4
                    Dim mrptD As New rptDeklaracije5
                    mrptD.SetDataSource(mDt)
                    frmCR.CrystalReportViewer1.ReportSource = mrptD
                    mrptD.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    ' Type 4 shows the viewer itself here as well as in the common step after the
                    ' switch.
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                ' Type 6 prints on the label printer with one command string per grid row, the
                ' row's quantity deciding how many copies the printer makes.
                Case 6
                    Dim mLabelPrinter As String = ""
                    mReportLoad = False
                    Dim mDtDat As DataTable = Nothing
                    Dim mSifra As String = ""
                    Try

                        ' Rows come one per grid row here, because type 6 was built in the
                        ' non-expanded branch above.
                        If mDt.Rows.Count > 0 Then
                            For i = 0 To mDt.Rows.Count - 1
                                mSifra = ""
                                ' Reads the article code for the label; if the article is missing,
                                ' the label shows an empty code.
                                mDtDat = SelectResult("Select Sifra from Artikli where ID=" & mDt.Rows(i).Item("idartikla"), Nothing, True)
                                If mDtDat.Rows.Count > 0 Then
                                    mSifra = CType(mDtDat.Rows(0).Item("Sifra"), String)
                                End If
                                If mDatamaxEmark2 = False And mDatamaxEmark3 = False Then
                                    mLabelPrinter = ""
                                    ' Layout used when neither Datamax flag is set: a fixed header
                                    ' block, followed by text lines whose prefixes place each
                                    ' value on the label.
                                    mLabelPrinter = Chr(2) & Chr(27) & "G0" & vbCrLf & _
                                    Chr(2) & "n" & vbCrLf & _
                                    Chr(2) & "M0500" & vbCrLf & _
                                    Chr(2) & Chr(27) & "MD" & vbCrLf & _
                                    Chr(2) & "O0214" & vbCrLf & _
                                    Chr(2) & "V0" & vbCrLf & _
                                    Chr(2) & Chr(27) & "t0" & vbCrLf & _
                                    Chr(2) & "Kf0000" & vbCrLf & _
                                    Chr(2) & "SK" & vbCrLf & _
                                    Chr(2) & "c0000" & vbCrLf & _
                                    Chr(2) & "e" & vbCrLf & _
                                    Chr(2) & "L" & vbCrLf & _
                                    "D11" & vbCrLf & _
                                    "H14" & vbCrLf & _
                                    "PK" & vbCrLf & _
                                    "pK" & vbCrLf & _
                                    "SK" & vbCrLf & _
                                    "ySPM" & vbCrLf & _
                                    "A2" & vbCrLf
                                    ' Note, code and name each go on their own line, taken from
                                    ' the table row in that order.
                                    mLabelPrinter = mLabelPrinter & "1911A0800810008" & mDt.Rows(i).Item("napomena") & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690008" & "Sifra: " & mSifra & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800560008" & mDt.Rows(i).Item("naziv") & vbCrLf

                                    ' Only the first 12 characters of the EAN are sent; a shorter
                                    ' code is sent whole.
                                    mLabelPrinter = mLabelPrinter & "1f6302200310033" & Mid(CType(mDt.Rows(i).Item("ean"), String), 1, 12) & vbCrLf
                                    ' The price is formatted with two decimals and followed by
                                    ' "kn", for example 15.5 gives "15.50kn".
                                    mLabelPrinter = mLabelPrinter & "1911A1400020088" & Format(mDt.Rows(i).Item("mpc"), "#,##0.00") & "kn" & vbCrLf
                                    ' Copy count is the quantity left-padded with zeros to four
                                    ' characters, so 3 becomes "Q0003"; a quantity above 9999 is
                                    ' sent unpadded.
                                    mLabelPrinter = mLabelPrinter & "Q" & mDt.Rows(i).Item("kolicina").ToString().PadLeft(4, CChar("0")) & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "E"

                                    ' Target printer name comes from the stored LabelPrinter
                                    ' setting, empty when not set.
                                    RawPrinterHelper.SendStringToPrinter(GetSetting("Bratenex", "OM", "LabelPrinter", ""), mLabelPrinter)
                                    ' Each job is followed by a two-second pause, so ten grid rows
                                    ' take at least twenty seconds with the form blocked.
                                    Thread.Sleep(2000)
                                ElseIf mDatamaxEmark2 Then
                                    mLabelPrinter = ""
                                    ' Layout for the first Datamax model: its own header plus size
                                    ' text, a second price (ppmpc) and a line element placed with
                                    ' the prices.
                                    mLabelPrinter = Chr(2) & "n" & vbCrLf & _
                                    Chr(2) & "M0500" & vbCrLf & _
                                    Chr(2) & "O0220" & vbCrLf & _
                                    Chr(2) & "d" & vbCrLf & _
                                    Chr(1) & "D" & vbCrLf & _
                                    Chr(2) & "L" & vbCrLf & _
                                    "D11" & vbCrLf & _
                                    "ySPM" & vbCrLf & _
                                    "A2" & vbCrLf


                                    mLabelPrinter = mLabelPrinter & "1911A0800810014" & mDt.Rows(i).Item("napomena") & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690014" & "Sifra: " & mSifra & vbCrLf
                                    ' Size is printed as a fixed caption followed by the row's
                                    ' Velicina value; both come from the extra columns that exist
                                    ' only when a Datamax flag is set.
                                    mLabelPrinter = mLabelPrinter & "1911A0800690135" & "Vel." & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690158" & mDt.Rows(i).Item("velicina") & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800560014" & mDt.Rows(i).Item("naziv") & vbCrLf

                                    mLabelPrinter = mLabelPrinter & "1f6302200310033" & Mid(CType(mDt.Rows(i).Item("ean"), String), 1, 12) & vbCrLf

                                    ' ppmpc appears as a smaller second price above the main MPC,
                                    ' both formatted with two decimals and "kn".
                                    mLabelPrinter = mLabelPrinter & "1911A1000060014" & Format(mDt.Rows(i).Item("ppmpc"), "#,##0.00") & "kn" & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1X1100000120018L060001" & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A1400060088" & Format(mDt.Rows(i).Item("mpc"), "#,##0.00") & "kn" & vbCrLf

                                    mLabelPrinter = mLabelPrinter & "Q" & mDt.Rows(i).Item("kolicina").ToString().PadLeft(4, CChar("0")) & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "E"

                                    RawPrinterHelper.SendStringToPrinter(GetSetting("Bratenex", "OM", "LabelPrinter", ""), mLabelPrinter)
                                    Thread.Sleep(2000)

                                ElseIf mDatamaxEmark3 Then
                                    mLabelPrinter = ""
                                    ' Second Datamax layout; the body below matches the previous
                                    ' model line for line and only the header block differs.
                                    mLabelPrinter = Chr(2) & "n" & vbCrLf & _
                                    Chr(2) & "M0500" & vbCrLf & _
                                    Chr(2) & "KcLW0198;" & vbCrLf & _
                                    Chr(2) & "O0220" & vbCrLf & _
                                    Chr(2) & "d" & vbCrLf & _
                                    Chr(2) & "L" & vbCrLf & _
                                    "D11" & vbCrLf & _
                                    "ySPM" & vbCrLf & _
                                    "A2" & vbCrLf


                                    mLabelPrinter = mLabelPrinter & "1911A0800810014" & mDt.Rows(i).Item("napomena") & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690014" & "Sifra: " & mSifra & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690135" & "Vel." & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800690158" & mDt.Rows(i).Item("velicina") & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A0800560014" & mDt.Rows(i).Item("naziv") & vbCrLf

                                    mLabelPrinter = mLabelPrinter & "1f6302200310033" & Mid(CType(mDt.Rows(i).Item("ean"), String), 1, 12) & vbCrLf

                                    mLabelPrinter = mLabelPrinter & "1911A1000060014" & Format(mDt.Rows(i).Item("ppmpc"), "#,##0.00") & "kn" & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1X1100000120018L060001" & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "1911A1400060088" & Format(mDt.Rows(i).Item("mpc"), "#,##0.00") & "kn" & vbCrLf

                                    mLabelPrinter = mLabelPrinter & "Q" & mDt.Rows(i).Item("kolicina").ToString().PadLeft(4, CChar("0")) & vbCrLf
                                    mLabelPrinter = mLabelPrinter & "E"

                                    RawPrinterHelper.SendStringToPrinter(GetSetting("Bratenex", "OM", "LabelPrinter", ""), mLabelPrinter)
                                    Thread.Sleep(2000)
                                End If
                            Next
                        End If
                        ' Ends the busy state once all labels are sent; the common call after the
                        ' switch repeats this harmlessly.
                        poruka_radim(True, "", "")
                    Catch ex As Exception
                        poruka_radim(True, "", "")
                        ' Any label failure stops the remaining rows; labels already sent stay
                        ' printed.
                        XtraMessageBox.Show(MLString.ml_string(4000, "GREŠKA PRI ISPISU NA LABEL PRINTER") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(4001, "IMPORT KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ' Type 5 re-reads each article's declaration data from the database and feeds a
                ' main report plus an identifier subreport, linked by the grid row index in RB.
                Case 5

                    Dim mDt2 As DataTable = Nothing
                    ' Holds the price finally written to each output row.
                    Dim mPodaci As Decimal = Nothing
                    Dim mDtOut As New DataTable
                    mDtOut.Columns.Add("Uvoznik", GetType(String))
                    mDtOut.Columns.Add("Proizvodjac", GetType(String))
                    mDtOut.Columns.Add("ZemljaPorijekla", GetType(String))
                    mDtOut.Columns.Add("Napomena", GetType(String))
                    mDtOut.Columns.Add("Naziv", GetType(String))
                    mDtOut.Columns.Add("EAN", GetType(String))
                    mDtOut.Columns.Add("NapomenaPlacanje", GetType(String))
                    mDtOut.Columns.Add("NapomenaPlacanje2", GetType(String))
                    mDtOut.Columns.Add("Sifra", GetType(String))
                    mDtOut.Columns.Add("MPC", GetType(Decimal))
                    mDtOut.Columns.Add("RB", GetType(Long))
                    mDtOut.Columns.Add("RucniUnosCijene", GetType(Integer))

                    Dim mDr1 As DataRow
                    ' Rows for the subreport; RB equals the grid row index so each identifier
                    ' belongs to the matching main rows.
                    Dim mDtOutIdent As New DataTable
                    mDtOutIdent.Columns.Add("NazivGrupe", GetType(String))
                    mDtOutIdent.Columns.Add("NazivIdent", GetType(String))
                    mDtOutIdent.Columns.Add("RB", GetType(Long))

                    Dim mrptD As New rptDeklaracije6


                    Dim mKolicina As Decimal = 0
                    Dim mRucniUnosCijene As Integer = 0
                    For i = 0 To dgvCjenik.RowCount - 1

                        ' Quantity decides how many copies of the declaration row are produced for
                        ' this grid row.
                        mKolicina = dgvCjenik.Rows(i).Cells("Kolicina").Value ' ponavljanje deklaracija

                        ' A flag of 0 means use the stored latest price, anything else means keep
                        ' the price typed into the grid.
                        If dgvCjenik.Rows(i).Cells("RucniUnosCijene").Value = 0 Then
                            mRucniUnosCijene = 0
                        Else
                            mRucniUnosCijene = 1
                        End If

                        ' One output row per copy; quantity 2 produces two identical rows with the
                        ' same RB.
                        For j = 1 To Convert.ToInt32(mKolicina) ' ponavljanje deklaracija


                            ' This result replaces the table built earlier; the joins use left
                            ' joins for importer, maker, country and composition, so missing ones
                            ' come back as NULL, but the article needs Artikli_Dodatno data and a
                            ' main EAN.
                            mDt = SelectResult("Select Uvoznik.Naziv as Uvoznik, " & _
                            "Proizvodjac.Naziv as Proizvodjac, " & _
                            "ZemljaPodrijetla.Naziv as ZemljaPorijekla, " & _
                            "Sastav.Naziv as Napomena, " & _
                            "Artikli.Naziv, " & _
                            "EAN.EAN, " & _
                            "Artikli_Dodatno.NapomenaPlacanje, " & _
                            "Artikli_Dodatno.NapomenaPlacanje2, " & _
                            "Artikli.Sifra " & _
                            "from Artikli " & _
                            "inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla " & _
                            "left join Proizvodjac on Artikli_Dodatno.ProizvodjacID=Proizvodjac.ID " & _
                            "left join ZemljaPodrijetla on Artikli_Dodatno.ZemljaPodrijetlaID=ZemljaPodrijetla.ID " & _
                            "left join Uvoznik on Artikli_Dodatno.UvoznikID=Uvoznik.ID " & _
                            "left join Sastav on Artikli_Dodatno.SastavID=Sastav.ID " & _
                            "left join EAN on Artikli.ID = EAN.IDArtikla " & _
                            "where EAN.GlavniEAN = 1 and Artikli.ID = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value, Nothing, True)


                            ' No match skips the remaining copies and the identifiers of this grid
                            ' row, jumping to the next one.
                            If mDt.Rows.Count = 0 Then
                                GoTo SljedeciRedak
                            End If

                            ' For unflagged rows, the same latest-price lookup as when adding is
                            ' repeated, so a price changed since the row was added is picked up; a
                            ' missing or NULL price gives 0.
                            If mRucniUnosCijene = 0 Then
                                mDt2 = ZadnjaMpcTRG(cboMT.SelectedValue, Format(Date.Now, "yyyy-MM-dd 23:59:59"), dgvCjenik.Rows(i).Cells("IDArtikla").Value)
                                If mDt2.Rows.Count > 0 Then
                                    If IsDBNull(mDt2.Rows(0).Item("MPC")) Then
                                        mPodaci = 0
                                    Else
                                        mPodaci = CType(mDt2.Rows(0).Item("MPC"), Decimal)
                                    End If
                                Else
                                    mPodaci = 0
                                End If
                            Else
                                ' Manually entered prices are taken as the grid value, which is
                                ' text and is converted on assignment.
                                mPodaci = dgvCjenik.Rows(i).Cells("MPC").Value
                            End If

                            mDr1 = mDtOut.NewRow

                            mDr1.Item("Uvoznik") = mDt.Rows(0).Item("Uvoznik")
                            mDr1.Item("Proizvodjac") = mDt.Rows(0).Item("Proizvodjac")
                            mDr1.Item("ZemljaPorijekla") = mDt.Rows(0).Item("ZemljaPorijekla")
                            mDr1.Item("Napomena") = mDt.Rows(0).Item("Napomena")
                            mDr1.Item("Naziv") = mDt.Rows(0).Item("Naziv")
                            mDr1.Item("EAN") = mDt.Rows(0).Item("EAN")
                            mDr1.Item("NapomenaPlacanje") = mDt.Rows(0).Item("NapomenaPlacanje")
                            mDr1.Item("NapomenaPlacanje2") = mDt.Rows(0).Item("NapomenaPlacanje2")
                            mDr1.Item("Sifra") = mDt.Rows(0).Item("Sifra")
                            mDr1.Item("MPC") = mPodaci
                            ' RB stores the zero-based grid index, so the first grid row is 0 here
                            ' and not its displayed running number.
                            mDr1.Item("RB") = i
                            mDr1.Item("RucniUnosCijene") = mRucniUnosCijene

                            mDtOut.Rows.Add(mDr1)

                        Next j

                        Dim mDtIdent As DataTable
                        ' Reads the row's identifiers limited to group 4; each found value becomes
                        ' a subreport row tagged with the same RB.
                        mDtIdent = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID where Artikli_Identifikatori.IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " and IdentifikatoriGrupe.IDGrupe = 4", Nothing, True)
                        For n = 0 To mDtIdent.Rows.Count - 1

                            Dim mDrIdent As DataRow
                            mDrIdent = mDtOutIdent.NewRow

                            mDrIdent.Item("NazivGrupe") = mDtIdent.Rows(n).Item("NazivGrupe")
                            mDrIdent.Item("NazivIdent") = mDtIdent.Rows(n).Item("NazivIdent")
                            mDrIdent.Item("RB") = i

                            mDtOutIdent.Rows.Add(mDrIdent)

                        Next
' Jump target for articles with no declaration data; only the loop's Next follows it.
SljedeciRedak:
                    Next i

                    ' The subreport is bound before the main table, and both must be bound before
                    ' the report is shown.
                    mrptD.Subreports("subrptDeklaracija6Ident").SetDataSource(mDtOutIdent)
                    mrptD.SetDataSource(mDtOut)
                    mrptD.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    frmCR.CrystalReportViewer1.ReportSource = mrptD
                ' Type 7 builds one two-language label command per grid row, with codes, texts,
                ' both prices and discounted prices, and sends it to the label printer.
                Case 7
                    Dim mLabelPrinter As String = ""
                    mReportLoad = False
                    Dim mDtDat As DataTable = Nothing
                    Dim mDtDatP As DataTable = Nothing
                    Try

                        ' As in type 6, one table row per grid row, which is why the grid row i
                        ' and table row i refer to the same article below.
                        If mDt.Rows.Count > 0 Then
                            For i = 0 To mDt.Rows.Count - 1

                                Dim mSifra1 As String = ""
                                Dim mProizvodjac As String = ""
                                Dim mZemljaPodrijetla As String = ""
                                Dim mNaziv2 As String = ""
                                Dim mMPCSLO As Decimal = 0
                                Dim mSastav_HR As String = ""
                                Dim mSastav_SLO As String = ""
                                Dim mVelicina As String = ""


                                ' The ISNULL wrappers turn missing joined data into empty strings
                                ' and a price of 0, so the CType conversions below do not meet
                                ' NULL; the subquery keeps only the newest price row ordered by
                                ' DatumZaklj.
                                mDtDat = SelectResult("Select Sifra,ISNULL(kd.mpcSLO,0) mpcSLO,isnull(p.naziv,'') proizvodjac,isnull(z.Naziv,'') ZemljaPodrijetla,isnull(adrz.naziv,'') nazivSLO,isnull(sas.naziv,'') sastav_HR,isnull(sasd.naziv,'') sastav_SLO " & _
                            " from Artikli a " & _
                            "left JOIN artikli_drzave adrz on a.id=adrz.idartikla and adrz.iddrzave=2 " & _
                            "left JOIN artikli_dodatno ad on a.id=ad.idartikla " & _
                            "left JOIN Sastav sas on ad.SastavID=sas.id " & _
                            "left JOIN Sastav_drzave sasd on sas.id=sasd.id and sasd.iddrzave=2 " & _
                            "left JOIN proizvodjac p on ad.ProizvodjacID=p.ID " & _
                            "left JOIN ZemljaPodrijetla z on ad.ZemljaPodrijetlaID=z.ID " & _
                            "left JOIN (SELECT TOP 1 mpc mpcSLO,idartikla " & _
                            " FROM KalkulacijeS_Drzave kd " & _
                            "LEFT JOIN dbo.KalkulacijeG kg ON kd.id=kg.id WHERE " & _
                            "kd.IDartikla=" & mDt.Rows(i).Item("idartikla") & " " & _
                            "AND kd.IDDrzave =2 ORDER BY kg.DatumZaklj DESC ) kd ON a.id=kd.idartikla " & _
                            "where a.ID=" & mDt.Rows(i).Item("idartikla"), Nothing, True)
                                ' With no article row, every value stays at its empty default and
                                ' the label is still printed.
                                If mDtDat.Rows.Count > 0 Then
                                    mSifra1 = CType(mDtDat.Rows(0).Item("Sifra"), String)
                                    mProizvodjac = CType(mDtDat.Rows(0).Item("proizvodjac"), String)
                                    mZemljaPodrijetla = CType(mDtDat.Rows(0).Item("ZemljaPodrijetla"), String)
                                    mNaziv2 = CType(mDtDat.Rows(0).Item("nazivSLO"), String)
                                    mMPCSLO = CType(mDtDat.Rows(0).Item("mpcSLO"), Decimal)
                                    mSastav_HR = CType(mDtDat.Rows(0).Item("sastav_HR"), String)
                                    mSastav_SLO = CType(mDtDat.Rows(0).Item("sastav_SLO"), String)
                                End If

                                ' Size is taken from the first identifier of group 4 for this
                                ' article; with none it stays empty.
                                mDtDatP = SelectResult("Select IdentifikatoriGrupe.NazivGrupe, Identifikatori.NazivIdent from IdentifikatoriGrupe inner join Identifikatori on IdentifikatoriGrupe.IDGrupe = Identifikatori.IDGrupe inner join Artikli_Identifikatori on Artikli_Identifikatori.IDGrupe = IdentifikatoriGrupe.IDGrupe and Artikli_Identifikatori.IdentID = Identifikatori.IdentID where Artikli_Identifikatori.IDArtikla = " & dgvCjenik.Rows(i).Cells("IDArtikla").Value & " and IdentifikatoriGrupe.IDGrupe = 4", Nothing, True)
                                If mDtDatP.Rows.Count > 0 Then
                                    mVelicina = CType(mDtDatP.Rows(0).Item("NazivIdent"), String)
                                End If


                                mLabelPrinter = ""

                                ' The command string is a setup block between ^XA and ^XZ followed
                                ' by the label itself; each value is placed between ^FD and ^FS
                                ' and the texts are fixed two-language captions.
                                mLabelPrinter = "^XA" & vbCrLf & _
                                "^SZ2^JMA" & vbCrLf & _
                                "^MCY^PMN" & vbCrLf & _
                                "^PW490" & vbCrLf & _
                                "~JSN" & vbCrLf & _
                                "^JZY" & vbCrLf & _
                                "^LH0,0^LRN" & vbCrLf & _
                                "^XZ" & vbCrLf & _
                                "^XA" & vbCrLf & _
                                "^FT3,75" & vbCrLf & _
                                "^CI31" & vbCrLf & _
                                "^A0,20,20" & vbCrLf & _
                                "^FDŠifra artikla/artikel : " & mSifra1 & "^FS" & vbCrLf & _
                                "^FT3,95" & vbCrLf & _
                                "^A0,20,20" & vbCrLf & _
                                "^FDArtikal/Artikel : ^FS" & vbCrLf & _
                                "^A@N,25,25,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,125" & vbCrLf & _
                                "^FD" & mDt.Rows(i).Item("naziv") & "^FS" & vbCrLf & _
                                "^A@N,25,25,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,155" & vbCrLf & _
                                "^FD" & mNaziv2 & "^FS" & vbCrLf & _
                                "^A0,20,20" & vbCrLf & _
                                "^FT3,180" & vbCrLf & _
                                "^FDVeličina/velikost: ^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,195" & vbCrLf & _
                                "^FD" & mVelicina & "^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,210" & vbCrLf & _
                                "^FDUvoznik za HR:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,225" & vbCrLf & _
                                "^FDGallalor d.o.o. Primjerna ulica 1  10000 Zagreb, Hrvatska ^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,240" & vbCrLf & _
                                "^FDUvoznik za SLO:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,255" & vbCrLf & _
                                "^FDGallalor d.o.o. , Primerna cesta 1 1000 Ljubljana, Slovenija ^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,270" & vbCrLf & _
                                "^FDProizvođač/Izdelovalec:^FS" & vbCrLf & _
                                "^A@N,12,12,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,285" & vbCrLf & _
                                "^FD" & mProizvodjac & "^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,300" & vbCrLf & _
                                "^FDDobavitelj za SLO:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,315" & vbCrLf & _
                                "^FDGallalor d.o.o. Primjerna ulica 1  10000 Zagreb, Hrvatska ^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,335" & vbCrLf & _
                                "^FDZemlja podrijelta/porekla:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT175,335" & vbCrLf & _
                                "^FD" & mZemljaPodrijetla & "^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,350" & vbCrLf & _
                                "^FDSirovinski sastav se nalazi na ušivnoj etiketi^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,365" & vbCrLf & _
                                "^FDSurovinski sestav se nahaja na vsivni etiketi^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,380" & vbCrLf & _
                                "^FDZnakovi održavanja se nalaze na ušivnoj etiketi^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,395" & vbCrLf & _
                                "^FDVzdrževanje označeno na vsivni etiketi ^FS" & vbCrLf & _
                                "^A@N,15,13,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,410" & vbCrLf & _
                                "^FDSkupljanje \krčenje:dužina\po dolžini do 2%, širina\po širini do 2% ^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,425" & vbCrLf & _
                                "^FDSirovinski sastav:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,440" & vbCrLf & _
                                "^FD" & Microsoft.VisualBasic.Left(mSastav_HR, 50) & "^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,455" & vbCrLf & _
                                "^FD" & If(Len(mSastav_HR) > 50, Microsoft.VisualBasic.Right(mSastav_HR, mSastav_HR.Length - 50), "") & "^FS" & vbCrLf & _
                                "^A0,15,15" & vbCrLf & _
                                "^FT3,470" & vbCrLf & _
                                "^FDSurovinski sestav:^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,485" & vbCrLf & _
                                "^FD" & Microsoft.VisualBasic.Left(mSastav_SLO, 50) & "^FS" & vbCrLf & _
                                "^A@N,15,15,E:ARIALNAR.FNT" & vbCrLf & _
                                "^FT3,500" & vbCrLf & _
                                "^FD" & If(Len(mSastav_SLO) > 50, Microsoft.VisualBasic.Right(mSastav_SLO, mSastav_SLO.Length - 50), "") & "^FS" & vbCrLf & _
                                "^AS" & vbCrLf & _
                                "^FT20,530" & vbCrLf & _
                                "^FD HR  " & Format(mDt.Rows(i).Item("mpc"), "#,##0.00").PadLeft(11) & "   KN^FS" & vbCrLf & _
                                "^FT20,535" & vbCrLf & _
                                "^GB75,38,2^FS" & vbCrLf & _
                                "^AS" & vbCrLf & _
                                "^FT20,570" & vbCrLf & _
                                "^FD SLO " & Format(mMPCSLO, "#,##0.00").PadLeft(11) & " EUR^FS" & vbCrLf & _
                                "^FT20,575" & vbCrLf & _
                                "^GB75,38,2^FS" & vbCrLf & _
                                "^FO20,610" & vbCrLf & _
                                "^BY3^BEN,60,Y,N^FD" & Mid(CType(mDt.Rows(i).Item("ean"), String), 1, 12) & "^FS" & vbCrLf & _
                                "^FO5,740" & vbCrLf & _
                                "^GB300,0,1^FS" & vbCrLf & _
                                "^A0,30,30" & vbCrLf & _
                                "^FT3,810" & vbCrLf & _
                                "^FDna GOTOVINU / GOTOVINO ^FS" & vbCrLf & _
                                "^AT" & vbCrLf & _
                                "^FT100,850" & vbCrLf & _
                                "^FD -20% ^FS" & vbCrLf & _
                                "^AT" & vbCrLf & _
                                "^FT3,920" & vbCrLf & _
                                "^FD HR  " & Format((mDt.Rows(i).Item("mpc") * 0.8), "#,##0.00").PadLeft(11) & "   KN^FS" & vbCrLf & _
                                "^FT3,925" & vbCrLf & _
                                "^GB80,43,2^FS" & vbCrLf & _
                                "^AT0" & vbCrLf & _
                                "^FT3,970" & vbCrLf & _
                                "^FD SLO " & Format(Convert.ToDouble(mMPCSLO) * 0.8, "#,##0.00").PadLeft(11) & " EUR^FS" & vbCrLf & _
                                "^FT3,975" & vbCrLf & _
                                "^GB80,43,2^FS" & vbCrLf & _
                                "^PQ" & mDt.Rows(i).Item("kolicina").ToString + ",0,1,Y" & vbCrLf & _
                                "^XZ "


                                ' Sent to the same stored printer as type 6, followed by the same
                                ' two-second pause per row.
                                RawPrinterHelper.SendStringToPrinter(GetSetting("Bratenex", "OM", "LabelPrinter", ""), mLabelPrinter)
                                Thread.Sleep(2000)
                            Next
                        End If
                        ' Completion of the type 7 batch; an error stops at the failing row, as in
                        ' type 6.
                        poruka_radim(True, "", "")
                    Catch ex As Exception
                        poruka_radim(True, "", "")
                        XtraMessageBox.Show(MLString.ml_string(4000, "GREŠKA PRI ISPISU NA LABEL PRINTER") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(4001, "IMPORT KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
            End Select
            ' Common end step for all types; for types 6 and 7 the viewer stays hidden because
            ' mReportLoad is False.
            poruka_radim(True, "", "")
            If mReportLoad Then
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
            End If
        Catch ex As Exception
            ' Failures outside the label-printer branches end here.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4978, "GREŠKA PRI ISPISU") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(4187, "ISPIS DEKLARACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the whole grid as an A4 price list through rptCjenikA4 in frmCR; errors only end the
    ''' busy state without a message.
    ''' </summary>
    Private Sub btnCjenik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCjenik.Click
       
        ' Same guarded busy call and repaint as in the declarations handler.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try

            Dim mDt As New DataTable
            Dim mDr As DataRow

            ' The price list needs only name, price, EAN and note; quantity and the other grid
            ' columns are ignored, so each article is listed once.
            mDt.Columns.Add("Naziv", GetType(String))
            mDt.Columns.Add("MPC", GetType(Decimal))
            mDt.Columns.Add("EAN", GetType(String))
            mDt.Columns.Add("Napomena", GetType(String))

            ' An empty grid still produces a report, just with no rows.
            For i = 0 To dgvCjenik.Rows.Count - 1
                mDr = mDt.NewRow()
                mDr.Item("EAN") = dgvCjenik.Rows(i).Cells("EAN").Value
                mDr.Item("Naziv") = dgvCjenik.Rows(i).Cells("Naziv").Value
                mDr.Item("MPC") = dgvCjenik.Rows(i).Cells("MPC").Value
                mDr.Item("Napomena") = dgvCjenik.Rows(i).Cells("Napomena").Value
                mDt.Rows.Add(mDr)
            Next

            Dim mrptD As New rptCjenikA4

            mrptD.SetDataSource(mDt)

            ' Captions are passed as localized parameters, each with its built-in fallback text.
            mrptD.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            mrptD.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            mrptD.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
            mrptD.SetParameterValue("mCjenik", MLString.ml_string(3648, "CJENIK"))
            ' The document title is the free text typed into txtNazivDok.
            mrptD.SetParameterValue("Naziv", txtNazivDok.Text)
            ' Company details come from the shared values mNazivKorisnika, mAdresaKorisnika and
            ' the related fields.
            mrptD.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            mrptD.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            mrptD.SetParameterValue("Tel", mTelefon)
            mrptD.SetParameterValue("Fax", mFax)
            mrptD.SetParameterValue("Ziro", mZiro)
            mrptD.SetParameterValue("MB", mMB)
            mrptD.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            mrptD.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            mrptD.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            mrptD.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            mrptD.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            mrptD.SetParameterValue("OIB", mOIB)
            ' Footer info joins program version (major.minor.build), machine name, user name and
            ' the current time formatted as day.month.year with seconds.
            mrptD.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Prints the cost centre's displayed name, not its key.
            mrptD.SetParameterValue("MT", cboMT.Text)

            frmCR.CrystalReportViewer1.ReportSource = mrptD
            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter acts like Tab, moving focus to the next control.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ControlChars.Tab)
        End If
    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Empty; changing the cost centre affects only rows added afterwards, since prices are read
    ''' when a row is added.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtNazivDok_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivDok.GotFocus

    End Sub

    ''' <summary>
    ''' Enter moves focus on, as in the other input boxes.
    ''' </summary>
    Private Sub txtNazivDok_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNazivDok.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ControlChars.Tab)
        End If
    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtNazivDok_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNazivDok.LostFocus

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtNazivDok_TextChanged(sender As Object, e As System.EventArgs) Handles txtNazivDok.TextChanged

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub dgvCjenik_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCjenik.CellContentClick

    End Sub

    ''' <summary>
    ''' After any cell edit, checks the price of the first selected row and sets its manual-price
    ''' flag, which declaration type 5 reads.
    ''' </summary>
    Private Sub dgvCjenik_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCjenik.CellEndEdit
        If dgvCjenik.RowCount = 0 Then
            Exit Sub
        End If

        ' Becomes True only when the checked row's price is numeric.
        Dim mRucniUnos As Boolean = False

        ' Only the first selected row is checked; the loop exits after it, whichever cell was
        ' edited.
        For i = 0 To dgvCjenik.RowCount - 1
            If dgvCjenik.Rows(i).Selected Then
                ' A non-numeric price, for example "12a", is reset to 0 and the flag cleared, so
                ' type 5 falls back to the stored price.
                If IsNumeric(dgvCjenik.Rows(i).Cells("MPC").Value) = False Then
                    XtraMessageBox.Show(MLString.ml_string(4186, "KRIVI UNOS CIJENE !"), MLString.ml_string(4187, "ISPIS DEKLARACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    dgvCjenik.Rows(i).Cells("MPC").Value = 0
                    dgvCjenik.Rows(i).Cells("RucniUnosCijene").Value = 0 ' rucni unos je nije u redu
                Else
                    ' A numeric price marks the row, even when a cell other than MPC was edited.
                    mRucniUnos = True ' rucni unos cijene je ok
                End If
                Exit For
            End If
        Next

        If mRucniUnos = True Then
            ' The flag is written through SelectedRows(0), the same row the loop found selected.
            dgvCjenik.SelectedRows(0).Cells("RucniUnosCijene").Value = 1 ' rucni unos je OK
        End If


    End Sub

    ''' <summary>
    ''' Delete removes the first selected row; the RB numbers of the remaining rows are not
    ''' renumbered.
    ''' </summary>
    Private Sub dgvCjenik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvCjenik.KeyDown
        If dgvCjenik.RowCount = 0 Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            dgvCjenik.Rows.Remove(dgvCjenik.SelectedRows(0))
        End If
    End Sub


    ''' <summary>
    ''' Selects the current text so a typed number replaces the old quantity.
    ''' </summary>
    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, 20)
    End Sub

    ''' <summary>
    ''' Enter moves focus on, ending the quantity entry.
    ''' </summary>
    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ControlChars.Tab)
        End If
    End Sub

    ''' <summary>
    ''' Empty handler, kept wired to the event.
    ''' </summary>
    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus

    End Sub

    ''' <summary>
    ''' Sets the form's background colour through postavi_boje after the designer setup.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Sets MsgBoxLocalizer as the active DevExpress localizer for the XtraEditors message
        ' boxes this form shows.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
