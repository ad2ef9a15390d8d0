Imports System.Data.SqlClient

''' <summary>
''' Fills the menu rows of the receipts (MPRMenu) from the menus defined in the menu designer
''' (MenuDesigner): for every menu item sold (an article of Vrsta 4) at the location in the date
''' range, one row per component with the item's quantity times the component's, the component's
''' option group and its tax IDs. An option group lets the guest choose, so only the fixed
''' components are written: group 0, and any group whose components are all required (as many as
''' its Min). Receipts that already have menu rows are skipped unless chkPrepisi is ticked.
''' frmKontrolaMPRMenuMPRStavke checks the result; frmAzurirajMPRNorm reads it.
''' </summary>
Public Class frmGeneriranjeMprMenu

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
    End Sub

    Private Sub frmGeneriranjeMprMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = Date.Now.Date
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnGeneriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneriraj.Click
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Sub
        If PostojiLock(dtpDatumOd.Value, CLng(cboMT.SelectedValue)) Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        Try
            Dim n As Integer = Generiraj(CLng(cboMT.SelectedValue), dtpDatumOd.Value, dtpDatumDo.Value, chkPrepisi.Checked, Nothing)
            poruka_radim(True, "", "")
            LOG(cboMT.SelectedValue, 0, "GENERIRANJE MPRMenu " & Format(dtpDatumOd.Value, "dd.MM.yyyy") & " - " & Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            lblInfo.Text = "MPRMenu: " & n
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the menu rows and returns how many. With stavke given (rows with ID and BrStavke),
    ''' only those receipt items are done, and their old rows are replaced.
    ''' </summary>
    Friend Shared Function Generiraj(ByVal mMT As Long, ByVal mDatumOd As Date, ByVal mDatumDo As Date, ByVal mPrepisi As Boolean, ByVal stavke As DataTable) As Integer
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        cmd.Parameters.AddWithValue("@MT", mMT)
        cmd.Parameters.AddWithValue("@Od", mDatumOd.Date)
        cmd.Parameters.AddWithValue("@Do", mDatumDo.Date.AddDays(1).AddSeconds(-1))
        Dim prodano As New DataTable
        cmd.CommandText = "Select s.ID, s.BrStavke, s.IDArtikla, s.Kolicina, (Select count(*) from MPRMenu m where m.ID = s.ID and m.BrStavke = s.BrStavke) as Ima " & _
                          " from MPRStavke s inner join MPRGlava g on g.ID = s.ID inner join Artikli a on a.ID = s.IDArtikla " & _
                          " where g.MT=@MT and g.Datum between @Od and @Do and a.Vrsta=4 order by s.ID, s.BrStavke"
        prodano.Load(cmd.ExecuteReader())
        Dim menu As New DataTable
        cmd.CommandText = "Select md.IDMenu, md.IDArtikla, md.Kolicina, md.Grupa, a.Porez, a.PP, (Select count(*) from MenuDesigner m2 where m2.IDMenu = md.IDMenu and m2.Grupa = md.Grupa) as UGrupi, md.Min " & _
                          " from MenuDesigner md inner join Artikli a on a.ID = md.IDArtikla order by md.IDMenu, md.Grupa, md.IDArtikla"
        menu.Load(cmd.ExecuteReader())
        Dim ukupno As Integer = 0
        cmd.Transaction = myConnection.BeginTransaction()
        Try
            For Each s As DataRow In prodano.Rows
                If stavke IsNot Nothing AndAlso stavke.Select("ID=" & s("ID") & " and BrStavke=" & s("BrStavke")).Length = 0 Then Continue For
                If s("Ima") > 0 And Not mPrepisi And stavke Is Nothing Then Continue For
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID", s("ID"))
                cmd.Parameters.AddWithValue("@BrStavke", s("BrStavke"))
                cmd.CommandText = "Delete from MPRMenu where ID=@ID and BrStavke=@BrStavke"
                cmd.ExecuteNonQuery()
                Dim rb As Integer = 0
                For Each m As DataRow In menu.Select("IDMenu=" & s("IDArtikla"))
                    If m("Grupa") <> 0 And m("UGrupi") > m("Min") Then Continue For
                    rb += 1
                    cmd.Parameters.Clear()
                    cmd.CommandText = "insert into MPRMenu (ID, BrStavke, RBMenu, MenuGrupa, IDMenu, IDArtikla, Kolicina, PDVID, PPID) values (@ID, @BrStavke, @RB, @Grupa, @IDMenu, @IDArtikla, @Kolicina, @PDVID, @PPID)"
                    cmd.Parameters.AddWithValue("@ID", s("ID"))
                    cmd.Parameters.AddWithValue("@BrStavke", s("BrStavke"))
                    cmd.Parameters.AddWithValue("@RB", rb)
                    cmd.Parameters.AddWithValue("@Grupa", m("Grupa"))
                    cmd.Parameters.AddWithValue("@IDMenu", s("IDArtikla"))
                    cmd.Parameters.AddWithValue("@IDArtikla", m("IDArtikla"))
                    cmd.Parameters.AddWithValue("@Kolicina", CDec(s("Kolicina")) * CDec(m("Kolicina")))
                    cmd.Parameters.AddWithValue("@PDVID", m("Porez"))
                    cmd.Parameters.AddWithValue("@PPID", m("PP"))
                    cmd.ExecuteNonQuery()
                    ukupno += 1
                Next
            Next
            cmd.Transaction.Commit()
            Return ukupno
        Catch ex As Exception
            cmd.Transaction.Rollback()
            Throw
        End Try
    End Function

End Class
