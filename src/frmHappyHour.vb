' Edits the happy-hour schedule kept in table HH for one MT and Kasa pair. The editors hold the
' period, a from/to time for each weekday, a weekday bitmask, the active flag and the
' show-other-articles flag. On load, cboMT is filled and PostaviKasu fills cboKasa. UcitajGlave
' lists the HHGlava headers that have an HH row for the pair. A grid click copies the row ID into
' nudID and PostaviHH loads that row. btnSpremi rewrites it, btnNoviUnos inserts rows for IDs
' picked in frmFindHH, and the Delete key removes one. nudID is the state shared between loading
' and saving; 0 means no row is loaded.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

''' <summary>
''' Writes go through myConnection and reads through SelectResult. Every write path first checks
''' OvaBaza.IsGlavna and refuses to change data on a database that is not the main one.
''' </summary>
Public Class frmHappyHour

  'Podaci Happy Hour su u bazi za svaki MT i svaku Kasu spremljeni po danima u tjednu, doba dana i datumu

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()

  End Sub

  ''' <summary>
  ''' The MT list must be bound before SelectedValue is set, or the stored value has nothing to
  ''' match against. PostaviKasu is called explicitly after that, so cboKasa is filled even when the
  ''' selection does not change. PostaviDefault runs last so the editors start blank for whichever
  ''' Kasa was selected.
  ''' </summary>
  Private Sub frmHappyHour_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    'Popunjavanje liste multi-terminala
    Dim tableMT As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
    cboMT.DataSource = tableMT
    cboMT.DisplayMember = "NazivMT"
    cboMT.ValueMember = "MT"
    ' Val turns the stored setting into a number, and a missing setting falls back to the "0"
    ' default. The assignment raises SelectedValueChanged, which also calls PostaviKasu.
    cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    PostaviKasu()

    'Punjenje trenutne vrijednosti s stanjem na dan
    PostaviDefault()
  End Sub

  ''' <summary>
  ''' Returns every editor to the blank state used before a record is loaded, and sets nudID to 0 so
  ''' a save is refused until a grid row is chosen again. The empty Catch means an error part-way
  ''' through leaves the later controls unchanged and gives no message.
  ''' </summary>
  Private Sub PostaviDefault()

    Try
      ' Both ends of the period default to today. A save widens them to 00:00:00 on the first day
      ' and 23:59:59 on the last day.
      dtpDatumOdPeriod.Value = Date.Now
      dtpDatumDoPeriod.Value = Date.Now
      'PN,UT,SR,CE,PE,SU,NE
      dtpOdPon.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      ' Format returns a string, and assigning it to Value relies on implicit conversion back to a
      ' date. Each picker therefore holds today's date at midnight, and only the time part matters
      ' for the day windows.
      dtpOdUto.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpOdSri.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpOdCet.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpOdPet.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpOdSub.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpOdNed.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoPon.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoUto.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoSri.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoCet.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoPet.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoSub.Value = Format(Date.Now, "yyyy-MM-dd 00:00")
      dtpDoNed.Value = Format(Date.Now, "yyyy-MM-dd 00:00")

      ' With no day ticked, a save at this point would store a DaniUTjednu mask of 0.
      chkPon.Checked = False
      chkUto.Checked = False
      chkSri.Checked = False
      chkCet.Checked = False
      chkPet.Checked = False
      chkSub.Checked = False
      chkNed.Checked = False
      rbNeaktivan.Checked = True
      ' New or reset entries default to inactive, with other articles shown.
      chkOstaliArtikli.Checked = True
      lblKreirao.Text = ""
      lblZadnjaPromjena.Text = ""
      lblID.Text = ""
      ' btnSpremi checks for 0 and does nothing, so this line is what stops a save after a reset.
      nudID.Value = 0
    Catch ex As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Loads the HH row for the selected MT, Kasa and nudID into the editors. If there is no such
  ''' row, the editors keep whatever they held before. Any conversion error, such as a null date
  ''' column, jumps to the message, and the controls already assigned keep their new values.
  ''' </summary>
  Private Sub PostaviHH()
    Try
      ' ID alone is not enough to find the row: the same ID can have separate HH rows for
      ' different MT and Kasa pairs, which is why btnNoviUnos checks all three.
      Dim tableHHGlava As DataTable = SelectResult(" Select * from HH where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and ID=" & nudID.Value, Nothing, True)
      Dim HHString As String
      If tableHHGlava.Rows.Count > 0 Then
        ' Values are assigned through implicit conversion, so a DBNull in any of these columns
        ' throws and ends the load at that point.
        dtpDatumOdPeriod.Value = tableHHGlava.Rows(0)("DatumOd")
        dtpDatumDoPeriod.Value = tableHHGlava.Rows(0)("DatumDo")
        dtpOdPon.Value = tableHHGlava.Rows(0)("PonSatOd")
        dtpOdUto.Value = tableHHGlava.Rows(0)("UtoSatOd")
        dtpOdSri.Value = tableHHGlava.Rows(0)("SriSatOd")
        dtpOdCet.Value = tableHHGlava.Rows(0)("CetSatOd")
        dtpOdPet.Value = tableHHGlava.Rows(0)("PetSatOd")
        dtpOdSub.Value = tableHHGlava.Rows(0)("SubSatOd")
        dtpOdNed.Value = tableHHGlava.Rows(0)("NedSatOd")

        dtpDoPon.Value = tableHHGlava.Rows(0)("PonSatDo")
        dtpDoUto.Value = tableHHGlava.Rows(0)("UtoSatDo")
        dtpDoSri.Value = tableHHGlava.Rows(0)("SriSatDo")
        dtpDoCet.Value = tableHHGlava.Rows(0)("CetSatDo")
        dtpDoPet.Value = tableHHGlava.Rows(0)("PetSatDo")
        dtpDoSub.Value = tableHHGlava.Rows(0)("SubSatDo")
        dtpDoNed.Value = tableHHGlava.Rows(0)("NedSatDo")

        ' DaniUTjednu is the weekday mask written by the save paths, with Pon=1, Uto=2, Sri=4,
        ' Cet=8, Pet=16, Sub=32 and Ned=64.
        Dim DaniUTjednu As Integer = CInt(tableHHGlava.Rows(0)("DaniUTjednu"))
        HHString = DecToBin(DaniUTjednu.ToString)
        ' Padding to seven characters lines the string up with the seven boxes when fewer digits
        ' come back. For example, mask 5 (Pon+Sri) as "101" becomes "0000101". PadLeft never
        ' shortens, so only values 0 to 127 fit this layout.
        HHString = HHString.PadLeft(7, "0"c)
        ' Position 1 is the highest weight (Ned) and position 7 the lowest (Pon). This reverses
        ' the save order, so the string must carry the highest bit first. In "0000101", positions
        ' 5 and 7 tick chkSri and chkPon.
        If Mid(HHString, 1, 1) = "1" Then
          chkNed.Checked = True
        Else
          chkNed.Checked = False
        End If
        If Mid(HHString, 2, 1) = "1" Then
          chkSub.Checked = True
        Else
          chkSub.Checked = False
        End If
        If Mid(HHString, 3, 1) = "1" Then
          chkPet.Checked = True
        Else
          chkPet.Checked = False
        End If
        If Mid(HHString, 4, 1) = "1" Then
          chkCet.Checked = True
        Else
          chkCet.Checked = False
        End If
        If Mid(HHString, 5, 1) = "1" Then
          chkSri.Checked = True
        Else
          chkSri.Checked = False
        End If
        If Mid(HHString, 6, 1) = "1" Then
          chkUto.Checked = True
        Else
          chkUto.Checked = False
        End If
        If Mid(HHString, 7, 1) = "1" Then
          chkPon.Checked = True
        Else
          chkPon.Checked = False
        End If


        ' Setting one radio button clears the other, so exactly one of the two ends up checked.
        If tableHHGlava.Rows(0)("Aktivan") = True Then
          rbAktivan.Checked = True
        Else
          rbNeaktivan.Checked = True
        End If


        ' CBool accepts the bit or integer column; a null value throws and goes to the error
        ' message.
        chkOstaliArtikli.Checked = CBool(tableHHGlava.Rows(0)("PrikaziOstaleArtikle"))

        ' Shows the creation time and user. Both save paths write these from the current user and
        ' time, so btnSpremi overwrites them on every save.
        lblKreirao.Text = Format(tableHHGlava.Rows(0)("DatumOrg"), "dd.MM.yyyy HH:mm:ss") & " / " & tableHHGlava.Rows(0)("UserOrg")

        ' An empty UserLast leaves the last-change label blank instead of showing a date with no
        ' user.
        If tableHHGlava.Rows(0)("UserLast") = "" Then
          lblZadnjaPromjena.Text = ""
        Else
          lblZadnjaPromjena.Text = Format(tableHHGlava.Rows(0)("DatumLast"), "dd.MM.yyyy HH:mm:ss") & " / " & tableHHGlava.Rows(0)("UserLast")
        End If



      End If
    Catch ex As Exception
      ' A single message covers every failure in the load; the exception text is not shown here,
      ' unlike in the other handlers.
      XtraMessageBox.Show(MLString.ml_string(3888, "GREŠKA PRI UČITAVANJU HAPPY HOUR POSTAVKI"), MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Reads one price column, whose name is passed in mMPCVrsta, from Cjenik for the given MT,
  ''' article and Kasa. The value of the first returned cell is converted to Decimal. The result is
  ''' 0 when no row matches or when anything fails, including a null price or an unknown column
  ''' name, so callers cannot tell a zero price from a failure.
  ''' </summary>
  Private Function mMPC(mMT As Long, mIDArtikla As Long, mMPCVrsta As String, mKasa As Long) As Decimal

    Try
      Dim tableMPC As DataTable = SelectResult(" Select " & mMPCVrsta & " from Cjenik where MT=" & mMT & " and IDArtikla=" & mIDArtikla & " and Kasa=" & mKasa, Nothing, True)
      If tableMPC.Rows.Count > 0 Then
        mMPC = CDec(tableMPC.Rows(0)(0))
      Else
        mMPC = 0
      End If
      Return mMPC
    Catch ex As Exception
      mMPC = 0
      Return mMPC
    End Try

  End Function

  Private Sub btnSpremi_Click(sender As System.Object, e As System.EventArgs)
   
  End Sub

  Private Sub cboMT_GotFocus(sender As Object, e As System.EventArgs) Handles cboMT.GotFocus
  End Sub

  Private Sub cboMT_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
    ' Enter is turned into Tab, so Enter moves focus to the next control in tab order. The same
    ' pattern is repeated in the KeyDown handlers below.
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub cboMT_LostFocus(sender As Object, e As System.EventArgs) Handles cboMT.LostFocus
  End Sub

  Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged
  End Sub

  ''' <summary>
  ''' Fills cboKasa with the brivovik rows of the selected MT, or clears it when PostojiKasa reports
  ''' none. Rebinding and selecting index 0 raise cboKasa_SelectedIndexChanged, which resets the
  ''' editors, so changing the MT also clears any loaded record. The grid is not reloaded here and
  ''' keeps showing the previous pair until btnPrikazi is pressed.
  ''' </summary>
  Public Sub PostaviKasu()
    Try
      If PostojiKasa(cboMT.SelectedValue) Then
        cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
        cboKasa.DisplayMember = "NazivBrivovik"
        cboKasa.ValueMember = "BrBrivovik"
        ' If the query returns no rows, index 0 is out of range and throws. The empty Catch
        ' swallows this and leaves the combo bound to the empty table.
        cboKasa.SelectedIndex = 0
      Else
        cboKasa.DataSource = Nothing
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub dgvArtikli_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

  End Sub

  Private Sub cboKasa_GotFocus(sender As Object, e As System.EventArgs) Handles cboKasa.GotFocus
  End Sub

  Private Sub cboKasa_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboKasa.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub cboKasa_LostFocus(sender As Object, e As System.EventArgs) Handles cboKasa.LostFocus
  End Sub

  ''' <summary>
  ''' A new Kasa clears the editors and nudID, so a save can never write a row loaded for a
  ''' different Kasa into the newly selected pair.
  ''' </summary>
  Private Sub cboKasa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKasa.SelectedIndexChanged
    Try
      PostaviDefault()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' The reset comes after the reload, so nothing is selected for editing until the user clicks a
  ''' row in the new list.
  ''' </summary>
  Private Sub btnPrikazi_Click(sender As System.Object, e As System.EventArgs) Handles btnPrikazi.Click
    UcitajGlave()
    PostaviDefault()
  End Sub

  Private Sub dtpOdPon_GotFocus(sender As Object, e As System.EventArgs) Handles dtpOdPon.GotFocus
  End Sub

  Private Sub dtpOdPon_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdPon.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdPon_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdPon.ValueChanged
    
  End Sub

  Private Sub dtpDatumOdPeriod_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOdPeriod.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDatumOdPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDatumOdPeriod.ValueChanged
    
  End Sub


  Private Sub dtpDatumDoPeriod_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDoPeriod.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDatumDoPeriod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDatumDoPeriod.ValueChanged
    
  End Sub
  Private Sub chkPon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPon.CheckedChanged
    
  End Sub

  Private Sub chkPon_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkPon.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoPon_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoPon.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoPon_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoPon.ValueChanged
   
  End Sub

  Private Sub chkUto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUto.CheckedChanged
    
  End Sub

  Private Sub chkUto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkUto.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdUto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdUto.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdUto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdUto.ValueChanged
   
  End Sub

  Private Sub dtpDoUto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoUto.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoUto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoUto.ValueChanged
  
  End Sub

  Private Sub chkSri_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSri.CheckedChanged
    
  End Sub

  Private Sub chkSri_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkSri.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdSri_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdSri.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdSri_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdSri.ValueChanged
   
  End Sub

  Private Sub dtpDoSri_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoSri.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoSri_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoSri.ValueChanged
   
  End Sub

  Private Sub chkCet_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCet.CheckedChanged
    
  End Sub

  Private Sub chkCet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkCet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdCet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdCet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdCet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdCet.ValueChanged
    
  End Sub

  Private Sub dtpDoCet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoCet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoCet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoCet.ValueChanged
  
  End Sub

  Private Sub chkPet_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPet.CheckedChanged
    
  End Sub

  Private Sub chkPet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkPet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdPet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdPet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdPet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdPet.ValueChanged
  
  End Sub

  Private Sub dtpDoPet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoPet.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoPet_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoPet.ValueChanged
   
  End Sub

  Private Sub chkSub_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSub.CheckedChanged
    
  End Sub

  Private Sub chkSub_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkSub.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdSub_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdSub.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdSub_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdSub.ValueChanged
   
  End Sub

  Private Sub dtpDoSub_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoSub.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoSub_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoSub.ValueChanged

  End Sub

  Private Sub chkNed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNed.CheckedChanged
   
  End Sub

  Private Sub chkNed_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkNed.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdNed_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpOdNed.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpOdNed_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpOdNed.ValueChanged
    
  End Sub

  Private Sub dtpDoNed_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtpDoNed.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub dtpDoNed_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDoNed.ValueChanged
    
  End Sub


  Private Sub rbAktivan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbAktivan.CheckedChanged
    
  End Sub

  Private Sub rbAktivan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbAktivan.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub rbNeaktivan_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbNeaktivan.CheckedChanged
  
  End Sub

  Private Sub rbNeaktivan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles rbNeaktivan.KeyDown
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub rbRucno_CheckedChanged(sender As System.Object, e As System.EventArgs)
  
  End Sub

  Private Sub rbRucno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  Private Sub rbAuto_CheckedChanged(sender As System.Object, e As System.EventArgs)
   
  End Sub

  Private Sub rbAuto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
  End Sub

  ''' <summary>
  ''' Builds the grid source by hand from six typed columns. The Status column is filled from a
  ''' second query per header, so the cost grows with the number of headers.
  ''' </summary>
  Private Sub UcitajGlave()
    Dim dt1 As New DataTable
    Dim Show As Boolean = False

    Dim myColID As New DataColumn("ID", GetType(System.Int64))
    Dim myColNaziv As New DataColumn("Naziv", GetType(System.String))
    Dim myColVrsta As New DataColumn("Vrsta", GetType(System.String))
    Dim myColPostotak As New DataColumn("Postotak", GetType(System.Decimal))
    Dim myColCijena As New DataColumn("Cijena", GetType(System.Decimal))
    Dim myColStatus As New DataColumn("Status", GetType(System.Boolean))

    dt1.Columns.Add(myColID)
    dt1.Columns.Add(myColNaziv)
    dt1.Columns.Add(myColVrsta)
    dt1.Columns.Add(myColPostotak)
    dt1.Columns.Add(myColCijena)
    dt1.Columns.Add(myColStatus)

    Try
      ' The inner join keeps only headers that have an HH row for this MT and Kasa. GROUP BY lists
      ' each header once even if the join returns it more than once. Vrsta 0 is shown as 'CIJENA'
      ' and any other value as 'CIJENA POPUST', and VrstaCijene is shown under the name Cijena.
      Dim tableHHGlava As DataTable = SelectResult(" select HHGlava.ID, HHGlava.Naziv,case when HHGlava.vrsta=0 then 'CIJENA' ELSE 'CIJENA POPUST' END AS Vrsta, " &
                                                   " HHGlava.Postotak, HHGlava.VrstaCijene as Cijena " &
                                                   " from HHGlava inner join HH on HHGlava.ID = HH.ID " &
                                                   " where HH.MT = " & cboMT.SelectedValue & " And HH.Kasa = " & cboKasa.SelectedValue &
                                                   " group by HHGlava.ID, HHGlava.Naziv, HHGlava.vrsta, HHGlava.Postotak, HHGlava.VrstaCijene " &
                                                   " order by HHGlava.ID", Nothing, True)
      Dim tableStatus As DataTable
      Dim myDRx As DataRow

      For i As Integer = 0 To tableHHGlava.Rows.Count - 1
        Show = False

        ' A header counts as having a status when some SmartComm row has a Naredba starting with
        ' 'HH' and its IDDokumenta equal to the header ID.
        tableStatus = SelectResult("Select Status from SmartComm where substring(SmartComm.Naredba,1,2)='HH' and IDDokumenta=" & tableHHGlava.Rows(i)("ID"), Nothing, True)
        If tableStatus.Rows.Count = 0 Then
          ' No matching SmartComm row is shown as an unchecked status instead of an empty cell.
          Show = False
        Else
          ' When several SmartComm rows match, only the first one returned decides the status; the
          ' query has no ORDER BY, so which row comes first is up to the server.
          Show = CBool(tableStatus.Rows(0)("Status"))
        End If
        myDRx = dt1.NewRow()

        myDRx("ID") = tableHHGlava.Rows(i)("ID")
        myDRx("Naziv") = tableHHGlava.Rows(i)("Naziv")
        myDRx("Vrsta") = tableHHGlava.Rows(i)("Vrsta")
        myDRx("Postotak") = tableHHGlava.Rows(i)("Postotak")
        myDRx("Cijena") = tableHHGlava.Rows(i)("Cijena")
        myDRx("Status") = Show
        dt1.Rows.Add(myDRx)

      Next

      ' Any failure before this line clears the grid and shows a message.
      dgvHHGlave.DataSource = dt1
      SrediGridGlave()
    Catch ex As Exception
      dgvHHGlave.DataSource = Nothing
      XtraMessageBox.Show(MLString.ml_string(3888, "GREŠKA PRI UČITAVANJU HAPPY HOUR POSTAVKI") & vbCrLf & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' Only the look of the grid is set here. ID is hidden, but it stays in each row, and the click
  ''' and Delete handlers read it through Cells("ID").
  ''' </summary>
  Private Sub SrediGridGlave()
    dgvHHGlave.Columns("ID").Width = 100
    dgvHHGlave.Columns("Naziv").Width = 240
    dgvHHGlave.Columns("Vrsta").Width = 120
    dgvHHGlave.Columns("Postotak").Width = 60
    dgvHHGlave.Columns("Cijena").Width = 60
    dgvHHGlave.Columns("Status").Width = 60

    dgvHHGlave.Columns("ID").Visible = False

    dgvHHGlave.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
    dgvHHGlave.Columns("Vrsta").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    dgvHHGlave.Columns("Postotak").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    dgvHHGlave.Columns("Cijena").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    dgvHHGlave.Columns("Postotak").DefaultCellStyle.Format = "N2"
    ' A null Postotak is displayed as 0 and not as an empty cell.
    dgvHHGlave.Columns("Postotak").DefaultCellStyle.NullValue = 0

    ' The grid starts with no highlighted row, so a row must be clicked before the Delete key has
    ' a row to act on.
    dgvHHGlave.ClearSelection()

  End Sub

  ''' <summary>
  ''' Adds HH rows for this MT and Kasa for each header ID the user picks in frmFindHH. The editors
  ''' are reset before the picker opens, so every new row is stored with the default values, not
  ''' with what was on screen before the click. Those defaults are today to today, mask 0, inactive
  ''' and other articles shown.
  ''' </summary>
  Private Sub btnNoviUnos_Click(sender As System.Object, e As System.EventArgs) Handles btnNoviUnos.Click
    If OvaBaza.IsGlavna = False Then
      Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If

    PostaviDefault()
    lblID.Text = frmFindHH.FindHH()
    ' An empty result from the picker means nothing was chosen, and nothing is written.
    If lblID.Text = "" Then Exit Sub
    Dim SQLstring As String = ""
    Dim myCommand As New SqlCommand("", myConnection)
    ' The command and its @UserName parameter are created once and reused for every insert in the
    ' loop; only CommandText changes.
    myCommand.Parameters.AddWithValue("@UserName", gUserName & "")
    Dim iDaniUTjednu As Integer = 0

    Try
      Dim strSplit() As String = New String(0) {}
      ' The picker returns IDs separated by commas. For example, "12,15" gives two IDs, and each
      ' one is converted with CLng. A non-numeric piece throws and ends the loop at that point.
      strSplit = Split(lblID.Text, ",")
      If strSplit.Count > 0 Then
        For i As Integer = 0 To strSplit.Count - 1
          Dim tableHH As DataTable = SelectResult(" Select ID from HH where MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and ID=" & CLng(strSplit(i)), Nothing, True)
          ' An ID that already has a row for this MT and Kasa is skipped, so picking it again does
          ' not create a duplicate.
          If tableHH.Rows.Count = 0 Then
            ' Each checked day stores its bit weight in Tag and an unchecked one stores 0; the
            ' seven Tags are then added up. For example, Pon, Sri and Pet give 1+4+16=21.
            If chkPon.Checked = True Then chkPon.Tag = 1 Else chkPon.Tag = 0
            If chkUto.Checked = True Then chkUto.Tag = 2 Else chkUto.Tag = 0
            If chkSri.Checked = True Then chkSri.Tag = 4 Else chkSri.Tag = 0
            If chkCet.Checked = True Then chkCet.Tag = 8 Else chkCet.Tag = 0
            If chkPet.Checked = True Then chkPet.Tag = 16 Else chkPet.Tag = 0
            If chkSub.Checked = True Then chkSub.Tag = 32 Else chkSub.Tag = 0
            If chkNed.Checked = True Then chkNed.Tag = 64 Else chkNed.Tag = 0

            iDaniUTjednu = chkPon.Tag + chkUto.Tag + chkSri.Tag + chkCet.Tag + chkPet.Tag + chkSub.Tag + chkNed.Tag

            ' Automatski is always written as 1. The period start and end are forced to the start
            ' and end of their days, and the day windows keep only hours and minutes. The user
            ' name goes in as a parameter in both the creator and last-change slots.
            SQLstring = " INSERT INTO HH ( ID, MT, Kasa, Automatski, Aktivan, DatumOd, DatumDo, DaniUTjednu, " &
                " PonSatOd, UtoSatOd, SriSatOd, CetSatOd, PetSatOd, SubSatOd, NedSatOd, " &
                " PonSatDo, UtoSatDo, SriSatDo, CetSatDo, PetSatDo, SubSatDo, NedSatDo, " &
                " PrikaziOstaleArtikle, UserOrg, DatumOrg, UserLast, DatumLast ) Values ( " &
                CLng(strSplit(i)) & "," & cboMT.SelectedValue & "," & cboKasa.SelectedValue & ",1," & IIf(rbAktivan.Checked = True, 1, 0) & ",'" &
                Format(dtpDatumOdPeriod.Value, "yyyy-MM-dd 00:00:00") & "','" & Format(dtpDatumDoPeriod.Value, "yyyy-MM-dd 23:59:59") & "'," & iDaniUTjednu & ",'" &
                Format(dtpOdPon.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdUto.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdSri.Value, "yyyy-MM-dd HH:mm") & "','" &
                Format(dtpOdCet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdPet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdSub.Value, "yyyy-MM-dd HH:mm") & "','" &
                Format(dtpOdNed.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoPon.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoUto.Value, "yyyy-MM-dd HH:mm") & "','" &
                Format(dtpDoSri.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoCet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoPet.Value, "yyyy-MM-dd HH:mm") & "','" &
                Format(dtpDoSub.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoNed.Value, "yyyy-MM-dd HH:mm") & "'," & IIf(chkOstaliArtikli.Checked, 1, 0) & "," &
                "@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"

            myCommand.CommandText = SQLstring
            ' A failing insert skips the remaining IDs and shows a message. The grid is reloaded
            ' afterwards either way, so the rows inserted before the failure show up.
            myCommand.ExecuteNonQuery()
          End If
        Next
      End If
    Catch ex As Exception
      XtraMessageBox.Show(MLString.ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbCrLf & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    ' The list is reloaded and the editors reset whether or not every insert succeeded.
    UcitajGlave()
    PostaviDefault()
  End Sub

  Private Sub dgvHHGlave_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHHGlave.CellContentClick

  End Sub

  ''' <summary>
  ''' Copies the hidden ID of the highlighted row into nudID, then loads that row. Errors are
  ''' swallowed without a message, such as no highlighted row or an ID outside the NumericUpDown's
  ''' Minimum to Maximum range. In that case the editors stay as they were.
  ''' </summary>
  Private Sub dgvHHGlave_Click(sender As Object, e As System.EventArgs) Handles dgvHHGlave.Click
    Try
      If dgvHHGlave.RowCount = 0 Then Exit Sub
      nudID.Value = dgvHHGlave.SelectedRows(0).Cells("ID").Value
      PostaviHH()
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Saves the editors over the loaded row of the selected MT and Kasa. A save is refused on a
  ''' database that is not the main one, or when nudID is 0.
  ''' </summary>
  Private Sub btnSpremi_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSpremi.Click
    If OvaBaza.IsGlavna = False Then
      Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If

    ' nudID becomes non-zero only through a grid click, so this stops a save from creating a row
    ' with ID 0 from a blank form.
    If nudID.Value = 0 Then Exit Sub

    Dim SQLstring As String = ""
    Dim myCommand As New SqlCommand("", myConnection)
    myCommand.Parameters.AddWithValue("@UserName", gUserName & "")
    Dim iDaniUTjednu As Integer = 0

    Try
      If chkPon.Checked = True Then chkPon.Tag = 1 Else chkPon.Tag = 0
      If chkUto.Checked = True Then chkUto.Tag = 2 Else chkUto.Tag = 0
      If chkSri.Checked = True Then chkSri.Tag = 4 Else chkSri.Tag = 0
      If chkCet.Checked = True Then chkCet.Tag = 8 Else chkCet.Tag = 0
      If chkPet.Checked = True Then chkPet.Tag = 16 Else chkPet.Tag = 0
      If chkSub.Checked = True Then chkSub.Tag = 32 Else chkSub.Tag = 0
      If chkNed.Checked = True Then chkNed.Tag = 64 Else chkNed.Tag = 0

      ' Same bit weights as btnNoviUnos; for example, Sub and Ned alone give 32+64=96.
      iDaniUTjednu = chkPon.Tag + chkUto.Tag + chkSri.Tag + chkCet.Tag + chkPet.Tag + chkSub.Tag + chkNed.Tag

      ' The row is replaced by a DELETE followed by an INSERT sent as one batch, not updated in
      ' place. Because of this, the creator and creation time are rewritten along with the
      ' last-change fields.
      SQLstring = " DELETE FROM HH where ID=" & nudID.Value & " and MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & "; " &
                  " INSERT INTO HH ( ID, MT, Kasa, Automatski, Aktivan, DatumOd, DatumDo, DaniUTjednu, " &
                  " PonSatOd, UtoSatOd, SriSatOd, CetSatOd, PetSatOd, SubSatOd, NedSatOd, " &
                  " PonSatDo, UtoSatDo, SriSatDo, CetSatDo, PetSatDo, SubSatDo, NedSatDo, " &
                  " PrikaziOstaleArtikle, UserOrg, DatumOrg, UserLast, DatumLast ) Values ( " &
                  nudID.Value & "," & cboMT.SelectedValue & "," & cboKasa.SelectedValue & ",1," & IIf(rbAktivan.Checked = True, 1, 0) & ",'" &
                  Format(dtpDatumOdPeriod.Value, "yyyy-MM-dd 00:00:00") & "','" & Format(dtpDatumDoPeriod.Value, "yyyy-MM-dd 23:59:59") & "'," & iDaniUTjednu & ",'" &
                  Format(dtpOdPon.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdUto.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdSri.Value, "yyyy-MM-dd HH:mm") & "','" &
                  Format(dtpOdCet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdPet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpOdSub.Value, "yyyy-MM-dd HH:mm") & "','" &
                  Format(dtpOdNed.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoPon.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoUto.Value, "yyyy-MM-dd HH:mm") & "','" &
                  Format(dtpDoSri.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoCet.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoPet.Value, "yyyy-MM-dd HH:mm") & "','" &
                  Format(dtpDoSub.Value, "yyyy-MM-dd HH:mm") & "','" & Format(dtpDoNed.Value, "yyyy-MM-dd HH:mm") & "'," & IIf(chkOstaliArtikli.Checked, 1, 0) & "," &
                  "@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "')"

      myCommand.CommandText = SQLstring
      myCommand.ExecuteNonQuery()

      ' The reload and reset happen only when the batch succeeds. After a failure the editors keep
      ' the user's input so the save can be retried.
      UcitajGlave()
      PostaviDefault()

    Catch ex As Exception
      XtraMessageBox.Show(MLString.ml_string(3822, "GREŠKA PRI SPREMANJU PODATAKA") & vbCrLf & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' Delete removes the HH row of the highlighted header for the selected MT and Kasa. The HHGlava
  ''' header itself is not touched, so it only drops out of this pair's list. Keys other than Delete
  ''' reach no further code after the row count check.
  ''' </summary>
  Private Sub dgvHHGlave_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvHHGlave.KeyDown
    ' On a database that is not the main one, Delete shows the message.
    If e.KeyCode = Keys.Delete AndAlso OvaBaza.IsGlavna = False Then
      Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
      Application.DoEvents()
      Exit Sub
    End If

    If dgvHHGlave.RowCount = 0 Then Exit Sub

    Try
      If e.KeyCode = Keys.Delete Then
        ' The dialog is shown with Yes as its default button, so pressing Enter confirms; only an
        ' explicit No cancels.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3889, "BRISANJE HAPPY HOUR"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim SQLstring As String = ""
        Dim myCommand As New SqlCommand("", myConnection)

        ' The delete uses the ID of the highlighted row. With no row highlighted, SelectedRows(0)
        ' throws and the Catch shows the error.
        SQLstring = " DELETE FROM HH where ID=" & dgvHHGlave.SelectedRows(0).Cells("ID").Value & " and MT=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue

        myCommand.CommandText = SQLstring
        myCommand.ExecuteNonQuery()

        ' After a successful delete the list is rebuilt and the editors cleared, so nudID no
        ' longer points at the removed row.
        UcitajGlave()
        PostaviDefault()
      End If

    Catch ex As Exception
      XtraMessageBox.Show(MLString.ml_string(3890, "GREŠKA PRI BRISANJU HAPPY HOUR PODATAKA") & vbCrLf & ex.Message, MLString.ml_string(676, "HAPPY HOUR"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

  End Sub

  ''' <summary>
  ''' Every change of the MT selection rebuilds the Kasa list, including the change raised while the
  ''' form loads.
  ''' </summary>
  Private Sub cboMT_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged
    PostaviKasu()
  End Sub

  Private Sub btnIspis_Click(sender As System.Object, e As System.EventArgs) Handles btnIspis.Click

  End Sub

  ''' <summary>
  ''' MsgBoxLocalizer is assigned to DevExpress's static Localizer.Active, so it applies to
  ''' DevExpress editors across the whole process, not just this form. The background colour comes
  ''' from postavi_boje for this form.
  ''' </summary>
  Public Sub New()
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.BackColor = postavi_boje(Me)
    DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
  End Sub

End Class
