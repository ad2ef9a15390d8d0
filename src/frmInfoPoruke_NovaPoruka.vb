' Lets the user create an info message for one or more cost locations (MT), view an existing one,
' mark it as read or print it, with everything stored in the IPoruke table. The Activated handler
' calls UcitajPoruku once per showing; it fills the form from nudID, which is 0 for a new message
' or the ID of an existing row. Save, mark-as-read and cancel all refresh frmInfoPoruke and close
' this form, but only after their database work succeeds. Weekdays are stored as a 7-bit mask:
' Monday 1, Tuesday 2, and so on up to Sunday 64.
Imports System.Data.SqlClient

Public Class frmInfoPoruke_NovaPoruka

    ''' <summary>
    ''' Guards against reloading on every Activated event. It is cleared on FormClosed so the next
    ''' showing of the same instance reloads the message.
    ''' </summary>
    Dim mFormLoaded As Boolean = False

    ''' <summary>
    ''' Activated fires each time the form regains focus. Loading here instead of in Load means
    ''' nudID only needs to hold its value by the first activation.
    ''' </summary>
    Private Sub frmInfoPoruke_NovaPoruka_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not mFormLoaded Then
            UcitajPoruku()
            mFormLoaded = True
        End If
    End Sub

    Private Sub frmInfoPoruke_NovaPoruka_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mFormLoaded = False
    End Sub
    Private Sub frmInfoPoruke_NovaPoruka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills the form in one of two modes chosen by nudID: a blank editable message, or a read-only
    ''' view of an existing row whose buttons depend on who receives it and on its status.
    ''' </summary>
    Private Sub UcitajPoruku()

        Dim pObrazac As DataTable = Nothing

        Dim MTPrima As Long = 0
        Dim MTSalje As Long = 0

        ' New message: clear every weekday box and offer all cost locations except the default MT
        ' from the settings as destinations. The sender combo starts on that default MT.
        If nudID.Value = 0 Then

            lblStatusPoruke.Text = ml_string(4008, "NOVA PORUKA")
            chkPon.Checked = False
            chkUto.Checked = False
            chkSri.Checked = False
            chkCet.Checked = False
            chkPet.Checked = False
            chkSub.Checked = False
            chkNed.Checked = False

            ' The default MT is concatenated into the SQL as text, with "0" as the fallback when
            ' no setting exists.
            pObrazac = SelectResult("SELECT MT, NazivMT from MT where MT <> " & GetSetting("Bratenex", "OM", "DefMT", "0") & " order by MT", Nothing, True)
            dgv.DataSource = pObrazac
            dgv.ClearSelection()

            cboSalje.DataSource = SelectResult("SELECT MT, NazivMT from MT order by NazivMT", Nothing, True)
            cboSalje.DisplayMember = "NazivMT"
            cboSalje.ValueMember = "MT"
            ' Val turns the stored setting (or "0") into a number so it can match the Long values
            ' in the combo's MT column.
            cboSalje.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
            dgv.Enabled = True
            btnProcitano.Enabled = False
        Else
            ' Existing message: load its sender, receiver, weekday mask, status and text. If no
            ' row has that ID, the fields stay empty, and MTSalje and MTPrima stay 0.
            pObrazac = SelectResult("Select MTSalje,MTPrima,DaniUTjednu,SmartCommStatus,PredmetPoruke,Poruka from IPoruke where ID=" & nudID.Value, Nothing, True)
            If pObrazac.Rows.Count > 0 Then
                MTSalje = pObrazac.Rows(0).Item("MTSalje")
                MTPrima = pObrazac.Rows(0).Item("MTPrima")
                txtNaslov.Text = pObrazac.Rows(0).Item("PredmetPoruke")
                txtPoruka.Text = pObrazac.Rows(0).Item("Poruka")

                Dim DaniUTjednu As Integer = pObrazac.Rows(0).Item("DaniUTjednu")
                ' The mask is left-padded to 7 characters, so character 1 is the 64 bit (Sunday)
                ' and character 7 is the 1 bit (Monday). For example, 65 gives "1000001", which
                ' ticks chkNed and chkPon.
                Dim strBin As String = DecToBin(DaniUTjednu.ToString)
                strBin = strBin.PadLeft(7, "0")

                If Mid(strBin, 1, 1) = "1" Then
                    chkNed.Checked = True
                Else
                    chkNed.Checked = False
                End If

                If Mid(strBin, 2, 1) = "1" Then
                    chkSub.Checked = True
                Else
                    chkSub.Checked = False
                End If

                If Mid(strBin, 3, 1) = "1" Then
                    chkPet.Checked = True
                Else
                    chkPet.Checked = False
                End If

                If Mid(strBin, 4, 1) = "1" Then
                    chkCet.Checked = True
                Else
                    chkCet.Checked = False
                End If

                If Mid(strBin, 5, 1) = "1" Then
                    chkSri.Checked = True
                Else
                    chkSri.Checked = False
                End If

                If Mid(strBin, 6, 1) = "1" Then
                    chkUto.Checked = True
                Else
                    chkUto.Checked = False
                End If

                If Mid(strBin, 7, 1) = "1" Then
                    chkPon.Checked = True
                Else
                    chkPon.Checked = False
                End If

                ' Status 1, 2 and 3 map to not sent, sent but unread, and read. Any other value,
                ' including the 0 that a save writes, leaves the label blank.
                If pObrazac.Rows(0).Item("SmartCommStatus") = 1 Then
                    lblStatusPoruke.Text = ml_string(4009, "PORUKA NIJE POSLANA")
                ElseIf pObrazac.Rows(0).Item("SmartCommStatus") = 2 Then
                    lblStatusPoruke.Text = ml_string(4010, "PORUKA JE POSLANA - NIJE PROČITANA S DRUGE STRANE")
                ElseIf pObrazac.Rows(0).Item("SmartCommStatus") = 3 Then
                    lblStatusPoruke.Text = ml_string(4011, "PORUKA JE PROČITANA")
                Else
                    lblStatusPoruke.Text = ""
                End If

                ' The receiver is compared with the default MT setting. When this location is the
                ' receiver, it may only mark the message as read, and only while it is not yet
                ' read. Otherwise it is the sender and may only re-save.
                If pObrazac.Rows(0).Item("MTPrima") = GetSetting("Bratenex", "OM", "DefMT", "0") Then
                    If pObrazac.Rows(0).Item("SmartCommStatus") = 3 Then
                        btnProcitano.Enabled = False
                        btnSpremi.Enabled = False
                    Else
                        btnProcitano.Enabled = True
                        btnSpremi.Enabled = False
                    End If
                Else
                    btnProcitano.Enabled = False
                    btnSpremi.Enabled = True
                End If

            End If
            ' The grid lists every MT, including the default one, and is disabled so the receiver
            ' cannot be changed. The loop ticks only the first row whose MT equals the stored
            ' receiver.
            pObrazac = SelectResult("SELECT MT, NazivMT from MT order by MT", Nothing, True)
            dgv.DataSource = pObrazac
            dgv.ClearSelection()

            dgv.Enabled = False

            If dgv.RowCount > 0 Then
                For i As Integer = 0 To dgv.RowCount - 1
                    If dgv.Rows(i).Cells.Item("MT").Value = MTPrima Then
                        dgv.Rows(i).Cells.Item("Odabir").Value = True
                        Exit For
                    End If
                Next
            End If
            cboSalje.DataSource = SelectResult("SELECT MT, NazivMT from MT order by NazivMT", Nothing, True)
            cboSalje.DisplayMember = "NazivMT"
            cboSalje.ValueMember = "MT"
            ' Selecting by MTSalje works only if the sender still exists in MT. Otherwise the
            ' combo keeps whatever the binding selected.
            cboSalje.SelectedValue = MTSalje
        End If

    End Sub
    ''' <summary>
    ''' Cancel refreshes the message list form before closing, and writes nothing.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        frmInfoPoruke.Prikazi()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the message. A new message (nudID 0) inserts one row for each ticked destination. An
    ''' existing message is updated in place and reset to status 0. Any exception shows one generic
    ''' error and keeps the form open.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        ' Uses the shared myConnection, which must already be open. A timeout of 0 means the
        ' command waits without limit.
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Dim pIDPoruke As DataTable = Nothing
        Dim mCount As Long = 0
        Try
            If nudID.Value = 0 Then
                ' At least one ticked destination is required. Otherwise the user is warned and
                ' nothing is written.
                Dim kImaDest As Boolean = False
                For i As Integer = 0 To dgv.RowCount - 1
                    If dgv.Rows(i).Cells.Item("Odabir").Value = True Then
                        kImaDest = True
                        Exit For
                    End If
                Next
                If kImaDest = False Then
                    XtraMessageBox.Show(ml_string(4012, "Nema odredišta poruke ! - Poruka nije kreirana"), ml_string(4013, "IPoruke"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                Dim DaniUTjednu As Integer = 0
                ' Each checkbox Tag holds its bit value or 0, and the Tags are summed into the
                ' mask. For example, Monday and Friday give 1 + 16 = 17, which UcitajPoruku later
                ' decodes.
                chkPon.Tag = IIf(chkPon.Checked = True, 1, 0)
                chkUto.Tag = IIf(chkUto.Checked = True, 2, 0)
                chkSri.Tag = IIf(chkSri.Checked = True, 4, 0)
                chkCet.Tag = IIf(chkCet.Checked = True, 8, 0)
                chkPet.Tag = IIf(chkPet.Checked = True, 16, 0)
                chkSub.Tag = IIf(chkSub.Checked = True, 32, 0)
                chkNed.Tag = IIf(chkNed.Checked = True, 64, 0)
                DaniUTjednu = chkPon.Tag + chkUto.Tag + chkSri.Tag + chkCet.Tag + chkPet.Tag + chkSub.Tag + chkNed.Tag

                For j As Integer = 0 To dgv.RowCount - 1

                    If dgv.Rows(j).Cells.Item("Odabir").Value = True Then
                        ' Counts the messages already in IPoruke for this sender, this receiver
                        ' and the current year. The new ID is built from that count.
                        pIDPoruke = SelectResult("Select COUNT(ID) as Max from IPoruke where MTSalje=" & cboSalje.SelectedValue & " and MTPrima=" & dgv.Rows(j).Cells.Item("MT").Value & " and Godina=" & Date.Now.Year, Nothing, True)
                        If IsDBNull(pIDPoruke.Rows(0).Item("Max")) Then
                            ' The ID is the last two digits of the year, the sender padded to 5
                            ' digits, the receiver padded to 5 digits, then count + 1 padded to 6
                            ' digits. For example, sender 12, receiver 7 and 4 earlier messages
                            ' give YY + 00012 + 00007 + 000005. The string is then converted into
                            ' the Long mCount.
                            mCount = Mid(Date.Now.Year.ToString, 3, 2) & cboSalje.SelectedValue.ToString.PadLeft(5, "0") & dgv.Rows(j).Cells.Item("MT").Value.ToString.PadLeft(5, "0") & "000001"
                        Else
                            mCount = Mid(Date.Now.Year.ToString, 3, 2) & cboSalje.SelectedValue.ToString.PadLeft(5, "0") & dgv.Rows(j).Cells.Item("MT").Value.ToString.PadLeft(5, "0") & (pIDPoruke.Rows(0).Item("Max") + 1).ToString.PadLeft(6, "0")
                        End If

                        ' Numeric values are concatenated into the SQL, while the names, user and
                        ' text go in as parameters. Read date, sending date and reader are left
                        ' empty, and SmartCommStatus starts at 0.
                        myCommand.CommandText = "INSERT INTO IPoruke (ID,Godina,MTSalje,MTPrima,MTSaljeNaziv,MTPrimaNaziv,DatumKreiranja, DatumSlanja,DatumCitanja,Kreirao,Procitao,PredmetPoruke,Poruka,DaniUTjednu,SmartCommStatus) VALUES (" & mCount & "," _
                        & Date.Now.Year & "," _
                        & cboSalje.SelectedValue & "," _
                        & dgv.Rows(j).Cells.Item("MT").Value & ",@MTSaljeNaziv,@MTPrimaNaziv,'" _
                        & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','1900-01-01','1900-01-01',@Kreirao,'',@PredmetPoruke,@Poruka," _
                        & DaniUTjednu & ",0)"
                        ' The same command object is reused for every destination. Clearing its
                        ' parameters stops each AddWithValue from adding a second parameter with
                        ' the same name.
                        myCommand.Parameters.Clear()
                        myCommand.Parameters.AddWithValue("@MTSaljeNaziv", cboSalje.Text)
                        ' The receiver's name comes from the grid row, and the sender's name from
                        ' the combo's displayed text.
                        myCommand.Parameters.AddWithValue("@MTPrimaNaziv", dgv.Rows(j).Cells.Item("NazivMT").Value.ToString)
                        myCommand.Parameters.AddWithValue("@Kreirao", gUserName)
                        myCommand.Parameters.AddWithValue("@PredmetPoruke", txtNaslov.Text)
                        myCommand.Parameters.AddWithValue("@Poruka", txtPoruka.Text)
                        myCommand.ExecuteNonQuery()
                    End If
                Next

            Else
                Dim DaniUTjednu As Integer = 0
                chkPon.Tag = IIf(chkPon.Checked = True, 1, 0)
                chkUto.Tag = IIf(chkUto.Checked = True, 2, 0)
                chkSri.Tag = IIf(chkSri.Checked = True, 4, 0)
                chkCet.Tag = IIf(chkCet.Checked = True, 8, 0)
                chkPet.Tag = IIf(chkPet.Checked = True, 16, 0)
                chkSub.Tag = IIf(chkSub.Checked = True, 32, 0)
                chkNed.Tag = IIf(chkNed.Checked = True, 64, 0)
                DaniUTjednu = chkPon.Tag + chkUto.Tag + chkSri.Tag + chkCet.Tag + chkPet.Tag + chkSub.Tag + chkNed.Tag
                ' The update rewrites the creation time, author, subject, text and weekday mask.
                ' It also clears the reading data and sets the status back to 0. Sender and
                ' receiver are not touched.
                myCommand.CommandText = "UPDATE IPoruke SET DatumKreiranja='" _
                & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") _
                & "', DatumSlanja='1900-01-01',DatumCitanja='1900-01-01',Kreirao=@Kreirao" _
                & ", Procitao='', PredmetPoruke=@PredmetPoruke" _
                & ", Poruka=@Poruka" _
                & ", DaniUTjednu=" _
                & DaniUTjednu & ", SmartCommStatus=0 where ID=" _
                & nudID.Value
                ' This command is new, so it needs no Parameters.Clear before adding these three
                ' parameters.
                myCommand.Parameters.AddWithValue("@Kreirao", gUserName)
                myCommand.Parameters.AddWithValue("@PredmetPoruke", txtNaslov.Text)
                myCommand.Parameters.AddWithValue("@Poruka", txtPoruka.Text)
                myCommand.ExecuteNonQuery()
            End If
            ' The confirmation is shown and given a second on screen before the list is refreshed
            ' and the form closes.
            poruka(ml_string(4014, "INFO PORUKA KREIRANA !"))
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            frmInfoPoruke.Prikazi()
            Me.Close()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4015, "GREŠKA PRI KREIRANJU INFO PORUKE !"), ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Marks an existing message as read. The status is first set to 3 in the database named by the
    ''' UdaljeneKonekcije row for the sending MT. Only if that succeeds is the same change made in
    ''' the local database. Any failure on the remote side returns early and leaves the form open.
    ''' </summary>
    Private Sub btnProcitano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcitano.Click

        ' With nudID 0 nothing is updated; the list is refreshed and the form closes.
        If nudID.Value <> 0 Then
            Dim pRead As DataTable = Nothing
            ' Re-reads the status. A message that is already read (3), or a row that no longer
            ' exists, ends the handler without closing the form.
            pRead = SelectResult("Select SmartCommStatus from IPoruke where ID=" & nudID.Value, Nothing, True)
            If pRead.Rows.Count > 0 Then
                If pRead.Rows(0).Item("SmartCommStatus") = 3 Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            Dim mCommandText As String = ""

            Dim pParam As DataTable = Nothing

            ' Only connection entries flagged for direct communication and belonging to the
            ' sender's MT qualify. The first matching row is used.
            pParam = SelectResult("Select * from UdaljeneKonekcije where SlanjeDirektnaKomunikacija = 1 and MT = " & cboSalje.SelectedValue, Nothing, True)
            If pParam.Rows.Count = 0 Then
                XtraMessageBox.Show(ml_string(4002, "MJESTO TROŠKA ") & cboSalje.Text & ml_string(4003, " NEMA POSTAVLJENE PARAMETRE ZA DIREKTNU KOMUNIKACIJU"), ml_string(4004, "IPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The connection string is built from the stored server, database and credentials. A
            ' Port of 0 leaves the port off; any other value is appended after a comma, as in
            ' "server,1433".
            mCommandText = "Data Source=" _
            & pParam.Rows(0).Item("Server") _
            & IIf(pParam.Rows(0).Item("Port") = 0, "", "," & pParam.Rows(0).Item("Port")) _
            & ";Initial Catalog=" _
            & pParam.Rows(0).Item("Baza") _
            & ";Persist Security Info=True;User ID=" _
            & pParam.Rows(0).Item("KorisnickoIme") _
            & ";Password=" & pParam.Rows(0).Item("Lozinka") _
            & ";Connect Timeout=5"
            Dim myConn As New SqlConnection
            Try
                myConn.ConnectionString = mCommandText

                Dim myCommand As New SqlCommand("", myConn)
                myCommand.CommandTimeout = 15
                poruka_radim(False, "", "")
                Application.DoEvents()
                ' The remote update runs only if QuickOpen reports success within its 5 argument.
                ' Otherwise the user sees which MT could not be reached.
                If clsTrySQLConnect.QuickOpen(myConn, 5) Then

                    myCommand.CommandText = "UPDATE IPoruke SET SmartCommStatus=3, Procitao=@Procitao" _
                    & ", DatumCitanja='" _
                    & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") _
                    & "' where ID=" & nudID.Value
                    ' The reader is recorded as gUserName, and DatumCitanja as the current local
                    ' time in yyyy-MM-dd HH:mm:ss format.
                    myCommand.Parameters.AddWithValue("@Procitao", gUserName)
                    myCommand.ExecuteNonQuery()

                    If myConn.State = ConnectionState.Open Then myConn.Close()
                    poruka_radim(True, "", "")
                Else
                    poruka_radim(True, "", "")
                    If myConn.State = ConnectionState.Open Then myConn.Close()
                    XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & cboSalje.Text, ml_string(3142, "DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any exception while connecting or updating remotely hides the busy indicator,
                ' closes the connection and shows the error text. The local row stays unchanged.
                poruka_radim(True, "", "")
                If myConn.State = ConnectionState.Open Then myConn.Close()
                XtraMessageBox.Show(ml_string(3668, "NE MOGU SE SPOJITI NA MT: ") & cboSalje.Text & vbCrLf & vbCrLf & ex.Message, ml_string(3142, "DIREKTNA KOMUNIKACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            mCommandText = ""

            ' The local update uses the shared myConnection and repeats the remote statement,
            ' taking a new timestamp.
            Dim UpdateProcitano As New SqlCommand("", myConnection)

            mCommandText = "UPDATE IPoruke SET SmartCommStatus=3, Procitao=@Procitao" _
                    & ", DatumCitanja='" _
                    & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") _
                    & "' where ID=" & nudID.Value
            UpdateProcitano.CommandText = mCommandText
            UpdateProcitano.Parameters.AddWithValue("@Procitao", gUserName)
            UpdateProcitano.ExecuteNonQuery()
        End If
        frmInfoPoruke.Prikazi()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Prints the stored message row through rptInfoPoruka in frmCR. Captions come from ml_string,
    ''' and the remaining parameters from module values and the row itself.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim pIspis As DataTable = Nothing
        Try
            ' The report is fed the complete IPoruke row. If the ID is not found, nothing is
            ' shown.
            pIspis = SelectResult(" Select * from IPoruke where ID=" & nudID.Value, Nothing, True)
            If pIspis.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Errors from the busy indicator are swallowed so that they cannot stop printing.
            Try
                poruka_radim(False, "", "")
                Application.DoEvents()
            Catch ex As Exception

            End Try

            Dim mReport As New rptInfoPoruka

            mReport.SetDataSource(pIspis)
            frmCR.CrystalReportViewer1.ReportSource = mReport

            mReport.SetParameterValue("mSalje", ml_string(906, "Šalje:"))
            mReport.SetParameterValue("mPrima", ml_string(908, "Prima:"))
            mReport.SetParameterValue("mPoruka", ml_string(6379, "P O R U K A"))
            mReport.SetParameterValue("mBrojPoruke", ml_string(6380, "Broj poruke:"))
            mReport.SetParameterValue("mDatumKreiranja", ml_string(879, "Datum kreiranja:"))
            mReport.SetParameterValue("mKreirao", ml_string(791, "Kreirao:"))
            mReport.SetParameterValue("mDatumCitanja", ml_string(6381, "Datum čitanja:"))
            mReport.SetParameterValue("mProcitao", ml_string(6382, "Pročitao:"))
            mReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            mReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            mReport.SetParameterValue("Tel", mTelefon)
            mReport.SetParameterValue("Fax", mFax)
            mReport.SetParameterValue("Ziro", mZiro)
            mReport.SetParameterValue("MB", mOIB)
            mReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            mReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            mReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            mReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            mReport.SetParameterValue("ID", pIspis.Rows(0).Item("ID"))
            ' Sender and receiver are printed as "name (MT: number)", joining the stored name
            ' column with its numeric column.
            mReport.SetParameterValue("MT", pIspis.Rows(0).Item("MTSaljeNaziv") & ml_string(4016, " (MT: ") & pIspis.Rows(0).Item("MTSalje") & ")")
            mReport.SetParameterValue("PrimaMT", pIspis.Rows(0).Item("MTPrimaNaziv") & ml_string(4016, " (MT: ") & pIspis.Rows(0).Item("MTPrima") & ")")
            ' The footer holds the application's major.minor.build version, the computer name, the
            ' Windows user and the print time.
            mReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The status printed is the label text set by UcitajPoruku, not a value read from the
            ' row.
            mReport.SetParameterValue("StatusDokumenta", lblStatusPoruke.Text)
            mReport.SetParameterValue("Kreirao", pIspis.Rows(0).Item("Kreirao"))
            mReport.SetParameterValue("ProcitaoOper", pIspis.Rows(0).Item("Procitao"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(4017, "GREŠKA PRI ISPISU INFO PORUKE") & vbCrLf & ex.Message, ml_string(4018, "ISPIS INFO PORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Clicking the grid flips the Odabir tick of the first selected row. An untick or an empty
    ''' cell becomes True.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If dgv.SelectedRows.Count > 0 Then
            If dgv.SelectedRows(0).Cells.Item("Odabir").Value = True Then
                dgv.SelectedRows(0).Cells.Item("Odabir").Value = False
            Else
                dgv.SelectedRows(0).Cells.Item("Odabir").Value = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks or unticks Odabir on every row and switches the caption to the opposite action. With
    ''' no rows, neither the grid nor the caption changes.
    ''' </summary>
    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        If chkOznaciSve.Checked = True Then
            If dgv.RowCount > 0 Then
                chkOznaciSve.Text = ml_string(4019, "Odznači sva mjesta troška")
                For i As Integer = 0 To dgv.RowCount - 1
                    dgv.Rows(i).Cells.Item("Odabir").Value = True
                Next
            End If
        Else
            If dgv.RowCount > 0 Then
                chkOznaciSve.Text = ml_string(691, "Označi sva mjesta troška")
                For i As Integer = 0 To dgv.RowCount - 1
                    dgv.Rows(i).Cells.Item("Odabir").Value = False
                Next
            End If
        End If
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    ''' <summary>
    ''' Applies the colour scheme returned by mod_style.postavi_boje and sets MsgBoxLocalizer as the
    ''' active DevExpress editors localizer. Localizer.Active is shared, so this affects DevExpress
    ''' editors across the whole application.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
