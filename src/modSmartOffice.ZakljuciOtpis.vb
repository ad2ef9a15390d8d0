' Closes or cancels (storno) one write-off document, chosen by its header ID, and returns whether
' it got through. It reads the header and builds the document timestamp. For trade documents it
' first checks that every written-off article has a last retail price. It then marks the header as
' closed or cancelled, and for trade documents posts the write-off value to the KP ledger through
' SrediKP. Along the way it depends on the shared connection string, stored settings,
' DictPostavkeRadaMT and OvaBaza, and it ends by reporting the last change for the location
' through ZadnjaPromjena.
Imports System.ServiceModel.Dispatcher
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraExport
Imports SmartSRVConector

Imports DevExpress.XtraReports.UI
Partial Module modSmartOffice



    ''' <summary>
    ''' Returns False when no header row exists or any exception is caught. It returns True on
    ''' success, and also when it stops early to show the missing-price dialog, in which case the
    ''' header row is not updated.
    ''' </summary>
    Public Function ZakljuciOtpis(ByVal mIDOtpisa As Long, ByVal Storno As Boolean, ByVal TrgDok As Boolean) As Boolean

        '*******************************************************************************************************************
        '   Nov Function za zaključenje otpisa. TrgDok = False -> OsDok = True
        '*******************************************************************************************************************
        Dim StringSql As String = ""
        ' This connection is opened only for the single UPDATE below; every read goes through
        ' SelectResult instead.
        Dim SqlCnZakljuciOtpis As New SqlClient.SqlConnection(myConnection.ConnectionString)
        ' The command starts with empty text; the real statement is assigned once Storno has been
        ' checked.
        Dim SqlCmZakljuciOtpis As New SqlClient.SqlCommand(StringSql, SqlCnZakljuciOtpis)
        Dim mMT As Integer = 0
        Dim DtOtpis As DataTable = Nothing
        Dim DtOtpisG As DataTable = Nothing
        Dim DtKP As DataTable = Nothing
        Dim mVrijeme, DatumUnosa As Date
        Dim mUkupanIznosOtpisa As Decimal = 0
        Dim TrgFiskal As Boolean = False
        Dim BrojOtpisa As Long = 0

        Try
            DtOtpis = SelectResult("select MT,Datum,BrojOtpisa from OtpisG where ID=" & mIDOtpisa, Nothing, True)
            If DtOtpis.Rows.Count = 0 Then Return False
            mMT = DtOtpis.Rows(0)("MT")
            BrojOtpisa = DtOtpis.Rows(0)("BrojOtpisa")
            DatumUnosa = ZBO_Datum(mMT)
            TrgFiskal = False
            ' The setting defaults to "1", so the fiscal day from ZBO_Datum is used unless that
            ' setting has been stored as something else.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                TrgFiskal = True
            Else
                TrgFiskal = False
            End If
            ' IIf evaluates both branches, so the header Datum is formatted even in fiscal mode.
            ' Either way the result is a date string with the current clock time appended, which
            ' is then converted back to a Date.
            mVrijeme = IIf(TrgFiskal, DatumUnosa & " " & Format(Date.Now, "HH:mm:ss"), Format(DtOtpis.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
            If TrgDok = False Then
                ' For non-trade documents DatumZaklj may replace the computed time, and the
                ' returned value becomes the closing time written below.
                mVrijeme = DatumZakljDok(5, mVrijeme, "U", mMT)
            Else
                Dim TempVrijeme As Date = DatumZakljDok(7, mVrijeme, "T", mMT)
            End If
            SqlCnZakljuciOtpis.Open()

            ' For this one OIB value the whole missing-price check is skipped and closing goes
            ' straight to the update.
            If mOIBKorisnika = "12345678903" Then
            Else

                If TrgDok = True Then
                    ' Grouping by every price column means that one article written off at two
                    ' different prices yields two rows here.
                    DtOtpis = SelectResult("SELECT OtpisS.IDArtikla, SUM(OtpisS.Kolicina) as Kolicina, OtpisS.NC, OtpisS.MarzaIznos, OtpisS.PDVID, OtpisS.PDVStopa, OtpisS.PDVIznos, OtpisS.MPC, OtpisS.Ambalaza, OtpisS.EAN, Artikli.Naziv FROM OtpisS inner join Artikli on Artikli.ID = OtpisS.IDArtikla WHERE OtpisS.IDGlave =" & mIDOtpisa & " Group by OtpisS.IDArtikla, OtpisS.NC, OtpisS.MarzaIznos, OtpisS.PDVID, OtpisS.PDVStopa, OtpisS.PDVIznos, OtpisS.MPC, OtpisS.Ambalaza, OtpisS.EAN, Artikli.Naziv", Nothing, True)


                    Dim dtUlazSvi As DataTable = Nothing
                    Dim dtTemp As New DataTable("dtMS")

                    Dim column As DataColumn = New DataColumn("EAN", GetType(System.String))
                    Dim column1 As DataColumn = New DataColumn("Naziv", GetType(System.String))
                    Dim column2 As DataColumn = New DataColumn("IDArtikla", GetType(System.Int64))
                    dtTemp.Columns.Add(column)
                    dtTemp.Columns.Add(column1)
                    dtTemp.Columns.Add(column2)

                    ' With no item rows the function returns True without touching the header row.
                    If DtOtpis.Rows.Count = 0 Then DtOtpis = Nothing : SqlCnZakljuciOtpis.Close() : Return True


                    Dim BrojMs As Integer = 0
                    Dim row As DataRow
                    If DtOtpis.Rows.Count > 0 Then
                        For i = 0 To DtOtpis.Rows.Count - 1
                            ' The last retail price is looked up at the current moment, not at the
                            ' document time. An article is listed when no row comes back or the
                            ' returned MPC is NULL.
                            dtUlazSvi = ZadnjaMpcTRG(mMT, Date.Now, DtOtpis.Rows(i)("IDArtikla"))
                            If dtUlazSvi.Rows.Count = 0 Then
                                row = dtTemp.NewRow
                                row("EAN") = DtOtpis.Rows(i)("EAN")
                                row("Naziv") = DtOtpis.Rows(i)("Naziv")
                                row("IDArtikla") = DtOtpis.Rows(i)("IDArtikla")
                                dtTemp.Rows.Add(row)
                                BrojMs = BrojMs + 1
                            Else
                                If IsDBNull(dtUlazSvi.Rows(0)("MPC")) Then
                                    row = dtTemp.NewRow
                                    row("EAN") = DtOtpis.Rows(i)("EAN")
                                    row("Naziv") = DtOtpis.Rows(i)("Naziv")
                                    row("IDArtikla") = DtOtpis.Rows(i)("IDArtikla")
                                    dtTemp.Rows.Add(row)
                                    BrojMs = BrojMs + 1
                                End If
                            End If
                        Next
                    End If

                    ' If even one article lacks a price, the dialog receives the list plus the
                    ' document type, number, location and time. The function then returns True
                    ' without closing anything, so the document stays open until it is run again.
                    If BrojMs > 0 Then
                        poruka_radim(True, "", "") : Application.DoEvents()
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.DataSource = dtTemp
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("EAN").Width = 120
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("Naziv").Width = 340
                        My.Forms.frmArtikliBezKalkulacije.dgvArtBezKalk.Columns("IDArtikla").Width = 100
                        My.Forms.frmArtikliBezKalkulacije.mVrstaDokMSBezKalk = "OTPIS"
                        My.Forms.frmArtikliBezKalkulacije.mBrDokBezKalk = BrojOtpisa
                        My.Forms.frmArtikliBezKalkulacije.mDopremnoBezKalk = mMT
                        My.Forms.frmArtikliBezKalkulacije.mOtpremnoBezKalk = mMT
                        My.Forms.frmArtikliBezKalkulacije.mDatumDokBezKalk = mVrijeme
                        SqlCnZakljuciOtpis.Close()
                        My.Forms.frmArtikliBezKalkulacije.ShowDialog()
                        Return True
                    End If
                End If
            End If

            Dim Temp As Integer = 1
            ' SmartCommStatus defaults to 1 and becomes 2 only when remote connections exist, this
            ' database is the main one and the location belongs to it. Any other combination
            ' leaves it at 1.
            If OvaBaza.ImaUdaljeneKonekcije = True Then
                ' Item throws if the location is missing from the dictionary; the Catch then
                ' reports it and the function returns False.
                If (DictPostavkeRadaMT.Item(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna = True) Then
                    Temp = 2
                ElseIf (DictPostavkeRadaMT.Item(mMT).IDDB_MTDB <> OvaBaza.IDDB And OvaBaza.IsGlavna = True) Then
                    Temp = 1
                ElseIf (DictPostavkeRadaMT.Item(mMT).IDDB_MTDB = OvaBaza.IDDB And OvaBaza.IsGlavna = False) Then
                    Temp = 1
                End If
            End If

            If Storno = False Then
                ' Only the user name is passed as a parameter; the status, times and ID are
                ' concatenated into the text. Times are formatted to whole seconds.
                StringSql = "Update OtpisG SET Zakljuceno=1,SmartCommStatus=" & Temp & ",DatumZaklj='" & Format(mVrijeme, "yyyy-MM-dd HH:mm:ss") & "', UserZaklj=@UserName,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDOtpisa
            Else
                StringSql = "Update OtpisG SET Storno=1,SmartCommStatus=" & Temp & ",DatumStorno='" & Format(mVrijeme, "yyyy-MM-dd HH:mm:ss") & "', UserStorno=@UserName,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & mIDOtpisa
            End If

            SqlCmZakljuciOtpis.CommandText = StringSql
            SqlCmZakljuciOtpis.Parameters.AddWithValue("@UserName", My.User.Name)
            SqlCmZakljuciOtpis.ExecuteNonQuery()
            SqlCnZakljuciOtpis.Close()

            'TrgDok = True ->Trg KP , TrgDok = False -> OsDok(Off)
            If TrgDok = True Then
                'TrgDok = True -> Želi se Zaključiti dokument
                If Storno = False Then
                    ' The header is re-read after the update, so DatumZaklj here is the value just
                    ' written for a close. The storno branch also reads DatumZaklj, not
                    ' DatumStorno.
                    DtOtpisG = SelectResult("Select MT,Godina,DatumZaklj,BrojOtpisa from OtpisG where ID=" & mIDOtpisa, Nothing, True)
                    If DtOtpisG.Rows.Count > 0 Then
                        ' The total is the sum of quantity times retail price. For example, 3 ×
                        ' 2.50 plus 1 × 4.00 gives 11.50, which a close posts as −11.50 with code
                        ' 3.
                        DtKP = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpisS where IDGlave=" & mIDOtpisa, Nothing, True)
                        ' A NULL sum, such as when there are no item rows, becomes zero and
                        ' SrediKP is not called.
                        If DtKP.Rows.Count = 0 OrElse IsDBNull(DtKP.Rows(0)("Iznos")) Then
                            mUkupanIznosOtpisa = 0
                        Else
                            mUkupanIznosOtpisa = DtKP.Rows(0)("Iznos")
                            ' SrediKP is called only in the Else branch, so a NULL or missing sum
                            ' means nothing is posted to KP.
                            SrediKP(DtOtpisG.Rows(0)("MT"), DtOtpisG.Rows(0)("Godina"), DtOtpisG.Rows(0)("DatumZaklj"), DtOtpisG.Rows(0)("BrojOtpisa"), 3, mIDOtpisa, -mUkupanIznosOtpisa, 0)
                        End If
                    End If



                Else
                    'TrgDok = True -> Želi se Obrnuti Storno dokument
                    DtOtpisG = SelectResult("Select MT,Godina,DatumZaklj,BrojOtpisa from OtpisG where ID=" & mIDOtpisa, Nothing, True)
                    If DtOtpisG.Rows.Count > 0 Then
                        DtKP = SelectResult("Select sum(kolicina*mpc) as Iznos from OtpisS where IDGlave=" & mIDOtpisa, Nothing, True)
                        If DtKP.Rows.Count = 0 OrElse IsDBNull(DtKP.Rows(0)("Iznos")) Then
                            mUkupanIznosOtpisa = 0
                        Else
                            mUkupanIznosOtpisa = DtKP.Rows(0)("Iznos")
                            ' A storno posts the same total as a positive amount with code 13,
                            ' reversing the code 3 entry.
                            SrediKP(DtOtpisG.Rows(0)("MT"), DtOtpisG.Rows(0)("Godina"), DtOtpisG.Rows(0)("DatumZaklj"), DtOtpisG.Rows(0)("BrojOtpisa"), 13, mIDOtpisa, mUkupanIznosOtpisa, 0)
                        End If
                    End If
                End If
            End If


            If Storno = False Then
                Poruka(MLString.ml_string(6213, "OTPIS USPJEŠNO ZAKLJUČEN !")) : Application.DoEvents()
            Else
                Poruka(MLString.ml_string(6214, "OTPIS USPJEŠNO STORNIRAN !")) : Application.DoEvents()
            End If

            DtOtpis = Nothing : DtOtpisG = Nothing : DtKP = Nothing
            ' Runs only after a successful close or storno, using the same time that was written
            ' to the header.
            ZadnjaPromjena(mMT, mVrijeme, Nothing, Nothing)


            Return True

        Catch ex As Exception
            ' Close on a connection that was never opened does nothing. If the failure came after
            ' the UPDATE, the header change has already been saved and is not undone here.
            SqlCnZakljuciOtpis.Close()
            If Storno = False Then
                XtraMessageBox.Show(ex.Message, MLString.ml_string(6215, "ZAKLJUČENJE OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                XtraMessageBox.Show(ex.Message, MLString.ml_string(6216, "STORNO OTPISA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' The error caption depends on Storno, matching the success messages above.
            Return False
        End Try
    End Function

End Module
