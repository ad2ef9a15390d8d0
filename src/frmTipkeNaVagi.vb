' Lets the user pick an active location and one of its scales, draws that scale's keyboard as a
' grid of buttons and maps articles to keys, stored as rows in VagaTipke. Load fills cboMT. Its
' change handler fills cboVaga. The scale's change handler sets the key count and calls
' btnPrikazi_Click, which rebuilds the buttons held in MyControlArray. A key click writes the
' mapping and redraws the grid. The print button sends the key labels to a report, and the send
' button writes them to a DAT file that the external DIGIWTCP tool transfers to the scale's IP
' address.
Imports System.Data.SqlClient
Imports System.IO
Imports OpenNETCF.Desktop.Communication
Imports System.Threading.Thread

Public Class frmTipkeNaVagi
    ''' <summary>
    ''' Holds the dynamically created key buttons, built in New with this form. Handlers address
    ''' buttons by position 0..Count-1, so the grid must be emptied before it is rebuilt.
    ''' </summary>
    Dim MyControlArray As clsArray

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmTipkeNaVagi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the location saved under Bratenex/OM/DefMT; "0" is used when nothing is saved.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Calls the handler directly so the scale list is loaded for the preselected location,
        ' whether or not setting SelectedValue raised the change event.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' When SelectedValue cannot be converted by CLng, for example while DataSource is
            ' bound before ValueMember is set, the exception is swallowed and cboVaga keeps its
            ' previous list.
            cboVaga.DataSource = SelectResult("Select ID,Naziv from VagaPostavke where MT=" & CLng(cboMT.SelectedValue) & " and Aktivno = 1 order by ID", Nothing, True)
            cboVaga.DisplayMember = "Naziv"
            cboVaga.ValueMember = "ID"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboVaga_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVaga.SelectedIndexChanged

    End Sub

    Private Sub cboVaga_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVaga.SelectedValueChanged
        Try
            Dim sTipke As DataTable = SelectResult("Select BrojTipki from VagaPostavke where ID=" & CLng(cboVaga.SelectedValue), Nothing, True)
            ' The stored BrojTipki code 0..4 maps to 32, 56, 80, 96 or 120 keys. Any other code
            ' leaves nudBrojTipki unchanged.
            If sTipke.Rows(0).Item("BrojTipki") = 0 Then
                nudBrojTipki.Value = 32
            ElseIf sTipke.Rows(0).Item("BrojTipki") = 1 Then
                nudBrojTipki.Value = 56
            ElseIf sTipke.Rows(0).Item("BrojTipki") = 2 Then
                nudBrojTipki.Value = 80
            ElseIf sTipke.Rows(0).Item("BrojTipki") = 3 Then
                nudBrojTipki.Value = 96
            ElseIf sTipke.Rows(0).Item("BrojTipki") = 4 Then
                nudBrojTipki.Value = 120
            End If
            btnPrikazi_Click(sender, e) 'učitaj tipke
        Catch ex As Exception
            ' Reached when the lookup or the redraw throws, for example when the scale has no
            ' VagaTipke row so Rows(0) fails. Remove is called once per button currently held,
            ' leaving the grid cleared.
            For Y As Integer = 1 To Me.MyControlArray.Count
                Me.MyControlArray.Remove()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Lays the keys out in columns of 8, with iRed as row 1..8 and Broj1 as column from 0. Each
    ''' button is 65x100 at x = 65*Broj1+60, y = 100*iRed. The key number is I + iBroj -
    ''' (Broj1-1)*16. For 56 keys (iBroj 33), column 0 gets keys 49..56, column 1 gets 41..48, and
    ''' the last column (Broj1 6, I 48..55) gets 1..8. Each column therefore numbers 8 consecutive
    ''' keys, with the highest keys on the left.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim strSQL, strNaziv As String
            strSQL = ""
            Dim iBroj, Y, Broj1, iRed As Integer
            iRed = 1
            Broj1 = 0
            strNaziv = ""
            Try
                ' Errors while removing old buttons are ignored so that the grid is still rebuilt.
                For Y = 1 To Me.MyControlArray.Count
                    Me.MyControlArray.Remove()
                Next
            Catch ex As Exception

            End Try
            ' iBroj is always the key count minus 23, e.g. 120 gives 97, so the formula below
            ' covers keys 1..N. An unlisted count leaves iBroj at 0.
            If nudBrojTipki.Value = 56 Then
                iBroj = 33
            ElseIf nudBrojTipki.Value = 32 Then
                iBroj = 9
            ElseIf nudBrojTipki.Value = 80 Then
                iBroj = 57
            ElseIf nudBrojTipki.Value = 96 Then
                iBroj = 73
            ElseIf nudBrojTipki.Value = 120 Then
                iBroj = 97
            End If
            Dim myFont As Font = New Font("Arial Narrow", 10, FontStyle.Bold)

            ' The inner join returns only keys whose article still exists in Artikli, so a key
            ' pointing at a missing article is drawn blank.
            Dim trSpojeni As DataTable = SelectResult("SELECT VagaTipke.ID,VagaTipke.MT,VagaTipke.Funkcija,VagaTipke.Tipka,VagaTipke.IDArtikla,Artikli.Naziv from VagaTipke " _
            & "INNER JOIN Artikli on VagaTipke.IDArtikla=Artikli.ID where VagaTipke.ID=" & CLng(cboVaga.SelectedValue) & " and VagaTipke.MT=" & CLng(cboMT.SelectedValue) & "order by VagaTipke.Tipka", Nothing, True)

            For I = 0 To nudBrojTipki.Value - 1
                For J = 0 To trSpojeni.Rows.Count() - 1
                    If I + iBroj - (Broj1 - 1) * 16 = trSpojeni.Rows(J).Item("Tipka") Then 'treba zabiljeziti indeks broja minus (makro tipka broja minus 1 * 16)bitne veze zapisi (indeks ide od 0 do kollekcija -1)
                        strNaziv = trSpojeni.Rows(J).Item("Naziv")
                        Me.MyControlArray.AddNewButton(65 * Broj1 + 60, 100 * iRed, 65, 100, strNaziv, I + iBroj - (Broj1 - 1) * 16) '16 je razmak između makro tipki
                        AddHandler Me.MyControlArray(I).Click, AddressOf Tipka_Klik
                        AddHandler Me.MyControlArray(I).MouseMove, AddressOf Tipka_MouseMove
                        AddHandler Me.MyControlArray(I).MouseLeave, AddressOf Tipka_MouseLeave
                        AddHandler Me.MyControlArray(I).MouseDown, AddressOf Tipka_Klik
                        GoTo Tipka_postoji
                    End If
                Next
                Me.MyControlArray.AddNewButton(65 * Broj1 + 60, 100 * iRed, 65, 100, "", I + iBroj - (Broj1 - 1) * 16) '16 je razmak između makro tipki
                AddHandler Me.MyControlArray(I).Click, AddressOf Tipka_Klik
                AddHandler Me.MyControlArray(I).MouseMove, AddressOf Tipka_MouseMove
                AddHandler Me.MyControlArray(I).MouseLeave, AddressOf Tipka_MouseLeave
                AddHandler Me.MyControlArray(I).MouseDown, AddressOf Tipka_Klik
