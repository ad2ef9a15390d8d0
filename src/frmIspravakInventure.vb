' Lets a user correct a saved stock-take (inventura) for one MT by recomputing its item rows from
' stock movements. Loading fills the MT list, and each MT change reloads the inventories of that
' MT. btnAzuriraj inserts or refreshes an InventuraS row for every article of the matching kind,
' setting quantity, NC and MPC as of just before the inventory moment. btnAzurirajNC revisits only
' existing rows and rewrites NC together with margin and VAT. Both buttons first pass the
' SmijeDOK_NaBazi check and a confirmation, then disable both group boxes and drive the progress
' bar until done or failed.
Imports DevExpress.XtraEditors

Public Class frmIspravakInventure

  ''' <summary>
  ''' Val turns a missing or non-numeric stored default into 0. The explicit handler call fills the
  ''' inventory list for the preselected MT whether or not the assignment raised the change event.
  ''' </summary>
  Private Sub frmIspravakInventure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", , True)
    cboMT.DisplayMember = "NazivMT"
    cboMT.ValueMember = "MT"
    Dim Sf As String = GetSetting("Bratenex", "OM", "DefMT", "0")
    cboMT.SelectedValue = CLng(Val(Sf))
    cboMT_SelectedIndexChanged(cboMT, EventArgs.Empty)
  End Sub

  Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click
    If Not modVI_Postavke.SmijeDOK_NaBazi(CLng(cboMT.SelectedValue), "ULAZ") Then
      Poruka(ml_string(4239, "AŽURIRANJE SE RADI NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If
    If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3116, "Ispravak inventure"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If
    Dim dtResult1 As DataTable
    Dim dtResult2 As DataTable
    Dim dtResult3 As DataTable
    Dim vStanjeArtikala As Decimal = 0
    Dim vNabavnaCijena As Decimal = 0
    Dim VMPC As Decimal = 0
    Dim sqlCsp As New SqlClient.SqlCommand("", myConnection)
    Dim vDatumDo As Date
    Dim vDatumOd As Date
    Dim vVSF As Boolean
    Dim VRB As Long
    ' Start time, used only for the duration shown in the final message.
    Dim vDatumTrajanja As Date = Date.Now
    Try

      GroupBox2.Enabled = False
      GroupBox3.Enabled = False
      pbAzuriranje.Visible = True
      pbAzuriranje.Value = 0
      dtResult1 = SelectResult("Select datum,VrstaSkladista from inventuraG where ID=" & cboInventure.SelectedValue, , True)
      ' Stock is taken one second before the inventory timestamp, so documents stamped at that
      ' exact moment are excluded; 00:00:00 becomes 23:59:59 of the previous day.
      vDatumDo = DateAdd(DateInterval.Second, -1, CDate(dtResult1.Rows(0)("Datum")))
      ' Trim copes with a padded column; "T" switches the article set used below.
      If Trim(dtResult1.Rows(0)("VrstaSkladista")) = "T" Then vVSF = True Else vVSF = False
      ' Latest earlier inventory of the same MT; with none, the fixed fallback date is used.
      dtResult1 = SelectResult("Select datum from inventuraG where MT=" & cboMT.SelectedValue & " and Datum <'" & Format(vDatumDo, "yyyy-MM-dd HH:mm:ss") & "' order by Datum Desc", , True)
      If dtResult1.Rows.Count > 0 Then
        vDatumOd = dtResult1.Rows(0)("Datum")
      Else
        vDatumOd = DateSerial(2000, 1, 1)
      End If
      ' The inventory kind decides which Vrsta values are counted: 9, 96 and 93 for "T", otherwise
      ' 2 and 3.
      If vVSF Then
        dtResult1 = SelectResult("SELECT ID from Artikli where ( Vrsta=9 or Vrsta=96 or Vrsta=93) order by ID", , True)
      Else
        dtResult1 = SelectResult("SELECT ID from Artikli where (Vrsta=2 or vrsta=3) order by ID", , True)
      End If
      pbAzuriranje.Maximum = dtResult1.Rows.Count
      For i As Long = 0 To dtResult1.Rows.Count - 1
        vNabavnaCijena = 0
        vStanjeArtikala = 0
        VMPC = 0
        ' The bar's maximum is the row count, so it stops at count minus one.
        pbAzuriranje.Value = i
        Application.DoEvents()
        ' Only the first returned row is read; a Nothing result leaves all three values at zero
        ' rather than skipping the article.
        dtResult2 = mStanjeINCNaDanNEW(cboMT.SelectedValue, dtResult1.Rows(i)("ID"), Format(vDatumDo, "yyyy-MM-dd HH:mm:ss"), modSmartOffice.mStanjeArtikala)
        If IsNothing(dtResult2) Then
          vNabavnaCijena = 0
          vStanjeArtikala = 0
          VMPC = 0
        Else
          vNabavnaCijena = dtResult2.Rows(0)("NC")
          vStanjeArtikala = dtResult2.Rows(0)("Saldo")
          VMPC = dtResult2.Rows(0)("MPC")
        End If

        ' An existing row for this inventory and article means update, none means insert.
        dtResult3 = SelectResult("Select * from InventuraS where ID=" & cboInventure.SelectedValue & " and IDArtikla=" & dtResult1.Rows(i)("ID"), , True)
        ' One command object serves every article, so old parameters must go before new ones are
        ' added.
        sqlCsp.Parameters.Clear()
        If dtResult3.Rows.Count = 0 Then
          dtResult3 = SelectResult("Select Max(BrStavke) as MaxRB from InventuraS where ID=" & cboInventure.SelectedValue, , True)
          ' DBNull from Max on an inventory without rows makes the first inserted item number 1.
          If IsDBNull(dtResult3.Rows(0)("MaxRB")) Then VRB = 0 Else VRB = dtResult3.Rows(0)("MaxRB")

          sqlCsp.CommandText = "INSERT INTO InventuraS " & _
                      "(ID,BrStavke,IDArtikla,KolicinaPrije,NC,MPC) " & _
                      "VALUES (@ID,@BrStavke,@IDArtikla,@KolicinaPrije,@NC,@MPC)"
          sqlCsp.Parameters.AddWithValue("@ID", cboInventure.SelectedValue)
          sqlCsp.Parameters.AddWithValue("@BrStavke", VRB + 1)
          sqlCsp.Parameters.AddWithValue("@IDArtikla", dtResult1.Rows(i)("ID"))
          sqlCsp.Parameters.AddWithValue("@KolicinaPrije", vStanjeArtikala)
          sqlCsp.Parameters.AddWithValue("@NC", vNabavnaCijena)
          sqlCsp.Parameters.AddWithValue("@MPC", VMPC)
        Else

          sqlCsp.CommandText = "Update InventuraS SET NC=@NC, KolicinaPrije=@KolicinaPrije, MPC=@MPC where ID=@ID and IDArtikla=@IDArtikla"
          sqlCsp.Parameters.AddWithValue("@NC", vNabavnaCijena)
          sqlCsp.Parameters.AddWithValue("@KolicinaPrije", vStanjeArtikala)
          sqlCsp.Parameters.AddWithValue("@MPC", VMPC)
          sqlCsp.Parameters.AddWithValue("@ID", cboInventure.SelectedValue)
          sqlCsp.Parameters.AddWithValue("@IDArtikla", dtResult1.Rows(i)("ID"))
        End If
        ' Each article is written as soon as it is computed, so an exception part-way leaves
        ' earlier articles already saved.
        sqlCsp.ExecuteNonQuery()
      Next

      pbAzuriranje.Visible = False
      XtraMessageBox.Show(ml_string(4240, "Ispravak inventure završen !") & Chr(13) & Chr(10) & ml_string(4241, "TRAJANJE: ") & (Date.Now.Subtract(vDatumTrajanja)).ToString, ml_string(3116, "Ispravak inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)

      GroupBox2.Enabled = True
      GroupBox3.Enabled = True
    Catch ex As Exception
      pbAzuriranje.Visible = False
      GroupBox2.Enabled = True
      GroupBox3.Enabled = True
      XtraMessageBox.Show(ex.Message, ml_string(3116, "Ispravak inventure"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Errors are swallowed so an empty MT or empty list leaves the combo and label as they were.
  ''' </summary>
  Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    Try
      ' Only inventories with vrstainventure=1 are offered.
      cboInventure.DataSource = SelectResult("select ID,Datum from inventurag where vrstainventure=1 " & _
                                 " and MT=" & cboMT.SelectedValue, , True)
      cboInventure.DisplayMember = "Datum"
      cboInventure.ValueMember = "ID"
    Catch ex As Exception

    End Try

    Try
      ' Refreshes the label for the first inventory of the new list, since changing DataSource may
      ' not reach the other handler.
      Dim d As DataTable = SelectResult("Select VrstaSkladista from InventuraG where ID=" & cboInventure.SelectedValue, , True)
      If d.Rows.Count > 0 Then
        lblVrstaInventure.Text = d.Rows(0)(0)

      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Keeps the label in step with the chosen inventory; failures are ignored.
  ''' </summary>
  Private Sub cboInventure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInventure.SelectedIndexChanged
    Try
      Dim dtl As DataTable = SelectResult("Select VrstaSkladista from InventuraG where ID=" & cboInventure.SelectedValue, , True)
      If dtl.Rows.Count > 0 Then
        lblVrstaInventure.Text = dtl.Rows(0)(0)

      End If
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Unlike btnAzuriraj, no rows are added; only rows already in InventuraS for the selected
  ''' inventory are touched.
  ''' </summary>
  Private Sub btnAzurirajNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzurirajNC.Click
    If Not modVI_Postavke.SmijeDOK_NaBazi(CLng(cboMT.SelectedValue), "ULAZ") Then
      Poruka(ml_string(4239, "AŽURIRANJE SE RADI NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If
    If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(419, "Ažuriranje NC"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If
    Dim dtResult1 As DataTable
    Dim dtResult2 As DataTable
    Dim vStanjeArtikala As Decimal = 0
    Dim vNabavnaCijena As Decimal = 0
    Dim VMPC As Decimal = 0
    Dim sqlCsp As New SqlClient.SqlCommand("", myConnection)
    Dim vDatumDo As Date
    Try

      GroupBox2.Enabled = False
      GroupBox3.Enabled = False
      pbAzuriranje.Visible = True
      pbAzuriranje.Value = 0
      dtResult1 = SelectResult("Select * from InventuraG inner join InventuraS on InventuraG.ID=InventuraS.ID where InventuraG.ID=" & cboInventure.SelectedValue & " order by InventuraS.IDArtikla ", , True)

      ' The cutoff is the inventory date itself, with no one-second shift, taken from the first
      ' joined row. With no item rows, Rows(0) throws and the catch reports it.
      vDatumDo = dtResult1.Rows(0)("Datum")

      pbAzuriranje.Maximum = dtResult1.Rows.Count
      For i As Long = 0 To dtResult1.Rows.Count - 1
        vNabavnaCijena = 0
        vStanjeArtikala = 0
        VMPC = 0
        pbAzuriranje.Value = i
        Application.DoEvents()
        ' The quantity and MPC returned are read but only NC is written below.
        dtResult2 = mStanjeINCNaDanNEW(cboMT.SelectedValue, dtResult1.Rows(i)("IDArtikla"), Format(vDatumDo, "yyyy-MM-dd HH:mm:ss"), modSmartOffice.mStanjeArtikala)
        If IsNothing(dtResult2) Then
          vNabavnaCijena = 0
          vStanjeArtikala = 0
          VMPC = 0
        Else
          vNabavnaCijena = dtResult2.Rows(0)("NC")
          vStanjeArtikala = dtResult2.Rows(0)("Saldo")
          VMPC = dtResult2.Rows(0)("MPC")
        End If

        ' Rows whose recomputed NC is zero or negative keep their stored values, and this test
        ' also keeps the Marza division below from dividing by zero.
        If vNabavnaCijena > 0 Then
          sqlCsp.CommandText = "Update InventuraS SET NC=@NC, MarzaIznos=Round(@MarzaIznos,2), Marza=@Marza , PDVIznos=@PDVIznos where ID=@ID and IDArtikla=@IDArtikla"
          sqlCsp.Parameters.Clear()
          sqlCsp.Parameters.AddWithValue("@NC", vNabavnaCijena)
          ' The VAT share is (MPC - Ambalaza) * rate / (100 + rate). For example, with MPC 125, Ambalaza 0,
          ' rate 25 and NC 80: VAT is 25, MarzaIznos is 125 - 0 - 80 - 25 = 20, and Marza is 20 /
          ' 80 * 100 = 25. Only MarzaIznos is rounded to 2 decimals, in SQL.
          sqlCsp.Parameters.AddWithValue("@MarzaIznos", dtResult1.Rows(i)("MPC") - dtResult1.Rows(i)("Ambalaza") - vNabavnaCijena - (dtResult1.Rows(i)("MPC") - dtResult1.Rows(i)("Ambalaza")) * dtResult1.Rows(i)("PDVStopa") / (100 + dtResult1.Rows(i)("PDVStopa")))
          ' Marza is the unrounded margin amount as a percentage of NC.
          sqlCsp.Parameters.AddWithValue("@Marza", (dtResult1.Rows(i)("MPC") - dtResult1.Rows(i)("Ambalaza") - vNabavnaCijena - (dtResult1.Rows(i)("MPC") - dtResult1.Rows(i)("Ambalaza")) * dtResult1.Rows(i)("PDVStopa") / (100 + dtResult1.Rows(i)("PDVStopa"))) / vNabavnaCijena * 100)
          ' VAT amount on MPC less Ambalaza, written unrounded.
          sqlCsp.Parameters.AddWithValue("@PDVIznos", (dtResult1.Rows(i)("MPC") - dtResult1.Rows(i)("Ambalaza")) * dtResult1.Rows(i)("PDVStopa") / (100 + dtResult1.Rows(i)("PDVStopa")))
          sqlCsp.Parameters.AddWithValue("@ID", cboInventure.SelectedValue)
          sqlCsp.Parameters.AddWithValue("@IDArtikla", dtResult1.Rows(i)("IDArtikla"))
          sqlCsp.ExecuteNonQuery()
        End If
      Next

      pbAzuriranje.Visible = False
      XtraMessageBox.Show(ml_string(4242, "Ažuriranje NC inventure završen !"), ml_string(419, "Ažuriranje NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)

      GroupBox2.Enabled = True
      GroupBox3.Enabled = True
    Catch ex As Exception
      pbAzuriranje.Visible = False
      GroupBox2.Enabled = True
      GroupBox3.Enabled = True
      XtraMessageBox.Show(ex.Message, ml_string(419, "Ažuriranje NC"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Localizer.Active is a DevExpress-wide setting, so assigning MsgBoxLocalizer here changes the
  ''' localizer for every DevExpress control in the application, not only this form.
  ''' </summary>
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.BackColor = postavi_boje(Me)


    DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

  End Sub
End Class
