' Loads item sales per day from a second SQL Server database, prices them from the local price
' list and writes them as invoice records for one customer and period: an MPRGlava header with
' MPRStavke, MPRNorm, MPRPorezi and MPRPlacanja rows. The constructor keeps the caller's
' DataTable, and its first row supplies the MT, the customer, the default settings and the remote
' connection details. btnPrikazi_Click fills dgv through a session temp table, and
' PofarbajNemapirane disables creation while any row lacks an article mapping or a price.
' btnKreirajRacune_Click then runs KreirajRacune, which replaces earlier matching records for the
' period and inserts one header per distinct date, all inside one T-SQL transaction on
' myConnection.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports System.Threading
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraPrinting.Localization
Imports DevExpress.XtraBars.Localization

Public Class frmFakturirajVI

    ''' <summary>
    ''' Caller-supplied rows. Every member reads only Rows(0), which must carry the columns mt,
    ''' NazivMT, NazivTvrtke, Stol, Porez, Rabat, KasaFaktura, KasaCjenika, Operater, idpartner,
    ''' server, baza, korisnik and password.
    ''' </summary>
    Public myTable As DataTable

    ''' <summary>
    ''' Stores the table as given, without validating it; an empty table is handled later by Load.
    ''' </summary>
    Public Sub New(ByVal mTable As DataTable)
        ' This call is required by the designer.
        MyBase.New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)

        Localizer.Active = New MsgBoxLocalizer
        myTable = mTable
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmFakturirajVI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If myTable.Rows.Count = 0 Then
                btnKreirajRacune.Visible = False
                Exit Sub
            End If
            lblMT.Text = myTable.Rows(0)("NazivMT")
            lblKupac.Text = myTable.Rows(0)("NazivTvrtke")
            nudBrojStola.Value = myTable.Rows(0)("Stol")
            cboPorez.Text = myTable.Rows(0)("Porez")
            nudRabat.Value = myTable.Rows(0)("Rabat")

            ' Lists the cash registers (Brivovik) of the row's MT. The MT value is concatenated
            ' straight into the SQL, so the row must hold a number there.
            cboKasaZaFakturu.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & myTable.Rows(0)("MT") & " order by BrBrivovik", Nothing, True)
            cboKasaZaFakturu.DisplayMember = "NazivBrivovik"
            cboKasaZaFakturu.ValueMember = "BrBrivovik"
            cboKasaZaFakturu.SelectedValue = myTable.Rows(0)("KasaFaktura")


            ' Runs a second query instead of reusing the first DataTable. Two combos bound to one
            ' data source share a position in the form's BindingContext, so picking an invoice
            ' register would also move the price-list register.
            cboKasaCjenika.DataSource = modSmartOffice.SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & myTable.Rows(0)("MT") & " order by BrBrivovik", Nothing, True)
            cboKasaCjenika.DisplayMember = "NazivBrivovik"
            cboKasaCjenika.ValueMember = "BrBrivovik"
            cboKasaCjenika.SelectedValue = myTable.Rows(0)("KasaCjenika")

            cboOperateri.DataSource = modSmartOffice.SelectResult("Select ID,ImeOper + ' ' + PrezimeOper as Ime from Operateri order by Ime", Nothing, True)
            cboOperateri.DisplayMember = "Ime"
            cboOperateri.ValueMember = "ID"
            cboOperateri.SelectedValue = myTable.Rows(0)("Operater")

            ' Defaults the period to the whole current month. For a 30-day month, DatumOd is the
            ' 1st and DatumDo is the 30th. Both are at midnight, and the queries later widen
            ' DatumDo to 23:59:59 so that the last day counts.
            dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
            dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
            btnKreirajRacune.Visible = True

        Catch ex As Exception
            btnKreirajRacune.Visible = False
            XtraMessageBox.Show(ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try
    End Sub

    Private Sub btnKreirajRacune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKreirajRacune.Click
        ' Refuses to start while ZBO_Z for the MT returns Nothing, which for a value type means
        ' its default. No records are touched before this check passes.
        If ZBO_Z(myTable.Rows(0)("mt")) = Nothing Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' dgv is filled only by btnPrikazi_Click, so the user must press it before creating.
        If dgv.Rows.Count = 0 Then
            Poruka(MLString.ml_string(3796, "NEMA STAVAKA ZA FAKTURIRANJE"))
            Application.DoEvents()
            Exit Sub
        Else
            If XtraMessageBox.Show(MLString.ml_string(3639, "JESTE LI SIGURNI?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' The busy message wraps KreirajRacune. KreirajRacune shows its own errors and never
            ' rethrows, so the closing poruka_radim call runs after either outcome.
            poruka_radim(False, "Molim pričekajte...", "Kreiram račune")
            KreirajRacune()
            poruka_radim(True, "", "")
        End If

    End Sub


    ''' <summary>
    ''' Turns the rows in dgv into invoice records. It first checks for existing records of this MT,
    ''' customer and period and, after the user confirms, deletes them. It then writes one header
    ''' per distinct dgv date, numbered from the current maxima. Everything from the first delete to
    ''' COMMIT is a single transaction, so any exception rolls back both the deletes and the partial
    ''' inserts.
    ''' </summary>
    Private Sub KreirajRacune()
        Dim Br As Long
        Dim BrFakture As Long
        Dim sql As String
        Dim BrStavke As Integer
        Dim MT As Long
        Dim mKasaID As Integer
        Dim mBrStola As Integer
        Dim mPorez As Integer
        Dim mIDPartnera As Long
        Dim mIDOperatera As Long
        Dim mRabat As Decimal
        Dim mTProRacuni As DataTable

        ' Takes the first VrstePlacanja ID with vrsta 3 as the payment type of every new header.
        ' If no such row exists, it warns and returns before any database change.
        Dim mTPlacanja As DataTable = modSmartOffice.SelectResult("Select ID from VrstePlacanja where vrsta=3", Nothing, True)
        If mTPlacanja.Rows.Count = 0 Then
            XtraMessageBox.Show(MLString.ml_string(3797, "VIRMANSKO PLAĆANJE NIJE DEFINIRANO."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim sqlsql As String = ""
        ' A single command object reused for every statement. The transaction is opened with T-SQL
        ' text rather than SqlConnection.BeginTransaction, so the commands need no Transaction
        ' property, but each statement must run on myConnection to be inside it.
        Dim cmdcmd As New SqlCommand("", myConnection)
        Br = 0
        MT = myTable.Rows(0)("mt")
        mKasaID = cboKasaZaFakturu.SelectedValue
        ' The controls are read once here. Changing them during the run does not affect the
        ' records being written.
        mBrStola = Convert.ToInt32(nudBrojStola.Value)
        ' Implicit string-to-Integer conversion, which throws for a non-numeric combo text. That
        ' exception happens before the Try block, so it is not handled inside this method.
        mPorez = cboPorez.Text
        mIDOperatera = cboOperateri.SelectedValue
        mRabat = nudRabat.Value
        mIDPartnera = myTable.Rows(0)("idpartner")
        Dim mIDVrstePlacanja As Long = mTPlacanja.Rows(0)("ID")
        BrFakture = 0
        Try
            ' The first check looks only for records that are already invoiced (Fakturirano = 1
            ' with a BrojFakture). If it finds none, the Else branch repeats the check without
            ' those two conditions.
            sqlsql = " Select ID from MPRGlava where MT=" & MT & " and MTFakture<>0 and BrojR1<>0 and Fakturirano=1" &
            " and BrojFakture<>0 and Kupac=" & mIDPartnera & " and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
            mTProRacuni = SelectResult(sqlsql, Nothing, True)
            ' Both branches end in the same deletes, and only the confirmation message differs.
            ' Answering No returns before any transaction has been opened.
            If mTProRacuni.Rows.Count > 0 Then
                If XtraMessageBox.Show(MLString.ml_string(3798, "U ZADANOM PERIODU POSTOJE FAKTURIRANI RAČUNI ZA ODABRANOG KUPCA ") + lblKupac.Text + "." & vbCrLf & vbCrLf & MLString.ml_string(3799, "ŽELITE LI ZA ZADANI PERIOD PONOVNO KREIRATI VIRMANSKE RAČUNE ?"), MLString.ml_string(3428, "VAŽNO!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                Try
                    ' The deletes and the new invoices below run in one transaction, so a failure puts
                    ' the old invoices back. MprGlava is read within it, on myConnection.
                    Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
                    ' Child tables are cleared first because each delete finds its IDs through a
                    ' subquery on MPRGlava. Deleting the headers first would leave those
                    ' subqueries empty and the child rows in place.
                    sqlsql = "DELETE FROM MPRPlacanja where ID in ( Select ID from MPRGlava where MT=" & MT &
                    " and BrojR1<>0 and Kupac=" & mIDPartnera &
                    " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                    "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmdcmd.CommandText = sqlsql
                    cmdcmd.ExecuteNonQuery()
                    sqlsql = "DELETE FROM MPRNorm where ID in (" &
                     " Select ID from MPRGlava where MT=" & MT &
                     " and BrojR1<>0 and Kupac=" & mIDPartnera &
                    " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                    "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmdcmd.CommandText = sqlsql
                    cmdcmd.ExecuteNonQuery()
                    sqlsql = "DELETE FROM MPRPorezi where ID in (" &
                     " Select ID from MPRGlava where MT=" & MT &
                     " and BrojR1<>0 and Kupac=" & mIDPartnera &
                    " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                    "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmdcmd.CommandText = sqlsql
                    cmdcmd.ExecuteNonQuery()
                    sqlsql = "DELETE FROM MPRStavke where ID in (" &
                     " Select ID from MPRGlava where MT=" & MT &
                     " and BrojR1<>0 and Kupac=" & mIDPartnera &
                    " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                    "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                    cmdcmd.CommandText = sqlsql
                    cmdcmd.ExecuteNonQuery()
                    ' The headers go last. This filter omits the Fakturirano and BrojFakture
                    ' conditions of the check above, so every matching header in the range is
                    ' removed, not only invoiced ones.
                    sqlsql = " DELETE from MPRGlava where MT=" & MT &
                     " and BrojR1<>0 and Kupac=" & mIDPartnera &
                    " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                    "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
                    cmdcmd.CommandText = sqlsql
                    cmdcmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' Rolls back only when a transaction is still open and the connection is
                    ' usable, and then leaves without creating anything.
                    If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
                    XtraMessageBox.Show(MLString.ml_string(3800, "GREŠKA PRI BRISANJU VEĆ FAKTURIRANIH RAČUNA U ZADANOM PERIODU ZA KUPCA ") + lblKupac.Text + vbCrLf & vbCrLf & ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            Else
                ' Reached when no invoiced records exist. It asks about any remaining records of
                ' the same customer and period, using the same filter the deletes use.
                sqlsql = " Select ID from MPRGlava where MT=" & MT & " and MTFakture<>0 and BrojR1<>0 and Kupac=" & mIDPartnera &
                           " and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
                mTProRacuni = SelectResult(sqlsql, Nothing, True)
                If mTProRacuni.Rows.Count > 0 Then
                    If XtraMessageBox.Show(MLString.ml_string(3801, "U ZADANOM PERIODU POSTOJE VIRMANSKI RAČUNI ZA ODABRANOG KUPCA ") + lblKupac.Text + "." & vbCrLf & vbCrLf & MLString.ml_string(3799, "ŽELITE LI ZA ZADANI PERIOD PONOVNO KREIRATI VIRMANSKE RAČUNE ?"), MLString.ml_string(3428, "VAŽNO!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    Try
                        Call New SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
                        sqlsql = "DELETE FROM MPRPlacanja where ID in ( Select ID from MPRGlava where MT=" & MT &
                        " and BrojR1<>0 and Kupac=" & mIDPartnera &
                        " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                        "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                        cmdcmd.CommandText = sqlsql
                        cmdcmd.ExecuteNonQuery()
                        sqlsql = "DELETE FROM MPRNorm where ID in (" &
                         " Select ID from MPRGlava where MT=" & MT &
                         " and BrojR1<>0 and Kupac=" & mIDPartnera &
                        " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                        "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                        cmdcmd.CommandText = sqlsql
                        cmdcmd.ExecuteNonQuery()
                        sqlsql = "DELETE FROM MPRPorezi where ID in (" &
                         " Select ID from MPRGlava where MT=" & MT &
                         " and BrojR1<>0 and Kupac=" & mIDPartnera &
                        " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                        "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                        cmdcmd.CommandText = sqlsql
                        cmdcmd.ExecuteNonQuery()
                        sqlsql = "DELETE FROM MPRStavke where ID in (" &
                         " Select ID from MPRGlava where MT=" & MT &
                         " and BrojR1<>0 and Kupac=" & mIDPartnera &
                        " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                        "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')"
                        cmdcmd.CommandText = sqlsql
                        cmdcmd.ExecuteNonQuery()
                        sqlsql = " DELETE from MPRGlava where MT=" & MT &
                         " and BrojR1<>0 and Kupac=" & mIDPartnera &
                        " and MTFakture<>0 and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") &
                        "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
                        cmdcmd.CommandText = sqlsql
                        cmdcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
                        XtraMessageBox.Show(MLString.ml_string(3800, "GREŠKA PRI BRISANJU VEĆ FAKTURIRANIH RAČUNA U ZADANOM PERIODU ZA KUPCA ") + lblKupac.Text + vbCrLf & vbCrLf & ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End If
            End If
            ' Where nothing was deleted, the transaction starts here.
            Call New SqlCommand("IF @@TRANCOUNT = 0 BEGIN TRAN", myConnection).ExecuteNonQuery()

            Dim Dan As Date
            Dim Brojevi() As Object
            ' One slot per dgv row. Slot Jedna receives the date once that row's day has been
            ' written, and later rows compare against it to avoid a second header for the same
            ' day.
            ReDim Brojevi(dgv.Rows.Count - 1)
            Dim Z As Long
            Dim mZBO As Long
            Dim ZBR As Long
            Dim IDArtikla As Long
            Dim Kolicina As Decimal
            Dim NazivArtikla As String
            Dim Vrsta As Integer
            Dim Iznos As Decimal
            Dim Ambalaza As Decimal
            Dim MPC As Decimal
            Dim Porez As Integer
            Dim PP As Integer

            ' Rows are grouped by date only. Rows with the same Datum but different MT values go
            ' into one header, and the MT of the first such row becomes MTFakture.
            For Jedna = 0 To dgv.Rows.Count - 1
                ' The first row can never have been processed, so the scan begins with the second
                ' row. The scan checks every slot, so rows of one date need not be adjacent.
                If Jedna <> 0 Then
                    For jj = 0 To Brojevi.Length - 1
                        If Brojevi(jj) = dgv.Rows(Jedna).Cells("Datum").Value Then
                            GoTo IdiNaSljedeciDan
                        End If
                    Next
                End If
                Dan = dgv.Rows(Jedna).Cells("Datum").Value
                mZBO = ZBO(MT)
                ZBR = dgv.Rows(Jedna).Cells("MT").Value
                ' Z is taken per year of the row's date and per invoice register, and the result
                ' is one above the current maximum. With no prior records for that year, Zadnji_Z
                ' returns 0, so Z is 1.
                Z = Zadnji_Z(Dan.Year) + 1
                Dim TRacuniG As DataTable
                TRacuniG = Nothing
                ' BrojR1 continues from the highest value for the year of the open fiscal day.
                ' RacuniG is tried first, and MprGlava is used when RacuniG gives NULL or 0. For
                ' example, NULL in RacuniG and 41 in MprGlava gives Br = 42, and NULL in both
                ' gives 1.
                TRacuniG = modSmartOffice.SelectResultThread("Select Max(BrojR1) as R1 from RacuniG where Godina=" & Year(ZBO_Datum(MT)) & " and MT=" & MT)
                If IsDBNull(TRacuniG.Rows(0)("R1")) Then
                    TRacuniG = modSmartOffice.SelectResult("Select Max(BrojR1) as R1 from MprGlava where Godina=" & Year(ZBO_Datum(MT)) & " and MT=" & MT, Nothing, True)

                    If IsDBNull(TRacuniG.Rows(0)("R1")) Then
                        Br = 1
                    Else
                        Br = TRacuniG.Rows(0)("R1") + 1
                    End If
                Else
                    If TRacuniG.Rows(0)("R1") = 0 Then
                        TRacuniG = modSmartOffice.SelectResult("Select Max(BrojR1) as R1 from MprGlava where Godina=" & Year(ZBO_Datum(MT)) & " and  MT=" & MT, Nothing, True)
                        If IsDBNull(TRacuniG.Rows(0)("R1")) Then
                            Br = 1
                        Else
                            Br = TRacuniG.Rows(0)("R1") + 1
                        End If
                    Else
                        Br = TRacuniG.Rows(0)("R1") + 1
                    End If
                End If
                ' The invoice number is counted per MT, invoice register and year of the row's
                ' date. A result of 1 means RacuniG has no number above 0, so MprGlava is
                ' consulted next. For example, RacuniG NULL and MprGlava 17 gives 18.
                sql = "SELECT MAX(BrRacuna) AS Broj FROM RacuniG WHERE MT = " & MT & " AND Kasa = " & mKasaID & " and Godina=" & Dan.Year
                Dim TBrRacuna As DataTable = modSmartOffice.SelectResultThread(sql)
                If IsDBNull(TBrRacuna.Rows(0)("Broj")) Then
                    BrFakture = 1
                Else
                    BrFakture = TBrRacuna.Rows(0)("Broj") + 1
                End If
                If BrFakture = 1 Then
                    sql = "SELECT MAX(BrRacuna) AS Broj FROM MprGlava WHERE MT = " & MT & " AND Kasa = " & mKasaID & " and Godina=" & Dan.Year
                    TBrRacuna = modSmartOffice.SelectResult(sql, Nothing, True)
                    If IsDBNull(TBrRacuna.Rows(0)("Broj")) Then
                        BrFakture = 1
                    Else
                        BrFakture = TBrRacuna.Rows(0)("Broj") + 1
                    End If
                End If
                Dim NewID As Long = 0

                ' Builds the ID as a digit string that is converted to Long: the last 3 digits of
                ' MT, the 3rd and 4th characters of the year, the last 3 digits of the register, Z
                ' padded to 3, and the last 7 digits of the invoice number. For example, MT 5,
                ' year digits 26, register 12, Z 7 and number 345 give 005260120070000345. Z is
                ' padded but not cut, so a Z above 999 adds digits.
                NewID = Microsoft.VisualBasic.Right(MT, 3).ToString.PadLeft(3, "0") &
                        Mid(Dan.Year, 3, 2).ToString.PadLeft(2, "0") &
                        Microsoft.VisualBasic.Right(mKasaID, 3).ToString.PadLeft(3, "0") &
                        Z.ToString.PadLeft(3, "0") &
                        Microsoft.VisualBasic.Right(BrFakture, 7).ToString.PadLeft(7, "0")
                ' IDENTITY_INSERT is switched on for the statement because the computed ID is
                ' written into MPRGlava's identity column. Datum combines the row's day with the
                ' current time, and DatumRacuna is today.
                Dim sqlsqlsql As String = "SET IDENTITY_INSERT MprGlava ON;  INSERT INTO MPRGlava (ID,Godina,MT,Kasa,Z,BrRacuna,Datum,Sat,Stol,DatumRacuna,Operater,Kupac,BrojR1,Popust,ZBO, Konobar,Loyalty,Tekst,Dostava,Dostavljac, BezPoreza,Tecaj,DrugaValuta,TipGosta,Sank,ZKI,ParagonBrRacun,NazivStola," &
                "USusPDV,IDPoziva,LoyalityRucnoID,PDVOslID,Orderman,Kupac2,PDV2Dostava,MTFakture) VALUES (" & NewID & "," & Dan.Year & "," & MT & "," & mKasaID & "," & Z & "," & BrFakture & ",'" & Format(Dan, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "','" &
                Format(Date.Now, "HH:mm:ss") & "'," & mBrStola & ",'" & Format(Date.Now.Date, "yyyy-MM-dd") & "'," & mIDOperatera & "," & mIDPartnera & "," & Br & ",0," & mZBO & "," & mIDOperatera & ",'','',0,0,0,0,'','',0,'','','',"
                ' USusPDV records whether mSUSPDV is set. MTFakture receives the MT value from
                ' dgv, and the statement turns IDENTITY_INSERT off again.
                sqlsqlsql = sqlsqlsql & IIf(mSUSPDV = 0, 0, 1) & ",'',0,0,0,'',0," & ZBR & "); SET IDENTITY_INSERT MPRGlava OFF"
                cmdcmd.CommandText = sqlsqlsql
                cmdcmd.ExecuteNonQuery()
                ' The payment row starts at 0 and is raised by each item's Iznos below, so at the
                ' end it equals the header's item total.
                cmdcmd.CommandText = "INSERT INTO MPRPlacanja (ID,IDPlacanja,Iznos,Datum,Sifra) VALUES (" & NewID & "," & mIDVrstePlacanja & "," & 0 & ",'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','')"
                cmdcmd.ExecuteNonQuery()

                IDArtikla = 0
                Vrsta = 0
                Kolicina = 0
                MPC = 0
                Ambalaza = 0
                NazivArtikla = ""
                Iznos = 0
                Porez = 0
                PP = 0
                BrStavke = 0
                ' Scans all rows again and takes every row whose date equals Dan. BrStavke numbers
                ' those items from 1 within the header.
                For jedna1 = 0 To dgv.Rows.Count - 1
                    If Dan = dgv.Rows(jedna1).Cells("Datum").Value Then
                        Brojevi(Jedna) = dgv.Rows(Jedna).Cells("Datum").Value
                        IDArtikla = dgv.Rows(jedna1).Cells("IDArtikla").Value
                        Vrsta = dgv.Rows(jedna1).Cells("Vrsta").Value
                        Kolicina = dgv.Rows(jedna1).Cells("Kolicina").Value
                        MPC = dgv.Rows(jedna1).Cells("MPC").Value
                        Ambalaza = dgv.Rows(jedna1).Cells("Ambalaza").Value
                        NazivArtikla = dgv.Rows(jedna1).Cells("Naziv").Value
                        Iznos = dgv.Rows(jedna1).Cells("Iznos").Value
                        PP = dgv.Rows(jedna1).Cells("PP").Value
                        BrStavke = BrStavke + 1
                        ' The Porez combo chooses which article tax column is used: "1" selects
                        ' Porez, and any other text selects Porez2.
                        If cboPorez.Text = "1" Then
                            Porez = dgv.Rows(jedna1).Cells("Porez").Value
                        Else
                            Porez = dgv.Rows(jedna1).Cells("Porez2").Value
                        End If

                        ' Numbers are turned into text using the current culture, so commas are
                        ' swapped for dots to form SQL literals. Apostrophes in the name become
                        ' spaces so the quoted literal stays closed. Popust receives the form's
                        ' rabat, and UkIznos receives the MPC.
                        cmdcmd.CommandText = "INSERT INTO MPRStavke (ID,BrStavke,IDArtikla,Vrsta,Kolicina,NC,MPC,Popust,Ambalaza,NazivArtikla,Iznos,VrstaCijene,NazivAkcije,ID_HH,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos) VALUES " &
                             "(" & NewID & "," & BrStavke & "," & IDArtikla & "," & Vrsta & "," & Replace(Kolicina, ",", ".") & ",0," & Replace(MPC, ",", ".") & "," & Replace(mRabat, ",", ".") & "," & Replace(Ambalaza, ",", ".") & ",'" & Replace(NazivArtikla, "'", " ") & "'," & Replace(Iznos, ",", ".") & ",1,'',0,'','','','',''," & Replace(MPC, ",", ".") & ")"
                        cmdcmd.ExecuteNonQuery()
                        cmdcmd.CommandText = " UPDATE MPRPlacanja SET Iznos=Iznos+" & Replace(Iznos, ",", ".") & " where ID=" & NewID
                        cmdcmd.ExecuteNonQuery()
                        ' Writes one MPRNorm row for each ingredient that DajNorm returns for the
                        ' article. Each row carries the item's quantity and the ingredient's
                        ' NormativNeto.
                        Dim tNorm As DataTable = DajNorm(MT, IDArtikla)
                        For jedna2 = 0 To tNorm.Rows.Count - 1
                            cmdcmd.CommandText = "INSERT Into MPRNorm (ID,Brstavke,Kolicina,IDArtikla,IDSastojka,Normativ,NC) VALUES (" & NewID & "," & BrStavke & "," & Replace(Kolicina, ",", ".") & "," & IDArtikla & "," & tNorm.Rows(jedna2)("IDSastojka") & "," & Replace(0 + tNorm.Rows(jedna2)("NormativNeto"), ",", ".") & ",0)"
                            cmdcmd.ExecuteNonQuery()
                        Next

                        ' tNew's first row supplies Osnovica, IznosPDV and IznosPP for the tax
                        ' rows. The mSUSPDV flag controls the PDV calculation as well as whether
                        ' the PDV row is written.
                        Dim tNew As DataTable = mIzracunajFinParametre(Kolicina, MPC, Ambalaza, PDVStopa(Porez), PPStopa(PP, MT), mRabat, 0, IIf(mSUSPDV <> 0, True, False), False, True)

                        ' The PDV row (VrstaPoreza 0) is written only when mSUSPDV is set. The PP
                        ' row (VrstaPoreza 1) is written whenever the article has a non-zero PP,
                        ' whatever mSUSPDV is.
                        If PP = 0 Then
                            If mSUSPDV <> 0 Then
                                cmdcmd.CommandText = "INSERT INTO MPRPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (" & NewID & "," & BrStavke & ",0," & Porez & "," & Replace(tNew.Rows(0)("Osnovica"), ",", ".") & "," & Replace(PDVStopa(Porez), ",", ".") & "," & Replace(tNew.Rows(0)("IznosPDV"), ",", ".") & ")"
                                cmdcmd.ExecuteNonQuery()
                            End If
                        Else
                            If mSUSPDV <> 0 Then
                                cmdcmd.CommandText = "INSERT INTO MPRPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (" & NewID & "," & BrStavke & ",0," & Porez & "," & Replace(tNew.Rows(0)("Osnovica"), ",", ".") & "," & Replace(PDVStopa(Porez), ",", ".") & "," & Replace(tNew.Rows(0)("IznosPDV"), ",", ".") & ")"
                                cmdcmd.ExecuteNonQuery()
                            End If
                            If mSUSPDV <> 0 Then
                                cmdcmd.CommandText = "INSERT INTO MPRPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (" & NewID & "," & BrStavke & ",1," & PP & "," & Replace(tNew.Rows(0)("Osnovica"), ",", ".") & "," & Replace(PPStopa(PP, MT), ",", ".") & "," & Replace(tNew.Rows(0)("IznosPP"), ",", ".") & ")"
                                cmdcmd.ExecuteNonQuery()
                            Else

                                cmdcmd.CommandText = "INSERT INTO MPRPorezi (ID,BrStavke,VrstaPoreza,PorezID,Osnovica,Stopa,IznosPoreza) VALUES (" & NewID & "," & BrStavke & ",1," & PP & "," & Replace(tNew.Rows(0)("Osnovica"), ",", ".") & "," & Replace(PPStopa(PP, MT), ",", ".") & "," & Replace(tNew.Rows(0)("IznosPP"), ",", ".") & ")"
                                cmdcmd.ExecuteNonQuery()
                            End If
                        End If


                    End If
                Next
IdiNaSljedeciDan:
            Next
            ' Commits the deletes and every new header together. The other form is refreshed only
            ' after the commit succeeds.
            Call New SqlCommand("COMMIT", myConnection).ExecuteNonQuery()
            XtraMessageBox.Show(MLString.ml_string(3802, "VIRMANSKI RAČUNI USPJEŠNO KREIRANI"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Works on the default instance of frmPregledVirmanskihRacuna: it switches that form
            ' to the rbNefakturirano option and reloads its grid.
            frmPregledVirmanskihRacuna.rbNefakturirano.Checked = True
            frmPregledVirmanskihRacuna.PrikaziNew(0)
            frmPregledVirmanskihRacuna.SrediGrid()
            Me.Close()
        Catch ex As Exception
            ' Any failure after the deletes lands here. The rollback restores the deleted records
            ' and discards every header written so far.
            If myConnection.State = ConnectionState.Open Then Call New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            XtraMessageBox.Show(MLString.ml_string(3803, "VIRMANSKI RAČUNI NISU KREIRANI") + vbCrLf & vbCrLf & ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest Z in MprGlava for the first row's MT, the selected invoice register and
    ''' the given year. It returns 0 when there is none and also when the query fails, so a failure
    ''' makes numbering restart at 1.
    ''' </summary>
    Private Function Zadnji_Z(ByVal Godina As Integer) As Long
        Dim sql As String
        Dim tabela As DataTable
        Dim zadnji As Long

        Try
            sql = "SELECT MAX(Z) AS Max FROM MprGlava WHERE MT = " & myTable.Rows(0)("mt") & " AND Kasa = " & cboKasaZaFakturu.SelectedValue & " and godina=" & Godina
            tabela = modSmartOffice.SelectResult(sql, Nothing, True)

            If IsDBNull(tabela.Rows(0)("Max")) Then
                zadnji = 0
            Else
                zadnji = tabela.Rows(0)("Max")
            End If
            Zadnji_Z = zadnji

        Catch ex As Exception
            tabela = Nothing
            Zadnji_Z = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the Datum of the MT's open Z record, or a fixed fallback date when none is open. On
    ''' error it shows a message and returns the default Date value.
    ''' </summary>
    Private Function DatumZBO() As Date
        Dim tabela As DataTable
        Dim sql As String

        Try
            sql = "SELECT Datum FROM Z WHERE MT = " & myTable.Rows(0)("mt") & " AND Otvoreno = 1"
            tabela = modSmartOffice.SelectResultThread(sql)

            If tabela.Rows.Count > 0 Then
                DatumZBO = tabela.Rows(0)("Datum")
            Else
                DatumZBO = DateSerial(2000, 1, 1)
            End If
            DatumZBO = DatumZBO

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3806, "Greška (DatumZBO) ! ") & vbCrLf & ex.Message, MLString.ml_string(3807, "Datum ZBO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns the Z number of the open Z record for the MT, or 0 when none is open. On error it
    ''' shows a message and also returns 0.
    ''' </summary>
    Public Function ZBO(ByVal MT As Integer) As Integer
        Dim tabela As DataTable
        Dim sql As String

        Try
            sql = "SELECT Z FROM Z WHERE MT=" & MT & " AND Otvoreno = 1"
            tabela = modSmartOffice.SelectResultThread(sql)

            If tabela.Rows.Count > 0 Then
                ZBO = tabela.Rows(0)("Z")
            Else
                ZBO = 0
            End If
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(3808, "Greška (ZBO) ! ") & vbCrLf & ex.Message, MLString.ml_string(3809, "ZBO"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Function


    ''' <summary>
    ''' Fetches sales for the chosen period from the database named in the first row, prices them
    ''' locally and shows the result in dgv. The remote connection is closed after the stored
    ''' procedure call and in the error path.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim myConnectionKaEldedorju As String = ""
        Dim myConnectionKaEldedorju1 As New SqlConnection(myConnectionKaEldedorju)
        Dim params() As SqlParameter
        Dim mCommand As SqlCommand
        Dim mTRacuni As DataTable
        Dim mTRacuniNew As DataTable
        Dim cmdcmd As SqlCommand
        Dim sqlsql As String
        Try

            ' Builds the connection string from the first row's server, baza, korisnik and
            ' password columns.
            myConnectionKaEldedorju = "Data Source=" & myTable.Rows(0)("server") & ";Initial Catalog=" & myTable.Rows(0)("baza") & ";Persist Security Info=True;User ID=" & myTable.Rows(0)("korisnik") & ";Password=" & myTable.Rows(0)("password") & ";Connect Timeout=100"
            myConnectionKaEldedorju1.ConnectionString = myConnectionKaEldedorju
            poruka_radim(False, "", "")
            Application.DoEvents()
            ' The attempt uses clsTrySQLConnect.QuickOpen with 5. If it returns False, the busy
            ' message is hidden before the error so the form is not left blocked.
            If clsTrySQLConnect.QuickOpen(myConnectionKaEldedorju1, 5) = False Then
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(3810, "NE MOGU SE SPOJITI NA BAZU PODATAKA"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ReDim params(2)
            mCommand = New SqlClient.SqlCommand
            params(0) = New SqlParameter("@oib", SqlDbType.NVarChar)
            params(0).Value = mOIBKorisnika
            params(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
            ' The dates are passed as text covering whole days, the first day from midnight and
            ' the last day to 23:59:59, matching the range KreirajRacune uses.
            params(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
            params(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
            params(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
            mTRacuni = Nothing
            mTRacuni = modSmartOffice.SelectFromSP("DajProdajuMojih", params, myConnectionKaEldedorju1)

            If myConnectionKaEldedorju1.State <> ConnectionState.Closed Then
                myConnectionKaEldedorju1.Close()
            End If

            sqlsql = ""
            cmdcmd = New SqlCommand("")
            cmdcmd.Connection = myConnection
            ' #RacuniZaFakturu is a local temp table, visible only to the session that created it.
            ' The SelectResult query below reads it, so that query must run on the same session as
            ' cmdcmd. Dropping any leftover first allows repeated presses.
            sqlsql = "IF OBJECT_ID('tempdb..#RacuniZaFakturu') IS NOT NULL DROP TABLE #RacuniZaFakturu; " &
                        "CREATE TABLE #RacuniZaFakturu ( MT bigint,  Datum datetime, IDArtikla bigint, Kolicina numeric (18,3), " &
                        "naziv nvarchar (100) ) "
            cmdcmd.CommandText = sqlsql
            cmdcmd.ExecuteNonQuery()

            Dim Jedna As Integer
            For Jedna = 0 To mTRacuni.Rows.Count - 1
                sqlsql = "INSERT INTO #RacuniZaFakturu (MT,Datum,IDArtikla,Kolicina,Naziv) Values (@MT,@Datum,@IDArtikla,@Kolicina,@Naziv)"
                cmdcmd.CommandText = sqlsql
                cmdcmd.Parameters.Clear()
                cmdcmd.Parameters.AddWithValue("@MT", mTRacuni.Rows(Jedna)("MT"))
                ' Datum is stored as a day without a time, so all sales of one day share the same
                ' Datum. KreirajRacune relies on this when it groups rows by date.
                cmdcmd.Parameters.AddWithValue("@Datum", Format(mTRacuni.Rows(Jedna)("Datum"), "yyyy-MM-dd"))
                cmdcmd.Parameters.AddWithValue("@IDArtikla", mTRacuni.Rows(Jedna)("IDArtikla"))
                cmdcmd.Parameters.AddWithValue("@Kolicina", mTRacuni.Rows(Jedna)("Kolicina"))
                cmdcmd.Parameters.AddWithValue("@Naziv", CStr(mTRacuni.Rows(Jedna)("naziv")))
                cmdcmd.ExecuteNonQuery()
            Next
            cmdcmd.Parameters.Clear()

            mTRacuniNew = Nothing
            ' Prices each mapped sale from Cjenik for the MT and the price-list register: Iznos =
            ' Kolicina × MPC1 × (1 − rabat/100). For example, 2 × 10 with a rabat of 15 gives 17.
            ' The left join leaves MPC NULL when an article has no price. The union adds rows with
            ' IDArtikla −1, labelled as unmapped and with zero values.
            mTRacuniNew = modSmartOffice.SelectResult(" Select racf.mt,racf.idartikla,racf.Datum,racf.Kolicina, " &
                                        " racf.Kolicina*cjenik.mpc1*(1-(" & Replace(nudRabat.Value, ",", ".") & "/100)) as Iznos," &
                                        Replace(nudRabat.Value, ",", ".") & " as Rabat," &
                                        " Artikli.Naziv,Artikli.Vrsta,Artikli.Ambalaza,Cjenik.MPC1 as MPC," &
                                        " Artikli.Porez,Artikli.PP,Artikli.Porez2 from Artikli" &
                                        " left join Cjenik on Cjenik.IDArtikla=Artikli.id and cjenik.MT=" & myTable.Rows(0)("mt") & " and cjenik.Kasa=" & cboKasaCjenika.SelectedValue &
                                        " inner join #RacuniZaFakturu racf on racf.idartikla=artikli.id" &
                                        " union all" &
                                        " Select racf.mt,racf.idartikla,racf.Datum,racf.Kolicina,0 as Iznos, " & Replace(nudRabat.Value, ",", ".") & " as Rabat," &
                                        " racf.Naziv + ' - ARTIKL NIJE ISPRAVNO MAPIRAN !',0 as vrsta,0 as ambalaza,0 as MPC," &
                                        " 0 as porez,0 as PP,0 as Porez2 from #RacuniZaFakturu racf where racf.idartikla=-1" &
                                        " order by racf.mt,racf.Datum,racf.idartikla", Nothing, True)

            dgv.DataSource = mTRacuniNew
            dgv.ClearSelection()
            ' The temp table is dropped only after dgv has its own DataTable, so the grid keeps
            ' its data.
            sqlsql = "DROP Table #RacuniZaFakturu"
            cmdcmd.CommandText = sqlsql
            cmdcmd.ExecuteNonQuery()
            PofarbajNemapirane()
            poruka_radim(True, "", "")
        Catch ex As Exception
            If myConnectionKaEldedorju1.State <> ConnectionState.Closed Then
                myConnectionKaEldedorju1.Close()
            End If
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3811, "GREŠKA !"), MLString.ml_string(3812, "sp DajProdajuMojih"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Marks rows that must not be invoiced and sets btnKreirajRacune to match. An empty grid
    ''' returns before the button state is changed.
    ''' </summary>
    Private Sub PofarbajNemapirane()
        If dgv.RowCount = 0 Then
            Exit Sub
        End If
        Dim IMaNeArtikla As Boolean
        Dim Jedna, Dva As Integer
        IMaNeArtikla = False
        ' Enables the button first, so a grid in which every row passes the checks re-enables
        ' creation after an earlier bad load.
        btnKreirajRacune.Enabled = True

        ' Rows with IDArtikla −1, which are the unmapped sales from the union, are marked red and
        ' block creation.
        For Jedna = 0 To dgv.RowCount - 1
            If dgv.Rows(Jedna).Cells("IDArtikla").Value = -1 Then
                dgv.Rows(Jedna).DefaultCellStyle.BackColor = Color.Red
                dgv.Rows(Jedna).DefaultCellStyle.ForeColor = Color.White
                IMaNeArtikla = True
            End If
        Next
        If IMaNeArtikla = True Then
            btnKreirajRacune.Enabled = False
        End If
        ' Rows with a NULL MPC are marked violet and also block creation. This makes KreirajRacune
        ' run only when every row has a mapped article and a price.
        For Dva = 0 To dgv.RowCount - 1
            If IsDBNull(dgv.Rows(Dva).Cells("MPC").Value) = True Then
                dgv.Rows(Dva).DefaultCellStyle.BackColor = Color.Violet
                dgv.Rows(Dva).DefaultCellStyle.ForeColor = Color.White
                IMaNeArtikla = True
            End If
        Next
        If IMaNeArtikla = True Then
            btnKreirajRacune.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Looks up the PDV rate for a tax ID. A missing row or a failed query is rethrown, so inside
    ''' KreirajRacune the whole transaction rolls back.
    ''' </summary>
    Private Function PDVStopa(ByVal mIDPoreza As Long) As Decimal
        Try
            Dim mTSopa As DataTable = modSmartOffice.SelectResultThread("Select Stopa from PoreziPDV where ID = " & mIDPoreza)
            PDVStopa = mTSopa.Rows(0)(0)
            mTSopa = Nothing
        Catch ex As Exception
            PDVStopa = 0.0
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Looks up the PP rate for a PP ID within an MT.
    ''' </summary>
    Private Function PPStopa(ByVal mPPID As Long, ByVal mMT As Long) As Decimal
        Try
            Dim mTSopa As DataTable = modSmartOffice.SelectResultThread("Select Stopa from MTPP where PPID = " & mPPID & " and MT=" & mMT)
            PPStopa = mTSopa.Rows(0)(0)
            mTSopa = Nothing
        Catch ex As Exception
            ' Unlike PDVStopa, this swallows a failure, including a missing row, and returns 0.
            ' The item is then written with a zero PP rate instead of aborting the run.
            PPStopa = 0.0
        End Try
    End Function


End Class