Tipka_postoji:
                Me.MyControlArray(I).Font = myFont
                Me.MyControlArray(I).ForeColor = System.Drawing.Color.MidnightBlue
                Me.MyControlArray(I).BackColor = Color.WhiteSmoke
                Me.MyControlArray(I).UseVisualStyleBackColor = True
                Me.MyControlArray(I).Cursor = Cursors.Hand
                ' After the eighth row, the layout wraps to row 1 of the next column.
                iRed = iRed + 1
                If iRed > 8 Then
                    iRed = 1
                    Broj1 = Broj1 + 1
                End If
                strNaziv = ""
            Next
            trSpojeni = Nothing
        Catch myEx As Exception
            Poruka(myEx.Message)
            Application.DoEvents()
        End Try
    End Sub

    Private Sub Tipka_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The key number shown is the button's Tag, which Tipka_Klik also uses as the Tipka value
        ' in VagaTipke.
        lblTipkaBroj.Text = "Tipka broj: " & CLng(CType(sender, Button).Tag) & "      Naziv artikla: " & CType(sender, Button).Text
    End Sub

    Private Sub Tipka_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        lblTipkaBroj.Text = "Tipka broj: ?     Naziv artikla: ?"
    End Sub

    Private Sub Tipka_Klik(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Key assignments can only be changed on the main database. Elsewhere, a message is shown
        ' and nothing is written.
        If OvaBaza.IsGlavna = False Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        Dim strSQL As String = ""
        Dim cmdtemp As New SqlCommand("", myConnection)
        Dim iBroj As Integer = 0
        Dim lPLU As Long = 0
        Dim Rs As DataTable = Nothing
        iBroj = CLng(CType(sender, Button).Tag)
        ' A right mouse button deletes the key's article assignment (Funkcija 0) and redraws the
        ' grid.
        If Control.MouseButtons = MouseButtons.Right Then
            strSQL = " DELETE FROM VagaTipke " _
                           & " WHERE ID=" & CLng(cboVaga.SelectedValue) & " and MT=" & CLng(cboMT.SelectedValue) & " and Funkcija=0 and Tipka=" & iBroj
            cmdtemp.CommandText = strSQL
            cmdtemp.ExecuteNonQuery()
            btnPrikazi_Click(sender, e)
        Else
            ' Presets the search dialog's fields before FindPLU returns the chosen article ID. A
            ' result of 0 writes nothing and only redraws.
            frmFindPLU.nud0.Value = 9
            frmFindPLU.nud1.Value = 999
            frmFindPLU.nud2.Value = 999
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999
            lPLU = frmFindPLU.FindPLU(9, 999, 999, 0, 999, 999, 999, cboMT.SelectedValue, True, 999, Nothing)
            Rs = SelectResult("Select * from VagaTipke where ID=" & CLng(cboVaga.SelectedValue) & " and MT=" & CLng(cboMT.SelectedValue) & " and Tipka=" & iBroj, Nothing, True)

            ' Inserts a row when the key has none, otherwise updates the existing row's article.
            ' Either way, the grid is then rebuilt from the database.
            If Rs.Rows.Count() = 0 And lPLU <> 0 Then
                strSQL = "INSERT INTO VagaTipke (ID,MT,Funkcija,Tipka,IDArtikla) Values (" & CLng(cboVaga.SelectedValue) & "," & CLng(cboMT.SelectedValue) & ",0," & iBroj & "," & lPLU & ")"
                cmdtemp.CommandText = strSQL
                cmdtemp.ExecuteNonQuery()
            ElseIf Rs.Rows.Count() > 0 And lPLU <> 0 Then
                strSQL = " UPDATE VagaTipke SET IDArtikla=" & lPLU & _
                               " WHERE ID=" & CLng(cboVaga.SelectedValue) & " and MT=" & CLng(cboMT.SelectedValue) & " and Funkcija=0 and Tipka=" & iBroj
                cmdtemp.CommandText = strSQL
                cmdtemp.ExecuteNonQuery()

            End If

            btnPrikazi_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' MyControlArray is created only after InitializeComponent, so the form's controls exist
    ''' before any buttons are added.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        Me.MyControlArray = New clsArray(Me)
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' Paired with poruka_radim(True, ...) after the report is shown or fails. A failure
            ' here is ignored so the report is still attempted.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Dim dtTipke As DataTable = New DataTable("Tipke")
        Dim dcNaziv As DataColumn = New DataColumn("Naziv", GetType(System.String))
        Dim drItem As DataRow
        dtTipke.Columns.Add(dcNaziv)

        ' One row per button, taken in creation order, i.e. column by column as laid out by
        ' btnPrikazi_Click. Blank keys give empty names.
        For I = 0 To MyControlArray.Count - 1
            drItem = dtTipke.NewRow()
            drItem("Naziv") = MyControlArray(I).Text
            dtTipke.Rows.Add(drItem)
        Next


        Try
            Dim myReport As rptTastaturaDigi = New rptTastaturaDigi()
            myReport.SetDataSource(dtTipke)
            myReport.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            myReport.SetParameterValue("mMT", MLString.ml_string(736, "MT:"))
            myReport.SetParameterValue("mVaga", MLString.ml_string(2794, "Vaga:"))
            myReport.SetParameterValue("MT", cboMT.Text)
            myReport.SetParameterValue("Vaga", cboVaga.Text)
            frmCR.CrystalReportViewer1.ReportSource = myReport
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch myEx As Exception
            poruka_radim(True, "", "")
        End Try

    End Sub

    Private Sub btnSaljiUVagu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaljiUVagu.Click
        Try
            ' Rs3 supplies the scale's IP address, which forms both the DAT file name
            ' SM<IP>F65.DAT and the DIGIWTCP argument. Only articles flagged IdeNaVagu=1 are sent.
            Dim Rs3 As DataTable = SelectResult("Select IPAdresa from VagaPostavke where MT=" & CLng(cboMT.SelectedValue) & " and ID=" & CLng(cboVaga.SelectedValue), Nothing, True)
            Dim Rs As DataTable = SelectResult("Select VagaTipke.Tipka,Artikli_Dodatno.SifraNaVagi from VagaTipke " _
            & " inner join Artikli_Dodatno on VagaTipke.IDArtikla=Artikli_Dodatno.IDArtikla " _
            & " where VagaTipke.ID=" & CLng(cboVaga.SelectedValue) & " and VagaTipke.MT=" & CLng(cboMT.SelectedValue) & " and Artikli_Dodatno.IdeNaVagu=1 " & " order by VagaTipke.Tipka", Nothing, True)
            If Rs.Rows.Count() = 0 Then
                Poruka(MLString.ml_string(5758, "NEMA POSTAVLJENIH ARTIKALA NA TIPKAMA"))
                Application.DoEvents()
                Exit Sub
            End If

            poruka_radim(False, "", "")
            Application.DoEvents()
            Dim strSQL As String
            ' The old file is deleted first because each record below is appended (StreamWriter
            ' opened with append True). Without the delete, records from earlier sends would stay
            ' in the file.
            If Dir(mSmartOfficeTalvenor & "\Vage\SM" & Rs3.Rows(0).Item("IPAdresa") & "F65.DAT") <> "" Then Kill(mSmartOfficeTalvenor & "\Vage\SM" & Rs3.Rows(0).Item("IPAdresa") & "F65.DAT")
            For I = 0 To Rs.Rows.Count - 1
                Using outputFile As New StreamWriter(mSmartOfficeTalvenor & "\Vage\SM" & Rs3.Rows(0).Item("IPAdresa") & "F65.DAT", True)
                    ' Each record is the key number padded to 8 digits, the function code "002C",
                    ' the scale article code padded to 8 digits, a fixed run of zeros and "00".
                    ' Key 5 with code 123 starts "00000005002C00000123". No line break is written
                    ' between records.
                    Dim TipkaBroj As String = Rs.Rows(I).Item("Tipka").ToString.PadLeft(8, "0")      'tipka
                    Dim TipkaFunkcija As String = "002C"   'poziv artikla po sifri
                    Dim SifraArtikla As String = Rs.Rows(I).Item("SifraNaVagi").ToString.PadLeft(8, "0")      'sifra Artikla
                    Dim PrazniProstor As String = "000000000000000000000000000000000000000000000000000000000000000000" 'naziv artikla
                    strSQL = TipkaBroj & TipkaFunkcija & SifraArtikla & PrazniProstor & "00"
                    outputFile.Write(strSQL)
                End Using
            Next

            ' Runs DIGIWTCP hidden in the Vage folder with "WR 65 <IP>" and blocks until it exits,
            ' so the result file is complete before it is read.
            Dim args = " WR 65 " & Rs3.Rows(0).Item("IPAdresa")
            Dim oSI As New ProcessStartInfo()
            With oSI
                .FileName = "DIGIWTCP"
                .Arguments = args
                .UseShellExecute = True
                .WindowStyle = ProcessWindowStyle.Hidden
                .WorkingDirectory = mSmartOfficeTalvenor & "\Vage"
            End With
            Dim oPR As New Process
            oPR.StartInfo = oSI
            oPR.Start()
            oPR.WaitForExit()
            poruka_radim(True, "", "")
            Application.DoEvents()
            ' Only the first line of the result file is checked. An ending of "-5" reports failure
            ' and an ending of "0" reports success, while any other ending shows no message.
            Using inputfile As New StreamReader(mSmartOfficeTalvenor & "\Vage\result")
                Dim strUlaz As String = inputfile.ReadLine
                If Microsoft.VisualBasic.Strings.Right(strUlaz, 2) = "-5" Then
                    Poruka(MLString.ml_string(5759, "KOMUNIKACIJA SA VAGOM ") & cboVaga.Text & " " & Rs3.Rows(0).Item("IPAdresa") & MLString.ml_string(5760, " NIJE USPJELA"))
                    Application.DoEvents()
                ElseIf Microsoft.VisualBasic.Strings.Right(strUlaz, 1) = "0" Then
                    Poruka(MLString.ml_string(5759, "KOMUNIKACIJA SA VAGOM ") & cboVaga.Text & " " & Rs3.Rows(0).Item("IPAdresa") & MLString.ml_string(5761, " JE USPJELA"))
                    Application.DoEvents()
                End If
            End Using
            ' Pauses the UI thread for 5 seconds after the transfer.
            Sleep(5000)
            Application.DoEvents()
        Catch myEx As Exception
            ' Any error, including a missing result file or no VagaPostavke row, only clears the
            ' busy message without telling the user.
            poruka_radim(True, "", "")
        End Try
    End Sub

End Class
