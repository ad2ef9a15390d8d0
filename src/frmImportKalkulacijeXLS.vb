' The form turns a spreadsheet into an open retail calculation in two steps. Loading a sheet
' passes ImportFromExcel's table through Stavke, which puts the resolved lines in the grid and
' reports only the first problem. Saving reads the grid's table back, checks it again and hands
' it, with the header fields, to KreirajKalkulaciju. KreirajKalkulaciju numbers the calculation
' and writes the header and all lines in one transaction. Stavke and KreirajKalkulaciju are Shared
' and take everything as parameters, so they use no form state, only the shared myConnection.
' Devizna is read by Load, by the save checks and, through the form, by KreirajKalkulaciju.
Imports System.Data.SqlClient

''' <summary>
''' Makes a retail calculation (KalkulacijeG/KalkulacijeS) from a spreadsheet read with
''' ImportFromExcel: one row per article with the columns ean, fc (invoice price), rabat (discount
''' %, optional) and mpc. Each line gets its NC after the discount, and the margin and VAT that the
''' retail price leaves at the article's tax rate; the calculation is saved open, with the number
''' and ID made as frmKalkulacijaTrg makes them, to be checked and closed there. Unknown codes or a
''' missing price refuse the whole file. frmImportDevKalkulacijeXLS is the same for a calculation in
''' a foreign currency (fc in the currency, converted at the rate).
''' </summary>
Public Class frmImportKalkulacijeXLS

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    ''' <summary>True for the foreign-currency calculation.</summary>
    Protected Overridable ReadOnly Property Devizna As Boolean
        Get
            ' Derived classes override this to switch the form into foreign-currency mode.
            Return False
        End Get
    End Property

    Private Sub frmImportKalkulacijeXLS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When gUserID equals 99999999 the condition holds for every MTOper row, so any cost
        ' centre can be chosen; otherwise only those linked to the user. The group by collapses a
        ' cost centre that joins several MTOper rows into one entry.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre kept in the application settings is preselected. A missing or
        ' non-numeric value gives 0 through Val.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"
        dtpDatum.Value = Date.Now
        ' The currency, rate and invoice amount controls are visible only in foreign-currency
        ' mode.
        For Each c As Control In New Control() {lblValuta, txtValuta, lblTecaj, nudTecaj, lblIznosRn, nudIznosRn}
            c.Visible = Devizna
        Next
        ' The rate starts at 1. Save accepts any positive rate, so an unchanged 1 also passes in
        ' foreign-currency mode.
        nudTecaj.Value = 1
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        Dim dt As DataTable
        Try
            dt = ImportFromExcel("")
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' A Nothing table ends the click with no message, while an exception from the import is
        ' shown above.
        If dt Is Nothing Then Exit Sub
        Dim greska As String = ""
        ' The grid shows the lines even when greska is set, so bad rows can be seen. Save refuses
        ' them later with its own check.
        dgvStavke.DataSource = Stavke(dt, greska)
        If greska <> "" Then XtraMessageBox.Show(greska, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The lines of the sheet with their articles resolved by EAN. greska names the first problem:
    ''' a missing column, an unknown code or a row without a retail price.
    ''' </summary>
    Friend Shared Function Stavke(ByVal excel As DataTable, ByRef greska As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("IDArtikla", GetType(Long))
        dt.Columns.Add("EAN", GetType(String))
        dt.Columns.Add("Naziv", GetType(String))
        dt.Columns.Add("FC", GetType(Decimal))
        dt.Columns.Add("Rabat", GetType(Decimal))
        dt.Columns.Add("MPC", GetType(Decimal))
        greska = ""
        ' ean, fc and mpc are required. If one is missing, the empty table is returned before any
        ' row is read.
        For Each stupac As String In New String() {"ean", "fc", "mpc"}
            If Not excel.Columns.Contains(stupac) Then
                greska = "NEDOSTAJE STUPAC: " & stupac
                Return dt
            End If
        Next
        For Each r As DataRow In excel.Rows
            Dim ean As String = NullToString(r("ean")).Trim
            ' Rows with an empty code are skipped entirely, so blank rows neither add lines nor
            ' raise errors.
            If ean = "" Then Continue For
            Dim id As Long = DajIDizEAN(ean)
            Dim naziv As String = ""
            ' An unknown code still adds a line, with IDArtikla 0. Only the first problem is kept
            ' in greska, and later ones are not added to it.
            If id = 0 Then
                If greska = "" Then greska = ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!") & " " & ean
            Else
                naziv = SelectResult("Select Naziv from Artikli where ID=" & id, Nothing, True).Rows(0)("Naziv")
            End If
            ' Val reads only a leading number with a dot as separator, so commas are turned into
            ' dots first. For example, "12,50" gives 12.5, while text such as "abc" gives 0.
            Dim mpc As Decimal = Val(NullToString(r("mpc")).Replace(",", "."))
            ' A price of zero or less is flagged, but the line is still added.
            If mpc <= 0 And greska = "" Then greska = "MPC ? " & ean
            Dim rabat As Decimal = 0
            ' Without a rabat column, every line gets a 0 % discount.
            If excel.Columns.Contains("rabat") Then rabat = Val(NullToString(r("rabat")).Replace(",", "."))
            ' fc is not checked, so an empty or non-numeric invoice price is stored as 0.
            dt.Rows.Add(id, ean, naziv, Val(NullToString(r("fc")).Replace(",", ".")), rabat, mpc)
        Next
        ' An empty sheet, or one with only blank codes, is reported only when no earlier problem
        ' was found.
        If dt.Rows.Count = 0 And greska = "" Then greska = ml_string(5184, "NEMA PODATAKA ZA PREGLED")
        Return dt
    End Function

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        Dim dt As DataTable = TryCast(dgvStavke.DataSource, DataTable)
        Dim greska As String = ""
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            greska = ml_string(5184, "NEMA PODATAKA ZA PREGLED")
        ElseIf dt.Select("IDArtikla = 0 or MPC <= 0").Length > 0 Then
            greska = ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")
        ElseIf Not IsNumeric(cboDobavljac.SelectedValue) Then
            greska = "ODABERITE DOBAVLJAČA !"
        ElseIf Devizna And (txtValuta.Text.Trim = "" Or nudTecaj.Value <= 0) Then
            greska = "UPIŠITE VALUTU I TEČAJ !"
        End If
        If greska <> "" Then
            XtraMessageBox.Show(greska, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            Dim broj As Long = 0
            ' broj comes back ByRef as the new calculation number, which the log entry and the
            ' message use.
            Dim id As Long = KreirajKalkulaciju(CLng(cboMT.SelectedValue), CLng(cboDobavljac.SelectedValue), dtpDatum.Value, txtNapomena.Text, Devizna, txtValuta.Text.Trim, nudTecaj.Value, nudIznosRn.Value, dt, broj)
            LOG(cboMT.SelectedValue, 0, "UČITANA KALKULACIJA IZ EXCELA " & broj & "/" & Year(dtpDatum.Value))
            XtraMessageBox.Show(ml_string(3999, "KALKULACIJA") & " " & broj & "/" & Year(dtpDatum.Value), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The grid is cleared on success, so a second click finds no lines and is refused.
            dgvStavke.DataSource = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the open calculation and returns its ID (mBroj its number). A line: discount =
    ''' FC × rabat %, NC = FC − discount, base = (MPC − packaging) / (1 + rate), VAT = MPC −
    ''' packaging − base, margin = base − NC. Example: FC 10.00, 10 %, MPC 15.00 at 25 % give NC 9.00,
    ''' base 12.00, VAT 3.00 and margin 3.00 (33.33 %).
    ''' </summary>
    Friend Shared Function KreirajKalkulaciju(ByVal mMT As Long, ByVal mDobavljac As Long, ByVal mDatum As Date, ByVal mNapomena As String, ByVal mDevizna As Boolean, _
                                              ByVal mValuta As String, ByVal mTecaj As Decimal, ByVal mIznosRn As Decimal, ByVal dt As DataTable, ByRef mBroj As Long) As Long
        Dim godina As Integer = mDatum.Year
        ' The new number is the highest number for this cost centre and year plus one. The first
        ' calculation of a year therefore gets 1.
        Dim cmd As New SqlCommand("Select isnull(Max(Broj),0) from KalkulacijeG where MT=@MT and Godina=@Godina", myConnection)
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Godina", godina)
        mBroj = CLng(cmd.ExecuteScalar()) + 1
        ' The ID joins the MT padded to five digits, the last two digits of the year, a 1 and the
        ' number padded to ten digits. Example: MT 12 in a year ending 07 with number 5 gives
        ' 000120710000000005.
        Dim idKalk As Long = CLng(mMT.ToString.PadLeft(5, "0") & Mid(godina.ToString, 3, 2).PadLeft(2, "0") & "1" & mBroj.ToString.PadLeft(10, "0"))
        ' A domestic calculation always converts at 1, whatever the rate box holds.
        If Not mDevizna Then mTecaj = 1
        ' The articles' tax and packaging are read before the transaction, which SelectResult's
        ' command takes no part in.
        Dim artikli As New Dictionary(Of Long, DataRow)
        ' A repeated article just overwrites its own key with the same row. If an ID no longer
        ' exists, Rows(0) throws before anything is written.
        For Each r As DataRow In dt.Rows
            artikli(CLng(r("IDArtikla"))) = SelectResult("Select Artikli.Porez, isnull(PoreziPDV.Stopa,0) as Stopa, isnull(Artikli.Ambalaza,0) as Ambalaza from Artikli left join PoreziPDV on PoreziPDV.ID = Artikli.Porez where Artikli.ID=" & CLng(r("IDArtikla")), Nothing, True).Rows(0)
        Next
        ' The header and every line go through this one command and transaction, so a failing line
        ' also rolls back the header.
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            ' IDENTITY_INSERT lets the built ID be stored as the key. VrijediOd and VrijediDo both
            ' take the calculation date, and Zakljuceno 0 saves the calculation open.
            cmd.CommandText = "SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Dobavljac, VrijediOd, VrijediDo, Napomena, Zakljuceno, Storno, UserOrg, DatumOrg, Valuta, Tecaj, IznosRn, DeviznaKalk) " & _
                              " VALUES (@ID, @MT, @Godina, @Broj, @Datum, @Dobavljac, @Datum, @Datum, @Napomena, 0, 0, @User, @DatumOrg, @Valuta, @Tecaj, @IznosRn, @Devizna); SET IDENTITY_INSERT KalkulacijeG OFF"
            cmd.Parameters.AddWithValue("@ID", idKalk)
            cmd.Parameters.AddWithValue("@Broj", mBroj)
            cmd.Parameters.AddWithValue("@Datum", mDatum.Date)
            cmd.Parameters.AddWithValue("@Dobavljac", mDobavljac)
            cmd.Parameters.AddWithValue("@Napomena", If(mNapomena, ""))
            cmd.Parameters.AddWithValue("@User", If(My.User.Name, ""))
            cmd.Parameters.AddWithValue("@DatumOrg", Date.Now)
            cmd.Parameters.AddWithValue("@Valuta", If(mDevizna, mValuta, ""))
            cmd.Parameters.AddWithValue("@Tecaj", mTecaj)
            cmd.Parameters.AddWithValue("@IznosRn", mIznosRn)
            cmd.Parameters.AddWithValue("@Devizna", mDevizna)
            cmd.ExecuteNonQuery()
            Dim rb As Integer = 0
            For Each r As DataRow In dt.Rows
                rb += 1
                Dim art As DataRow = artikli(CLng(r("IDArtikla")))
                Dim stopa As Decimal = art("Stopa"), amb As Decimal = art("Ambalaza")
                Dim fcVal As Decimal = r("FC"), rabat As Decimal = r("Rabat"), mpc As Decimal = r("MPC")
                ' fc is the sheet price times the rate. Example: 10 at rate 7.5 gives 75, and a
                ' domestic price stays unchanged at rate 1.
                Dim fc As Decimal = Math.Round(fcVal * mTecaj, 5)
                Dim rbtKn As Decimal = Math.Round(fc * rabat / 100, 5)
                Dim nc As Decimal = fc - rbtKn
                ' Packaging is taken out of the retail price before VAT is split off, so VAT falls
                ' only on the rest. Example: MPC 12.30 with no packaging at 23 % gives a base of
                ' 10.00 and VAT of 2.30.
                Dim osnovica As Decimal = Math.Round((mpc - amb) / (1 + stopa / 100), 5)
                Dim pdv As Decimal = mpc - amb - osnovica
                ' A retail price below cost gives a negative margin, which is saved as it is.
                Dim marza As Decimal = osnovica - nc
                cmd.Parameters.Clear()
                cmd.CommandText = "INSERT INTO KalkulacijeS (ID, RB, IDArtikla, ZadnjaCijena, FakturnaCijena, RbtOsnovni_P, RbtOsnovni_KN, UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, Marza_P, Marza_KN, " & _
                                  " PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC, EAN, ZavisniTrosak, FakturnaCijena_Valuta, RbtOsnovni_Valuta, NC_Valuta) " & _
                                  " VALUES (@ID, @RB, @IDArtikla, 0, @FC, @Rabat, @RbtKn, @Rabat, @RbtKn, 0, @NC, @MarzaP, @MarzaKn, @PDVID, @PDVP, @PDVKn, @Amb, @MPC, @EAN, 0, @FCVal, @RbtVal, @NCVal)"
                cmd.Parameters.AddWithValue("@ID", idKalk)
                cmd.Parameters.AddWithValue("@RB", rb)
                cmd.Parameters.AddWithValue("@IDArtikla", r("IDArtikla"))
                cmd.Parameters.AddWithValue("@FC", fc)
                cmd.Parameters.AddWithValue("@Rabat", rabat)
                cmd.Parameters.AddWithValue("@RbtKn", rbtKn)
                cmd.Parameters.AddWithValue("@NC", nc)
                ' The margin percent is taken on NC, and a zero NC saves 0. The inner IIf also
                ' guards the divisor, because IIf evaluates both branches before choosing one.
                cmd.Parameters.AddWithValue("@MarzaP", IIf(nc = 0, 0D, Math.Round(marza / IIf(nc = 0, 1D, nc) * 100, 5)))
                cmd.Parameters.AddWithValue("@MarzaKn", marza)
                cmd.Parameters.AddWithValue("@PDVID", art("Porez"))
                cmd.Parameters.AddWithValue("@PDVP", stopa)
                cmd.Parameters.AddWithValue("@PDVKn", pdv)
                cmd.Parameters.AddWithValue("@Amb", amb)
                cmd.Parameters.AddWithValue("@MPC", mpc)
                cmd.Parameters.AddWithValue("@EAN", r("EAN"))
                ' The currency columns hold the sheet values before conversion, in
                ' foreign-currency mode only; otherwise they hold 0.
                cmd.Parameters.AddWithValue("@FCVal", IIf(mDevizna, fcVal, 0D))
                cmd.Parameters.AddWithValue("@RbtVal", IIf(mDevizna, Math.Round(fcVal * rabat / 100, 5), 0D))
                cmd.Parameters.AddWithValue("@NCVal", IIf(mDevizna, fcVal - Math.Round(fcVal * rabat / 100, 5), 0D))
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            Return idKalk
        Catch ex As Exception
            ' The rollback runs before the rethrow, so btnSpremi_Click shows the error and the
            ' grid keeps its lines.
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

End Class
