Imports System.Data.SqlClient

''' <summary>
''' Balances the bars of one location after their stocktakes (frmStanjePodsankova writes each bar's
''' count into InventuraSankG/InventuraSankS with Uskladjeno 0). For every article a surplus in one
''' bar (Razlika = Popis − Stanje above 0) is matched against a shortage in another: the goods are
''' taken to have gone from the bar short of them to the bar holding them, and that transfer is
''' written to UskladjenjeSankaG/UskladjenjeSankaS (SaSanka, NaSank, Kolicina). The counts used are
''' then marked Uskladjeno, which frmStanjePodsankova shows.
''' </summary>
Public Class frmUskladjenjeSankova

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmUskladjenjeSankova_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatum.Value = Date.Now
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnUcitaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUcitaj.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        Dim dtRazlike As DataTable = Razlike(CLng(cboMT.SelectedValue))
        dgvRazlike.DataSource = dtRazlike
        dgvUskladjenje.DataSource = Prijenosi(dtRazlike)
    End Sub

    ''' <summary>
    ''' The non-zero differences of the bars' last counts that are not yet balanced.
    ''' </summary>
    Friend Shared Function Razlike(ByVal mMT As Long) As DataTable
        Return SelectResult("Select InventuraSankG.ID as IDInventure, InventuraSankG.Sank, isnull(Podsankovi.Naziv,'GLAVNO SKLADIŠTE') as NazivSanka, InventuraSankS.IDArtikla, Artikli.Naziv as NazivArtikla, " & _
                            " InventuraSankS.Stanje, InventuraSankS.Popis, InventuraSankS.Razlika " & _
                            " from InventuraSankG inner join InventuraSankS on InventuraSankG.ID = InventuraSankS.ID inner join Artikli on Artikli.ID = InventuraSankS.IDArtikla " & _
                            " left join Podsankovi on Podsankovi.ID = InventuraSankG.Sank and Podsankovi.MT = InventuraSankG.MT " & _
                            " where InventuraSankG.MT=" & mMT & " and InventuraSankG.Uskladjeno=0 and InventuraSankS.Razlika<>0 " & _
                            " and InventuraSankG.DatumZaklj = (Select max(i2.DatumZaklj) from InventuraSankG i2 where i2.MT = InventuraSankG.MT and i2.Sank = InventuraSankG.Sank) " & _
                            " order by InventuraSankS.IDArtikla, InventuraSankG.Sank", Nothing, True)
    End Function

    ''' <summary>
    ''' Pairs, article by article, the surpluses with the shortages. Example: bar 1 counted 2 more
    ''' and bar 2 three fewer give a transfer of 2 from bar 2 to bar 1; the remaining shortage of 1
    ''' stays unexplained.
    ''' </summary>
    Friend Shared Function Prijenosi(ByVal razlike As DataTable) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("IDArtikla", GetType(Long))
        dt.Columns.Add("NazivArtikla", GetType(String))
        dt.Columns.Add("SaSanka", GetType(Long))
        dt.Columns.Add("NaSank", GetType(Long))
        dt.Columns.Add("Kolicina", GetType(Decimal))
        If razlike Is Nothing Then Return dt
        For Each idArt As Long In razlike.AsEnumerable().Select(Function(r) CLng(r("IDArtikla"))).Distinct()
            Dim visak = razlike.AsEnumerable().Where(Function(r) CLng(r("IDArtikla")) = idArt AndAlso CDec(r("Razlika")) > 0).Select(Function(r) New Object() {CLng(r("Sank")), CDec(r("Razlika")), r("NazivArtikla")}).ToList()
            Dim manjak = razlike.AsEnumerable().Where(Function(r) CLng(r("IDArtikla")) = idArt AndAlso CDec(r("Razlika")) < 0).Select(Function(r) New Object() {CLng(r("Sank")), -CDec(r("Razlika"))}).ToList()
            Dim i As Integer = 0, j As Integer = 0
            Do While i < visak.Count And j < manjak.Count
                Dim kol As Decimal = Math.Min(CDec(visak(i)(1)), CDec(manjak(j)(1)))
                dt.Rows.Add(idArt, visak(i)(2), manjak(j)(0), visak(i)(0), kol)
                visak(i)(1) = CDec(visak(i)(1)) - kol
                manjak(j)(1) = CDec(manjak(j)(1)) - kol
                If CDec(visak(i)(1)) = 0 Then i += 1
                If CDec(manjak(j)(1)) = 0 Then j += 1
            Loop
        Next
        Return dt
    End Function

    Private Sub btnUskladi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUskladi.Click
        If Not DozvolaOK(360, gUserID, True) Then Exit Sub
        Dim razlike As DataTable = TryCast(dgvRazlike.DataSource, DataTable)
        Dim prijenosi As DataTable = TryCast(dgvUskladjenje.DataSource, DataTable)
        If razlike Is Nothing OrElse razlike.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5683, "DOKUMENT JE USKLAĐEN !"), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim broj As Long = Uskladi(CLng(cboMT.SelectedValue), dtpDatum.Value, razlike, prijenosi)
            LOG(cboMT.SelectedValue, 0, "USKLAĐENJE ŠANKOVA " & broj & "/" & Year(dtpDatum.Value))
            Poruka(ml_string(5683, "DOKUMENT JE USKLAĐEN !"))
            btnUcitaj_Click(sender, e)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the balancing document (number per location and year; the ID is MT in 3 digits, the
    ''' year in 2 and the number in 10, like the bar counts) and marks the counts balanced. Returns
    ''' the number.
    ''' </summary>
    Friend Shared Function Uskladi(ByVal mMT As Long, ByVal mDatum As Date, ByVal razlike As DataTable, ByVal prijenosi As DataTable) As Long
        Dim cmd As New SqlCommand("", myConnection)
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            cmd.CommandText = "Select isnull(Max(Broj),0) from UskladjenjeSankaG where MT=@MT and Godina=@Godina"
            cmd.Parameters.AddWithValue("@MT", mMT)
            cmd.Parameters.AddWithValue("@Godina", mDatum.Year)
            Dim broj As Long = CLng(cmd.ExecuteScalar()) + 1
            Dim id As Long = CLng(mMT.ToString.PadLeft(3, "0") & Mid(mDatum.Year.ToString, 3, 2) & broj.ToString.PadLeft(10, "0"))
            cmd.CommandText = "INSERT INTO UskladjenjeSankaG (ID, MT, Broj, Godina, Datum, UserZaklj) VALUES (@ID, @MT, @Broj, @Godina, @Datum, @User)"
            cmd.Parameters.AddWithValue("@ID", id)
            cmd.Parameters.AddWithValue("@Broj", broj)
            cmd.Parameters.AddWithValue("@Datum", mDatum)
            cmd.Parameters.AddWithValue("@User", If(gUserName, ""))
            cmd.ExecuteNonQuery()
            If prijenosi IsNot Nothing Then
                For Each r As DataRow In prijenosi.Rows
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO UskladjenjeSankaS (ID, SaSanka, NaSank, IDArtikla, Kolicina) VALUES (@ID, @Sa, @Na, @IDArtikla, @Kol)"
                    cmd.Parameters.AddWithValue("@ID", id)
                    cmd.Parameters.AddWithValue("@Sa", r("SaSanka"))
                    cmd.Parameters.AddWithValue("@Na", r("NaSank"))
                    cmd.Parameters.AddWithValue("@IDArtikla", r("IDArtikla"))
                    cmd.Parameters.AddWithValue("@Kol", r("Kolicina"))
                    cmd.ExecuteNonQuery()
                Next
            End If
            For Each idInv As Long In razlike.AsEnumerable().Select(Function(r) CLng(r("IDInventure"))).Distinct()
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE InventuraSankG SET Uskladjeno=1 WHERE ID=@ID"
                cmd.Parameters.AddWithValue("@ID", idInv)
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            Return broj
        Catch ex As Exception
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

End Class
