Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Partial Public Class frmKalkulacijaTrg
    Inherits XtraForm

    ''' <summary>
    ''' Loads the calculation header for MT, year and number and sets the buttons for a closed,
    ''' locked or new document. In receipt/calculation mode the receipt shares the calculation's
    ''' ID, so nudIDPrimke is that ID when such a receipt exists, and 0 otherwise.
    ''' </summary>
    Private Sub PrikaziKalk()
        Try
            Dim DT As DataTable
            DT = SelectResult("Select * from KalkulacijeG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value, Nothing, True)

            If DT.Rows.Count > 0 Then
                cboDobavljac.SelectedValue = DT.Rows(0)("Dobavljac")
                dtpDatum.Value = DT.Rows(0)("Datum")
                dtpVrijediOd.Value = DT.Rows(0)("VrijediOd")
                If Not IsDBNull(DT.Rows(0)("VrijediDo")) Then dtpVrijediDo.Value = DT.Rows(0)("VrijediDo")
                If Not IsDBNull(DT.Rows(0)("DatumZaklj")) Then dtpDatumZaklj.Value = DT.Rows(0)("DatumZaklj")
                nudGodina.Value = DT.Rows(0)("Godina")
                nudIDKalk.Value = DT.Rows(0)("ID")
                txtNapomena.Text = IIf(IsDBNull(DT.Rows(0)("Napomena")), "", DT.Rows(0)("Napomena"))
                If DT.Columns.Contains("IznosRn") AndAlso Not IsDBNull(DT.Rows(0)("IznosRn")) Then nudIznosRacuna.Value = DT.Rows(0)("IznosRn")

                Dim DTPrimka As DataTable = SelectResult("Select ID, VrstaSkladista from PrimkeG where ID=" & nudIDKalk.Value, Nothing, True)
                If DTPrimka.Rows.Count > 0 Then
                    nudIDPrimke.Value = DTPrimka.Rows(0)("ID")
                    chkKonsignacija.Checked = (DTPrimka.Rows(0)("VrstaSkladista") = "K")
                Else
                    nudIDPrimke.Value = 0
                End If

                LockPeriod = PostojiLock(DT.Rows(0)("Datum"), cboMT.SelectedValue)

                If DT.Rows(0)("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                Else
                    btnUpdateGlave.Enabled = True
                    btnSpremi.Enabled = True
                    btnZakljuci.Enabled = True
                    btnBrisi.Enabled = True
                End If

                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBrisi.Enabled = False
                End If
            Else
                nudIDKalk.Value = 0
                nudIDPrimke.Value = 0
                btnUpdateGlave.Enabled = True
                btnSpremi.Enabled = True
                btnZakljuci.Enabled = True
                btnBrisi.Enabled = True

                dtpDatum.Value = Date.Now
                dtpVrijediOd.Value = Date.Now
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                txtNapomena.Clear()
                nudIznosRacuna.Value = 0
            End If

            DT = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the item list and the entry fields for a new calculation. The header ID stays as it
    ''' is; PrikaziKalk sets it.
    ''' </summary>
    Private Sub Prazni()
        If TypeOf dgvKalkulacija.DataSource Is DataTable Then
            dgvKalkulacija.DataSource = CType(dgvKalkulacija.DataSource, DataTable).Clone()
        End If
        nudRB.Value = dgvKalkulacija.RowCount + 1
        nudIDArtikla.Value = 0
        txtEAN.Text = ""
        lblNazivArtikla.Text = ""
        nudKolicina.Value = 0
        txtNapomena.Clear()
        nudIznosRacuna.Value = 0
        txtEAN.Enabled = True
        dgvKalkulacija.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Saves the line in receipt/calculation mode. It is SpremiStavku with two differences: a new
    ''' document takes the next number free for both the calculation and the receipt
    ''' (PrikaziBrojDok2), and after the calculation line is committed the receipt with the same ID
    ''' gets the same line (KreirajPrimku creates its header the first time).
    ''' </summary>
    Private Sub SpremiStavku2()

        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        Dim intKalkVeza As Integer = 9 ' vrijednost kod kalkulacije primke sa dobavljaca.
        Dim tblZaVezu As DataTable = modSmartOffice.SelectResult("Select Vrsta from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)

        Dim dtDrzave As New DataTable
        dtDrzave = modSmartOffice.SelectResult("SELECT IDDRZAVE ,tecaj FROM dbo.KalkulacijeG_Tecaj WHERE id=" & nudIDKalk.Value, Nothing, True)

        If tblZaVezu.Rows.Count > 0 Then
            intKalkVeza = tblZaVezu.Rows(0)("Vrsta")
        End If

        If intKalkVeza <> 1 And nudFakturna.Value = 0 Then
            Poruka(ml_string(4266, "NEDOZVOLJENA VRIJEDNOST !"))
            nudFakturna.Select()
            Exit Sub
        End If

        If dtpVrijediDo.Value < dtpVrijediOd.Value Then
            XtraMessageBox.Show(ml_string(3998, "Datum Aktivna do ne smije biti manji od Aktivna od !"), ml_string(3999, "KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpVrijediDo.Focus()
            Exit Sub
        End If

        Dim sql As String = ""
        Dim insert As New SqlCommand(sql, myConnection)
        Dim tblIDKalkS As DataTable
        tblIDKalkS = New DataTable

        Try

            If nudIDKalk.Value = 0 Then ' ovo je nova kalkulacija, treba upisati zaglavlje i stavku ! 

                nudSpremanje = True
                PrikaziBrojDok2()
                nudSpremanje = False

                Dim intGodina As Integer
                Dim longIDKalkZaglavlje As Long

                intGodina = 1

                longIDKalkZaglavlje = CLng(cboMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(nudGodina.Value, 3, 2).PadLeft(2, "0") & intGodina & nudBroj.Value.ToString.PadLeft(10, "0"))

                sql = "SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, " & _
                    "Dobavljac, VrijediOd, Napomena, Zakljuceno, Storno, UserOrg, DatumOrg, VrijediDo) VALUES (" & _
                                   longIDKalkZaglavlje & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & _
                                     ",'" & Format(dtpDatum.Value, "yyyy-MM-dd") & "'," & _
                                     cboDobavljac.SelectedValue & ",'" & Format(dtpVrijediOd.Value, "yyyy-MM-dd") & "'," & _
                                     "@Napomena,0,0,'" & _
                                     My.User.Name & "','" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & _
                                     Format(dtpVrijediDo.Value, "yyyy-MM-dd") & "'); SET IDENTITY_INSERT KalkulacijeG OFF "

                Dim myTrans As SqlTransaction
                myTrans = myConnection.BeginTransaction()
                insert.Transaction = myTrans
                insert.CommandText = sql
                insert.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                insert.ExecuteNonQuery()

                nudIDKalk.Value = longIDKalkZaglavlje

                sql = "INSERT INTO KalkulacijeS (ID, RB, IDArtikla, ZadnjaCijena, FakturnaCijena, " & _
                    "RbtOsnovni_P, RbtOsnovni_KN, " & _
                    "RbtDodatni1_P, RbtDodatni1_KN, " & _
                    "RbtDodatni2_P, RbtDodatni2_KN, " & _
                    "RbtDodatni3_P, RbtDodatni3_KN, " & _
                    "RbtDodatni4_P, RbtDodatni4_KN, " & _
                    "RbtDodatni5_P, RbtDodatni5_KN, " & _
                    "UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, " & _
                    "Marza_P, Marza_KN, " & _
                    "PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC,EAN,ZavisniTrosak) " & _
                    "VALUES(" & nudIDKalk.Value & "," & _
                        nudRB.Value & "," & _
                        nudIDArtikla.Value & "," & _
                        Replace(nudZ_MPC.Value, ",", ".") & "," & _
                        Replace(nudFakturna.Value, ",", ".") & "," & _
                        Replace(nudRbtPosto.Value, ",", ".") & "," & _
                        Replace(nudRabatOsnovni.Value, ",", ".") & "," & _
                        Replace(nudRbtPostoDod1.Value, ",", ".") & "," & _
                        Replace(nudRabatDodatni1.Value, ",", ".") & "," & _
                        Replace(nudRbtPostoDod2.Value, ",", ".") & "," & _
                        Replace(nudRabatDodatni2.Value, ",", ".") & "," & _
                        Replace(nudRbtPostoDod3.Value, ",", ".") & "," & _
                        Replace(nudRabatDodatni3.Value, ",", ".") & "," & _
                        Replace(nudRbtPostoDod4.Value, ",", ".") & "," & _
                        Replace(nudRabatDodatni4.Value, ",", ".") & "," & _
                        Replace(nudRbtPostoDod5.Value, ",", ".") & "," & _
                        Replace(nudRabatDodatni5.Value, ",", ".") & "," & _
                        Replace(nudRbtUkP.Value, ",", ".") & "," & _
                        Replace(nudRbtUk.Value, ",", ".") & "," & _
                        IIf(chkRbtZbroj.Checked, 1, 0) & "," & _
                        Replace(nudNC.Value, ",", ".") & "," & _
                        Replace(nudMarzaPosto.Value, ",", ".") & "," & _
                        Replace(nudMarza.Value, ",", ".") & "," & _
                        nudPDVID.Value & ", " & _
                        Replace(nudPDVPosto.Value, ",", ".") & "," & _
                        Replace(nudPorez.Value, ",", ".") & "," & _
                        Replace(nudAmbalaza.Value, ",", ".") & "," & _
                        Replace(nudMPC.Value, ",", ".") & "," & _
                        "@EAN," & _
                        Replace(nudTrosak.Value, ",", ".") & ")"
                insert.CommandText = sql
                insert.Parameters.AddWithValue("@EAN", txtEAN.Text)
                insert.ExecuteNonQuery()

                If mAzurirajMaticneDrugeDrzave And dtDrzave.Rows.Count > 0 Then
                    For I As Integer = 0 To dtDrzave.Rows.Count - 1
                        sql = "INSERT into KalkulacijeS_Drzave (ID,RB,IDARTIKLA,IDDRZAVE,MPC) " _
                              & "values (" & nudIDKalk.Value & "," _
                               & nudRB.Value & "," _
                               & nudIDArtikla.Value & "," _
                               & dtDrzave.Rows(I)("IDDrzave") & "," _
                               & Replace(nudMPC.Value / dtDrzave.Rows(I)("tecaj"), ",", ".") & ")"
                        insert.CommandText = sql
                        insert.ExecuteNonQuery()
                    Next
                End If

            Else ' ovo je promjena vrijednosti stavki, govert stari insert.

                tblIDKalkS = modSmartOffice.SelectResult("Select * from KalkulacijeS where ID=" & nudIDKalk.Value & " and RB=" & nudRB.Value, Nothing, True)

                If tblIDKalkS.Rows.Count = 0 Then
                    sql = "INSERT INTO KalkulacijeS (ID, RB, IDArtikla, ZadnjaCijena, FakturnaCijena, " & _
                                                    "RbtOsnovni_P, RbtOsnovni_KN, " & _
                                                    "RbtDodatni1_P, RbtDodatni1_KN, " & _
                                                    "RbtDodatni2_P, RbtDodatni2_KN, " & _
                                                    "RbtDodatni3_P, RbtDodatni3_KN, " & _
                                                    "RbtDodatni4_P, RbtDodatni4_KN, " & _
                                                    "RbtDodatni5_P, RbtDodatni5_KN, " & _
                                                    "UkupniRabat_P, UkupniRabat_KN, RbtZbroj, NC, " & _
                                                    "Marza_P, Marza_KN, " & _
                                                    "PDV_ID, PDV_P, PDV_KN, Ambalaza, MPC, EAN,ZavisniTrosak) " & _
                                                    "VALUES(" & nudIDKalk.Value & "," & _
                                                    nudRB.Value & "," & _
                                                    nudIDArtikla.Value & "," & _
                                                    Replace(nudZ_MPC.Value, ",", ".") & "," & _
                                                    Replace(nudFakturna.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPosto.Value, ",", ".") & "," & _
                                                    Replace(nudRabatOsnovni.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPostoDod1.Value, ",", ".") & "," & _
                                                    Replace(nudRabatDodatni1.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPostoDod2.Value, ",", ".") & "," & _
                                                    Replace(nudRabatDodatni2.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPostoDod3.Value, ",", ".") & "," & _
                                                    Replace(nudRabatDodatni3.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPostoDod4.Value, ",", ".") & "," & _
                                                    Replace(nudRabatDodatni4.Value, ",", ".") & "," & _
                                                    Replace(nudRbtPostoDod5.Value, ",", ".") & "," & _
                                                    Replace(nudRabatDodatni5.Value, ",", ".") & "," & _
                                                    Replace(nudRbtUkP.Value, ",", ".") & "," & _
                                                    Replace(nudRbtUk.Value, ",", ".") & "," & _
                                                    IIf(chkRbtZbroj.Checked, 1, 0) & "," & _
                                                    Replace(nudNC.Value, ",", ".") & "," & _
                                                    Replace(nudMarzaPosto.Value, ",", ".") & "," & _
                                                    Replace(nudMarza.Value, ",", ".") & "," & _
                                                    nudPDVID.Value & ", " & _
                                                    Replace(nudPDVPosto.Value, ",", ".") & "," & _
                                                    Replace(nudPorez.Value, ",", ".") & "," & _
                                                    Replace(nudAmbalaza.Value, ",", ".") & "," & _
                                                    Replace(nudMPC.Value, ",", ".") & ",@EAN," & _
                                                    Replace(nudTrosak.Value, ",", ".") & ")"

                    Debug.Print(sql)

                Else
                    sql = "UPDATE KalkulacijeS " & _
                        "SET IDArtikla = " & nudIDArtikla.Value & ", " & _
                        "ZadnjaCijena = " & Replace(nudZ_MPC.Value, ",", ".") & ", " & _
                        "FakturnaCijena = " & Replace(nudFakturna.Value, ",", ".") & ", " & _
                        "RbtOsnovni_P = " & Replace(nudRbtPosto.Value, ",", ".") & ", " & _
                        "RbtOsnovni_KN = " & Replace(nudRabatOsnovni.Value, ",", ".") & ", " & _
                        "RbtDodatni1_P = " & Replace(nudRbtPostoDod1.Value, ",", ".") & ", " & _
                        "RbtDodatni1_KN = " & Replace(nudRabatDodatni1.Value, ",", ".") & ", " & _
                        "RbtDodatni2_P = " & Replace(nudRbtPostoDod2.Value, ",", ".") & ", " & _
                        "RbtDodatni2_KN = " & Replace(nudRabatDodatni2.Value, ",", ".") & ", " & _
                        "RbtDodatni3_P = " & Replace(nudRbtPostoDod3.Value, ",", ".") & ", " & _
                        "RbtDodatni3_KN = " & Replace(nudRabatDodatni3.Value, ",", ".") & ", " & _
                        "RbtDodatni4_P = " & Replace(nudRbtPostoDod4.Value, ",", ".") & ", " & _
                        "RbtDodatni4_KN = " & Replace(nudRabatDodatni4.Value, ",", ".") & ", " & _
                        "RbtDodatni5_P = " & Replace(nudRbtPostoDod5.Value, ",", ".") & ", " & _
                        "RbtDodatni5_KN = " & Replace(nudRabatDodatni5.Value, ",", ".") & ", " & _
                        "UkupniRabat_P = " & Replace(nudRbtUkP.Value, ",", ".") & ", " & _
                        "UkupniRabat_KN = " & Replace(nudRbtUk.Value, ",", ".") & ", " & _
                        "RbtZbroj = " & IIf(chkRbtZbroj.Checked, 1, 0) & ", " & _
                        "NC = " & Replace(nudNC.Value, ",", ".") & ", " & _
                        "Marza_P = " & Replace(nudMarzaPosto.Value, ",", ".") & ", " & _
                        "Marza_KN = " & Replace(nudMarza.Value, ",", ".") & ", " & _
                        "PDV_ID = " & nudPDVID.Value & ", " & _
                        "PDV_P = " & Replace(nudPDVPosto.Value, ",", ".") & ", " & _
                        "PDV_KN = " & Replace(nudPorez.Value, ",", ".") & ", " & _
                        "Ambalaza = " & Replace(nudAmbalaza.Value, ",", ".") & ", " & _
                        "MPC = " & Replace(nudMPC.Value, ",", ".") & ", " & _
                           "EAN = @EAN, " & _
                                "ZavisniTrosak=" & Replace(nudTrosak.Value, ",", ".") & _
                        " WHERE (ID = " & nudIDKalk.Value & ") AND (RB = " & nudRB.Value & ")"
                End If
                Dim myTrans As SqlTransaction
                myTrans = myConnection.BeginTransaction()
                insert.Transaction = myTrans
                insert.CommandText = sql
                insert.Parameters.AddWithValue("@EAN", txtEAN.Text)
                insert.ExecuteNonQuery()

                If mAzurirajMaticneDrugeDrzave And dtDrzave.Rows.Count > 0 Then
                    sql = "delete from KalkulacijeS_Drzave where id=" & nudIDKalk.Value & " and rb = " & nudRB.Value
                    insert.CommandText = sql
                    insert.ExecuteNonQuery()
                    For I As Integer = 0 To dtDrzave.Rows.Count - 1
                        sql = "INSERT into KalkulacijeS_Drzave (ID,RB,IDARTIKLA,IDDRZAVE,MPC) values (" & nudIDKalk.Value & "," _
                                                         & nudRB.Value & "," & nudIDArtikla.Value & "," & dtDrzave.Rows(I)("IDDrzave") & "," & Replace(nudMPC.Value / dtDrzave.Rows(I)("tecaj"), ",", ".") & ")"
                        insert.CommandText = sql
                        insert.ExecuteNonQuery()
                    Next
                End If
            End If

            insert.Transaction.Commit()

            KreirajPrimku(CLng(nudIDKalk.Value))

            If OvaBaza.ImaUdaljeneKonekcije Then
                If DictPostavkeRadaMT(CLng(cboMT.SelectedValue)).MT_PRIMKAKALKULACIJA Then
                    PrikaziStavke2()
                Else
                    PrikaziStavke()
                End If

            Else
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    PrikaziStavke2()
                Else
                    PrikaziStavke()
                End If
            End If

            NovaStavka()
            txtEAN.Select()

        Catch ex As Exception
            If insert.Transaction IsNot Nothing Then insert.Transaction.Rollback()
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4267, "SPREMANJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
