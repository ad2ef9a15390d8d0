' Rebuilds the small quick-key layout for one cost centre and till from the articles of the
' departments ticked in the grid. These are the Favoriti rows with Mali=1. Loading fills the
' cost-centre and till pickers, lists the departments and maps the 135 layout radio buttons into
' mButton. Saving reads the ticked departments, the per-layer key count from cboBrzeTipke and the
' article-source options, then fetches the articles in department and name order and spreads them
' across up to four layers. The delete of the old keys and every insert share one transaction on
' myConnection, so a failure part-way leaves the previous layout in place. Each key takes the
' background colour of its department's Boja cell.
Imports System.Data.SqlClient
Partial Public Class frmAutoBrzeTipke
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents rbLayer1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its text is parsed with Convert.ToInt32 on save to give iMax, the number of keys per layer,
    ''' so a non-numeric entry throws there and is reported by the Catch before anything is deleted.
    ''' </summary>
    Friend WithEvents cboBrzeTipke As System.Windows.Forms.ComboBox
    Friend WithEvents chkOdaberiSve As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Tick column read on save; a row counts only when its value equals True, so rows never
    ''' touched, whose value is Nothing, are left out.
    ''' </summary>
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Only this column's cell background colour is used: on save it becomes the ARGB integer
    ''' stored as each key's Boja.
    ''' </summary>
    Friend WithEvents Boja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnPostaviBoje As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbArtikliSvi As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' With this chosen, only articles found in Cjenik or CjenikPriprema for the selected cost
    ''' centre and till are used; with rbArtikliSvi, all matching active articles are used.
    ''' </summary>
    Friend WithEvents rbArtikliSamoIzCjenika As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Applies only to the price-list source: when ticked, articles whose MPC1 is 0 are kept, and
    ''' when unticked, MPC1 &lt;&gt; 0 is added to both price-list subqueries.
    ''' </summary>
    Friend WithEvents chkMPC0 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Lists active departments by name for ticking and colouring. Any error is shown to the
    ''' user and leaves the grid empty, so saving then does nothing.
    ''' </summary>
    Private Sub PrikaziOdjele()
        Try
            Dim iTable As DataTable = Nothing
            iTable = SelectResult(" Select ID,Naziv from Odjeli where Aktivan=1 order by Naziv", Nothing, True)
            dgv.DataSource = iTable
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3516, "GREŠKA!") & vbNewLine & vbNewLine & ex.Message, ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the pickers and the department grid, sets the defaults and maps the layout radio
    ''' buttons before Postavi(1) runs.
    ''' </summary>
    Private Sub frmFavoritiMali_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When no cost centre exists, only a notice is shown and loading continues with cboMT
        ' unbound.
        If PostojiMT() Then
            cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' The default cost centre comes from a saved user setting; a missing setting falls
            ' back to "0", and Val also turns non-numeric text into 0.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Else
            XtraMessageBox.Show(ml_string(3508, "Mjesta troška nisu definirana."), ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The till list depends on the cost centre just selected, so it is loaded after cboMT; the
        ' selected value is concatenated straight into the SQL text.
        If PostojiKasa(cboMT.SelectedValue) Then
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
        Else
            XtraMessageBox.Show(ml_string(3510, "Za odabrano mjesto troška ne postoje definirana naplatna mjesta - brivovik."), ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        rbLayer1.Checked = True
        ' Selects the third entry of the key-count list, whose text becomes iMax on save.
        cboBrzeTipke.SelectedIndex = 2
        PrikaziOdjele()
        ' mButton(i) holds RadioButton(i+1), giving 135 entries at indices 0 to 134, all assigned
        ' before Postavi(1) is called.
        mButton(0) = RadioButton1
        mButton(1) = RadioButton2
        mButton(2) = RadioButton3
        mButton(3) = RadioButton4
        mButton(4) = RadioButton5
        mButton(5) = RadioButton6
        mButton(6) = RadioButton7
        mButton(7) = RadioButton8
        mButton(8) = RadioButton9
        mButton(9) = RadioButton10
        mButton(10) = RadioButton11
        mButton(11) = RadioButton12
        mButton(12) = RadioButton13
        mButton(13) = RadioButton14
        mButton(14) = RadioButton15
        mButton(15) = RadioButton16
        mButton(16) = RadioButton17
        mButton(17) = RadioButton18
        mButton(18) = RadioButton19
        mButton(19) = RadioButton20
        mButton(20) = RadioButton21
        mButton(21) = RadioButton22
        mButton(22) = RadioButton23
        mButton(23) = RadioButton24
        mButton(24) = RadioButton25
        mButton(25) = RadioButton26
        mButton(26) = RadioButton27
        mButton(27) = RadioButton28
        mButton(28) = RadioButton29
        mButton(29) = RadioButton30
        mButton(30) = RadioButton31
        mButton(31) = RadioButton32
        mButton(32) = RadioButton33
        mButton(33) = RadioButton34
        mButton(34) = RadioButton35
        mButton(35) = RadioButton36
        mButton(36) = RadioButton37
        mButton(37) = RadioButton38
        mButton(38) = RadioButton39
        mButton(39) = RadioButton40
        mButton(40) = RadioButton41
        mButton(41) = RadioButton42
        mButton(42) = RadioButton43
        mButton(43) = RadioButton44
        mButton(44) = RadioButton45
        mButton(45) = RadioButton46
        mButton(46) = RadioButton47
        mButton(47) = RadioButton48
        mButton(48) = RadioButton49
        mButton(49) = RadioButton50
        mButton(50) = RadioButton51
        mButton(51) = RadioButton52
        mButton(52) = RadioButton53
        mButton(53) = RadioButton54
        mButton(54) = RadioButton55
        mButton(55) = RadioButton56
        mButton(56) = RadioButton57
        mButton(57) = RadioButton58
        mButton(58) = RadioButton59
        mButton(59) = RadioButton60
        mButton(60) = RadioButton61
        mButton(61) = RadioButton62
        mButton(62) = RadioButton63
        mButton(63) = RadioButton64
        mButton(64) = RadioButton65
        mButton(65) = RadioButton66
        mButton(66) = RadioButton67
        mButton(67) = RadioButton68
        mButton(68) = RadioButton69
        mButton(69) = RadioButton70
        mButton(70) = RadioButton71
        mButton(71) = RadioButton72
        mButton(72) = RadioButton73
        mButton(73) = RadioButton74
        mButton(74) = RadioButton75
        mButton(75) = RadioButton76
        mButton(76) = RadioButton77
        mButton(77) = RadioButton78
        mButton(78) = RadioButton79
        mButton(79) = RadioButton80
        mButton(80) = RadioButton81
        mButton(81) = RadioButton82
        mButton(82) = RadioButton83
        mButton(83) = RadioButton84
        mButton(84) = RadioButton85
        mButton(85) = RadioButton86
        mButton(86) = RadioButton87
        mButton(87) = RadioButton88
        mButton(88) = RadioButton89
        mButton(89) = RadioButton90
        mButton(90) = RadioButton91
        mButton(91) = RadioButton92
        mButton(92) = RadioButton93
        mButton(93) = RadioButton94
        mButton(94) = RadioButton95
        mButton(95) = RadioButton96
        mButton(96) = RadioButton97
        mButton(97) = RadioButton98
        mButton(98) = RadioButton99
        mButton(99) = RadioButton100
        mButton(100) = RadioButton101
        mButton(101) = RadioButton102
        mButton(102) = RadioButton103
        mButton(103) = RadioButton104
        mButton(104) = RadioButton105
        mButton(105) = RadioButton106
        mButton(106) = RadioButton107
        mButton(107) = RadioButton108
        mButton(108) = RadioButton109
        mButton(109) = RadioButton110
        mButton(110) = RadioButton111
        mButton(111) = RadioButton112
        mButton(112) = RadioButton113
        mButton(113) = RadioButton114
        mButton(114) = RadioButton115
        mButton(115) = RadioButton116
        mButton(116) = RadioButton117
        mButton(117) = RadioButton118
        mButton(118) = RadioButton119
        mButton(119) = RadioButton120
        mButton(120) = RadioButton121
        mButton(121) = RadioButton122
        mButton(122) = RadioButton123
        mButton(123) = RadioButton124
        mButton(124) = RadioButton125
        mButton(125) = RadioButton126
        mButton(126) = RadioButton127
        mButton(127) = RadioButton128
        mButton(128) = RadioButton129
        mButton(129) = RadioButton130
        mButton(130) = RadioButton131
        mButton(131) = RadioButton132
        mButton(132) = RadioButton133
        mButton(133) = RadioButton134
        mButton(134) = RadioButton135
        Postavi(1)
        rbLayer1.Focus()
    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces all small keys of the chosen cost centre and till with an automatically built
    ''' layout. The guards run in order: main database only, permission 45, a non-empty grid, then
    ''' user confirmation. Any one of them exits before the database is touched.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If OvaBaza.IsGlavna = False Then Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Exit Sub

        If DozvolaOK(45, gUserID, True) = False Then Exit Sub

        If dgv.RowCount = 0 Then Exit Sub

        If XtraMessageBox.Show(ml_string(3511, "AUTOMATSKIM KREIRANJEM BRZIH TIPKI SVE DOSADAŠNJE TIPKE ĆE SE OBRISATI!") & vbNewLine & vbNewLine & _
            ml_string(3512, "ŽELITE LI NASTAVITI?"), ml_string(3513, "AUTO KREIRANJE BRZIH TIPKI"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim myCmd As SqlCommand = New SqlCommand("", myConnection)
        Dim myTran As SqlTransaction = Nothing
        Dim sSql As String = ""
        Dim p_Artikli As DataTable = Nothing
        Try

            Dim sOdabraniOdjeli As String = ""

            Dim iColor As Integer = 0
            Dim iLayer As Integer = 1
            Dim iMax As Integer = Convert.ToInt32(cboBrzeTipke.Text)
            Dim iPozicija As Integer = 0
            ' Builds a comma-separated list of ticked department IDs. For example, ticking 3 and 7
            ' gives ",3,7", and Mid(...,2) then drops the leading comma to leave "3,7" for the IN
            ' clause.
            For iRow As Integer = 0 To dgv.Rows.Count - 1
                If dgv.Rows(iRow).Cells("Odabir").Value = True Then
                    sOdabraniOdjeli = sOdabraniOdjeli & "," & dgv.Rows(iRow).Cells("ID").Value
                End If
            Next
            sOdabraniOdjeli = Mid(sOdabraniOdjeli, 2)

            'dohvat artikala
            If rbArtikliSvi.Checked Then
                ' TOP iMax*4 caps the result at four full layers; with iMax 20, at most 80
                ' articles are fetched. Ordering by department, then name, keeps each department's
                ' keys together.
                p_Artikli = SelectResult(" Select TOP " & iMax * 4 & " ID,Odjel,NazivKasa,Naziv from Artikli where Vrsta in (0,4,9,96) and Odjel in (" & sOdabraniOdjeli & ") and Aktivan=1 order by Odjel,Naziv", Nothing, True)
            ElseIf rbArtikliSamoIzCjenika.Checked Then
                If chkMPC0.Checked Then
                    ' Each price list is capped at iMax*4 separately, then UNION ALL plus GROUP BY
                    ' merges them so an article in both lists appears once. The merged set can
                    ' hold up to twice iMax*4 rows, which the layout loop trims.
                    p_Artikli = SelectResult(" Select x.ID,x.Odjel,x.NazivKasa,x.Naziv" & _
                                             " FROM (Select * from (Select TOP " & iMax * 4 & " Artikli.ID,Artikli.Odjel,Artikli.NazivKasa,Artikli.Naziv from Artikli " & _
                                             " inner join Cjenik on Artikli.ID=Cjenik.IDArtikla " & _
                                             " where Artikli.Vrsta in (0,4,9,96) and Artikli.Odjel in (" & sOdabraniOdjeli & ") and Artikli.Aktivan=1" & _
                                             " and Cjenik.MT = " & cboMT.SelectedValue & " and Cjenik.Kasa = " & cboKasa.SelectedValue & _
                                             " order by Artikli.Odjel,Artikli.Naziv)a" & _
                                             " UNION ALL" & _
                                             " Select * from (Select TOP " & iMax * 4 & " Artikli.ID,Artikli.Odjel,Artikli.NazivKasa,Artikli.Naziv from Artikli " & _
                                             " inner join CjenikPriprema on Artikli.ID=CjenikPriprema.IDArtikla " & _
                                             " where Artikli.Vrsta in (0,4,9,96) and Artikli.Odjel in (" & sOdabraniOdjeli & ") and Artikli.Aktivan=1" & _
                                             " and CjenikPriprema.MT = " & cboMT.SelectedValue & " and CjenikPriprema.Kasa = " & cboKasa.SelectedValue & _
                                             " order by Artikli.Odjel,Artikli.Naziv)b)x" & _
                                             " group by x.ID,x.Odjel,x.NazivKasa,x.Naziv" & _
                                             " order by x.Odjel,x.Naziv", Nothing, True)
                Else
                    ' Same query as above, with MPC1 <> 0 applied to both price lists, so
                    ' zero-priced entries are skipped.
                    p_Artikli = SelectResult(" Select x.ID,x.Odjel,x.NazivKasa,x.Naziv" & _
                                             " FROM (Select * from (Select TOP " & iMax * 4 & " Artikli.ID,Artikli.Odjel,Artikli.NazivKasa,Artikli.Naziv from Artikli " & _
                                             " inner join Cjenik on Artikli.ID=Cjenik.IDArtikla " & _
                                             " where Artikli.Vrsta in (0,4,9,96) and Artikli.Odjel in (" & sOdabraniOdjeli & ") and Artikli.Aktivan=1" & _
                                             " and Cjenik.MT = " & cboMT.SelectedValue & " and Cjenik.Kasa = " & cboKasa.SelectedValue & " and Cjenik.MPC1 <> 0" & _
                                             " order by Artikli.Odjel,Artikli.Naziv)a" & _
                                             " UNION ALL" & _
                                             " Select * from (Select TOP " & iMax * 4 & " Artikli.ID,Artikli.Odjel,Artikli.NazivKasa,Artikli.Naziv from Artikli " & _
                                             " inner join CjenikPriprema on Artikli.ID=CjenikPriprema.IDArtikla " & _
                                             " where Artikli.Vrsta in (0,4,9,96) and Artikli.Odjel in (" & sOdabraniOdjeli & ") and Artikli.Aktivan=1" & _
                                             " and CjenikPriprema.MT = " & cboMT.SelectedValue & " and CjenikPriprema.Kasa = " & cboKasa.SelectedValue & " and CjenikPriprema.MPC1 <> 0" & _
                                             " order by Artikli.Odjel,Artikli.Naziv)b)x" & _
                                             " group by x.ID,x.Odjel,x.NazivKasa,x.Naziv" & _
                                             " order by x.Odjel,x.Naziv", Nothing, True)
                End If
            End If

            ' Nothing has been deleted yet, so leaving here keeps this till's existing small
            ' buttons.
            If p_Artikli.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(3514, "NEMA PODATAKA ZA KREIRANJE BRZIH TIPKI"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The transaction is opened only once the article list is known to be non-empty. The
            ' command is enlisted in it because a SqlCommand cannot run on a connection that has a
            ' pending local transaction unless its Transaction is set.
            myTran = myConnection.BeginTransaction()
            myCmd.Transaction = myTran

            ' Clears only the small keys (Mali=1) of this cost centre and till, keeping other
            ' tills and other key sets.
            sSql = "DELETE from Favoriti where MT=@MT and Kasa=@Kasa and Mali=1"
            myCmd.CommandText = sSql
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            myCmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
            myCmd.ExecuteNonQuery()

            'populacija rasporeda
            For iRowA As Integer = 0 To p_Artikli.Rows.Count - 1

                ' Looks up the article's department in the grid to take its colour. If no row
                ' matches, iColor keeps the previous article's value, or 0 for the first article.
                For iRow As Integer = 0 To dgv.Rows.Count - 1

                    If p_Artikli.Rows(iRowA)("Odjel") = dgv.Rows(iRow).Cells("ID").Value Then
                        iColor = dgv.Rows(iRow).Cells("Boja").Style.BackColor.ToArgb
                        Exit For
                    End If

                Next


                ' Layer and zero-based position come from the row index. With iMax 20: row 0 is
                ' layer 1 position 0, row 19 is layer 1 position 19, row 25 is layer 2 position 5,
                ' and row 45 is layer 3 position 5.
                If iRowA + 1 <= iMax Then
                    iLayer = 1
                    iPozicija = iRowA
                End If

                ' The bound iRowA <= iMax*2 also matches row iMax*2, giving layer 2 position iMax,
                ' but the next block then overwrites it with layer 3 position 0. These blocks must
                ' stay in this order.
                If iRowA + 1 > iMax And iRowA <= iMax * 2 Then
                    iLayer = 2
                    iPozicija = iRowA - iMax
                End If

                If iRowA + 1 > iMax * 2 And iRowA <= iMax * 3 Then
                    iLayer = 3
                    iPozicija = iRowA - iMax * 2
                End If

                ' Row iMax*4 also passes this test and gets layer 4 position iMax, but the Exit
                ' For guard that follows stops the loop before that row is inserted, so at most
                ' iMax*4 keys are written.
                If iRowA + 1 > iMax * 3 And iRowA <= iMax * 4 Then
                    iLayer = 4
                    iPozicija = iRowA - iMax * 3
                End If

                'ne dodaju se artikli koji se ne uklapaju u tih max x4 brzih tipki po layerima
                If iRowA + 1 > iMax * 4 Then Exit For

                ' Parameters are cleared and re-added for each insert because the same command
                ' object also ran the delete.
                sSql = "INSERT INTO Favoriti (MT,Kasa,Mali,Layer,Pozicija,IDArtikla,Boja,Tekst) VALUES (@MT,@Kasa,1,@Layer,@Pozicija,@IDArtikla,@Boja,@Tekst)"
                myCmd.CommandText = sSql
                myCmd.Parameters.Clear()
                myCmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
                myCmd.Parameters.AddWithValue("@Kasa", cboKasa.SelectedValue)
                myCmd.Parameters.AddWithValue("@Layer", iLayer)
                myCmd.Parameters.AddWithValue("@Pozicija", iPozicija)
                myCmd.Parameters.AddWithValue("@IDArtikla", p_Artikli.Rows(iRowA)("ID"))
                myCmd.Parameters.AddWithValue("@Boja", iColor)
                ' The key text is NazivKasa when it has any characters, otherwise Naziv.
                myCmd.Parameters.AddWithValue("@Tekst", IIf(Len(CStr(p_Artikli.Rows(iRowA)("NazivKasa"))) = 0, CStr(p_Artikli.Rows(iRowA)("Naziv")), CStr(p_Artikli.Rows(iRowA)("NazivKasa"))))
                myCmd.ExecuteNonQuery()

            Next

            ' Setting myTran to Nothing after Commit keeps the Catch from attempting a rollback if
            ' Postavi or the success message throws.
            myTran.Commit()
            myTran = Nothing

            Postavi(1)
            Poruka(ml_string(3515, "BRZE TIPKE USPJEŠNO KREIRANE !"))

        Catch ex As Exception
            ' Rolls back only a transaction that is still open, since a committed or rolled-back
            ' SqlTransaction has no Connection. An error before BeginTransaction leaves myTran as
            ' Nothing, and by then no row has been changed.
            If myTran IsNot Nothing AndAlso myTran.Connection IsNot Nothing Then myTran.Rollback()
            XtraMessageBox.Show(ml_string(3516, "GREŠKA!") & vbNewLine & vbNewLine & ex.Message, ml_string(3513, "AUTO KREIRANJE BRZIH TIPKI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


End Class
