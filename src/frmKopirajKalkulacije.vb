''' <summary>
''' Lets the user copy every closed calculation from one cost centre onto another, replacing
''' whatever the target cost centre already had. On load, both combo boxes are filled with active
''' cost centres. The copy button checks the choice and asks for confirmation. It then deletes the
''' target's calculation headers and lines and copies each closed source header and its lines under
''' a new ID, all in one transaction on the shared connection. The form stays responsive by
''' disabling its controls and pumping messages while the progress bar advances, and it enables them
''' again on every exit path.
''' </summary>
Public Class frmKopirajKalkulacije

    Private Sub frmKopirajKalkulacije_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim TabelaMT As DataTable
        ' Each combo gets its own DataTable so that the two selections stay independent; binding
        ' both to one table would share a single current position.
        TabelaMT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboSMT.DataSource = TabelaMT
        cboSMT.DisplayMember = "NazivMT"
        cboSMT.ValueMember = "MT"

        Dim TabelaMTM As DataTable
        TabelaMTM = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboNaMT.DataSource = TabelaMTM
        cboNaMT.DisplayMember = "NazivMT"
        cboNaMT.ValueMember = "MT"

    End Sub

    Private Sub btnKopiraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiraj.Click
        ' Source and target must differ, because the target's calculations are deleted before the
        ' copy and the source's rows would be gone by the time they are read.
        If cboSMT.SelectedValue = cboNaMT.SelectedValue Then
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4414, "ODABRANA MJESTA TROŠKA NE MOGU BITI ISTA!"), MLString.ml_string(4415, "KOPIRANJE KALKULACIJA"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3639, "JESTE LI SIGURNI?") + vbCrLf + vbCrLf + MLString.ml_string(4416, "SVE DOSADAŠNJE KALKULACIJE MJESTA TROŠKA NA KOJE SE KOPIRA, BITI ĆE OBRISANE"), MLString.ml_string(4417, "KOPIRANJE SVIH KALKULACIJA"), Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Sql As String = ""
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        ' A timeout of zero means the command waits indefinitely, since a large cost centre can
        ' take a long time to delete and copy.
        cmd.CommandTimeout = 0
        ' @MT always holds the target cost centre; the deletes and both inserts reuse this one
        ' command and parameter.
        cmd.Parameters.AddWithValue("@MT", cboNaMT.SelectedValue)
        Dim Tabela As DataTable = Nothing
        Dim Tabela2 As DataTable = Nothing

        prog1.Value = 0
        prog1.Visible = True
        ' The maximum stays zero until the number of source headers is known after the deletes.
        prog1.Maximum = 0
        btnKopiraj.Enabled = False
        btnOdustani.Enabled = False
        cboSMT.Enabled = False
        cboNaMT.Enabled = False
        ' Pumps pending messages so that the disabled controls and the progress bar repaint before
        ' the SQL work starts.
        Application.DoEvents()

        Try
            Try
                ' The deletes and the copy below run in one transaction, so a failure puts the
                ' target's calculations back.
                Call New SqlClient.SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
                Sql = "DELETE FROM KalkulacijeS where ID in (Select ID from KalkulacijeG where MT=@MT)"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Sql = "DELETE FROM KalkulacijeG where MT=@MT"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The rollback is only sent on an open connection, and the @@TRANCOUNT test skips
                ' it when no transaction was started, for example if BEGIN TRAN itself failed.
                If myConnection.State = ConnectionState.Open Then Call New SqlClient.SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4418, "GREŠKA PRI BRISANJU KALKULACIJA ZA MT: ") & cboNaMT.SelectedValue & vbCrLf & vbCrLf & ex.Message, "SmartOffice", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                prog1.Value = 0
                prog1.Visible = False
                btnKopiraj.Enabled = True
                btnOdustani.Enabled = True
                cboSMT.Enabled = True
                cboNaMT.Enabled = True
                Application.DoEvents()
                Exit Sub
            End Try

            Dim nNoviKalkID As Long = 0

            ' Only closed headers (zakljuceno=1) of the source are copied, in ID order.
            Tabela = SelectResult("SELECT * FROM Kalkulacijeg where MT=" & cboSMT.SelectedValue & " and zakljuceno=1 ORDER BY ID", Nothing, True)

            prog1.Maximum = Tabela.Rows.Count
            ' @ID is added once and only its value is reassigned per row; both inserts read the
            ' source rows through it.
            cmd.Parameters.AddWithValue("@ID", DBNull.Value)

            For ix As Integer = 0 To Tabela.Rows.Count - 1
                prog1.Value = ix
                Application.DoEvents()

                ' The new ID is built as a digit string and converted to Long: target MT padded to
                ' 5 digits, then characters 3-4 of Godina, then a literal 1, then Broj padded to
                ' 10. For example, MT 12, Godina 2024 and Broj 345 give
                ' "00012"+"24"+"1"+"0000000345", which becomes 122410000000345.
                nNoviKalkID = cboNaMT.SelectedValue.ToString.PadLeft(5, "0") & Mid(Tabela.Rows(ix).Item("Godina"), 3, 2).PadLeft(2, "0") & 1 & Tabela.Rows(ix).Item("Broj").ToString.PadLeft(10, "0")
                cmd.Parameters("@ID").Value = Tabela.Rows(ix).Item("ID")

                ' IDENTITY_INSERT is switched on so the computed ID can be written explicitly, and
                ' switched off again in the same batch. Every other column is copied unchanged
                ' except MT, which becomes the target, and SmartCommStatus, which is forced to 1.
                Sql = " SET IDENTITY_INSERT KalkulacijeG ON; " & _
                    "INSERT INTO [KalkulacijeG] (ID,MT,Godina,Broj,Datum,Dobavljac,VrijediOd,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg," & _
                                " UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno," & _
                                " Aktivna,UserAktiviranja,DatumAktiviranja,VrijediDo,RealDatumZaklj,RealDatumStorno,Valuta," & _
                                " Tecaj,IznosRn,IDPrimke,DeviznaKalk,VanjskiID,LorrarenStatus,SmartCommStatus) " & _
                       "Select " & nNoviKalkID & ",@MT,Godina,Broj,Datum,Dobavljac,VrijediOd,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg," & _
                               " UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno," & _
                               " Aktivna,UserAktiviranja,DatumAktiviranja,VrijediDo,RealDatumZaklj,RealDatumStorno,Valuta," & _
                               " Tecaj,IznosRn,IDPrimke,DeviznaKalk,VanjskiID,LorrarenStatus,1 from KalkulacijeG where ID=@ID ; " & _
                       "SET IDENTITY_INSERT KalkulacijeG OFF"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' The lines of the source header (matched by the old @ID) are inserted under the
                ' new header ID, so they follow their copied header.
                Sql = " INSERT INTO KalkulacijeS (ID,RB,IDArtikla,ZadnjaCijena,FakturnaCijena,RbtZbroj,RbtOsnovni_P,RbtOsnovni_KN,RbtDodatni1_P,RbtDodatni1_KN," & _
                                                " RbtDodatni2_P,RbtDodatni2_KN,RbtDodatni3_P,RbtDodatni3_KN,RbtDodatni4_P,RbtDodatni4_KN,RbtDodatni5_P,RbtDodatni5_KN," & _
                                                " UkupniRabat_P,UkupniRabat_KN,NC,Marza_P,Marza_KN,PDV_ID,PDV_P,PDV_KN,Ambalaza,MPC,FakturnaCijena_Valuta,RbtOsnovni_Valuta," & _
                                                " NC_Valuta,Carina_P,Carina_KN,Trosarina_P,Trosarina_KN,ZavisniTrosak,EAN,MPC2) " & _
                      "Select " & nNoviKalkID & ",RB,IDArtikla,ZadnjaCijena,FakturnaCijena,RbtZbroj,RbtOsnovni_P,RbtOsnovni_KN,RbtDodatni1_P,RbtDodatni1_KN," & _
                                " RbtDodatni2_P,RbtDodatni2_KN,RbtDodatni3_P,RbtDodatni3_KN,RbtDodatni4_P,RbtDodatni4_KN,RbtDodatni5_P,RbtDodatni5_KN," & _
                                " UkupniRabat_P,UkupniRabat_KN,NC,Marza_P,Marza_KN,PDV_ID,PDV_P,PDV_KN,Ambalaza,MPC,FakturnaCijena_Valuta,RbtOsnovni_Valuta," & _
                                " NC_Valuta,Carina_P,Carina_KN,Trosarina_P,Trosarina_KN,ZavisniTrosak,EAN,MPC2 from KalkulacijeS where ID=@ID"

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            ' Commit happens only after every header and its lines are inserted; any failure in
            ' the loop lands in the outer Catch instead.
            Call New SqlClient.SqlCommand("COMMIT", myConnection).ExecuteNonQuery()

            prog1.Value = 0
            prog1.Visible = False
            btnKopiraj.Enabled = True
            btnOdustani.Enabled = True
            cboSMT.Enabled = True
            cboNaMT.Enabled = True
            Application.DoEvents()

            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4419, "KALKULACIJE USPJEŠNO KOPIRANE"), "SmartOffice", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        Catch ex As Exception
            ' Rolling back here also undoes the deletes, so the target keeps its previous
            ' calculations when the copy fails.
            If myConnection.State = ConnectionState.Open Then Call New SqlClient.SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4420, "GREŠKA PRI KOPIRANJU KALKULACIJA.") + vbCrLf + vbCrLf + ex.Message, "SmartOffice", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

            prog1.Value = 0
            prog1.Visible = False
            btnKopiraj.Enabled = True
            btnOdustani.Enabled = True
            cboSMT.Enabled = True
            cboNaMT.Enabled = True
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Closing is only possible while the copy is not running, since this button is disabled
        ' for the duration.
        Me.Close()
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Assigns the shared DevExpress editor localizer, which affects the text of every
        ' XtraEditors control and message box in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
