Imports System.Data.SqlClient
Imports SmartOffice.Bar
Imports Microsoft.VisualBasic
Imports ADODB
Imports DevExpress.XtraEditors
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports DevExpress.XtraBars
Imports System.Data.DataTableExtensions
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Partial Module modSmartOffice

#Region "Kalkulacije"


    ''' <summary>
    ''' Returns 0 on every failure path and otherwise the new document number (Broj), not the new
    ''' composite ID; callers must treat 0 as "nothing copied or copy undone".
    ''' </summary>
    Function KopirajKalkulaciju(ByVal IDOriginalne As Long, ByVal Godina As Integer, _
                                ByVal NovoMT As Integer, Optional ByVal Dobavljac As Long = -1, _
                                Optional ByVal mConnectionString As String = "") As Long

        Dim sSQL As String = Nothing
        Dim BrojKalkulacije As Long = 0
        Dim br As Long = 0
        Dim dtGlava, dtStavke, dtTemp As DataTable
        Dim cmd As SqlCommand
        Dim cnSQL As SqlConnection
        Dim t_sql As SqlTransaction
        Dim dr As SqlDataReader
        Dim lIDKalkulacije As Long
        Dim bc, ProzivoljanDefaultniURF As Integer

        dtGlava = Nothing : dtStavke = Nothing
        KopirajKalkulaciju = 0

        ' Both source reads go through SelectResult with no connection, before the target
        ' connection below is opened, so they read from whatever database SelectResult uses by
        ' default, even when mConnectionString points elsewhere.
        dtGlava = SelectResult("Select * from KalkulacijeG where ID=" & IDOriginalne, Nothing, True)
        If dtGlava.Rows.Count = 0 Then
            dtGlava = Nothing : Exit Function
        End If

        ' A header with no item rows is not copied at all, so no empty document can be created in
        ' the target.
        dtStavke = SelectResult("Select * from KalkulacijeS where id=" & IDOriginalne & " order by RB", Nothing, True)
        If dtStavke.Rows.Count = 0 Then
            dtStavke = Nothing : Exit Function
        End If

        ' An empty mConnectionString falls back to the shared myConnection; that choice also
        ' decides the closing branch further down.
        cnSQL = New SqlConnection(IIf(mConnectionString <> "", mConnectionString, myConnection.ConnectionString))
        cmd = New SqlCommand("", cnSQL) : t_sql = Nothing

        dtTemp = New DataTable

        Try
            cnSQL.Open()
            cmd.Connection = cnSQL
            ' The next number is per target year and cost centre (MT), taken as the current
            ' maximum plus one.
            cmd.CommandText = "Select Max(Broj) as Br from KalkulacijeG where Godina=" & Godina & " and MT=" & NovoMT
            dr = cmd.ExecuteReader
            dtTemp.Load(dr)

            ' Max over no rows still yields one row holding NULL, so the first document for a year
            ' and MT gets number 1.
            If IsDBNull(dtTemp.Rows(0)("Br")) Then BrojKalkulacije = 0 Else BrojKalkulacije = dtTemp.Rows(0)("Br")

            ProzivoljanDefaultniURF = 1
            ' The ID is a digit string turned into a Long: MT padded to 5 digits, digits 3–4 of
            ' the original header's Godina, the fixed digit 1, then the new number padded to 10.
            ' Example: MT 12, Godina digits "07", max Broj 41 gives "000120710000000042", stored
            ' as 120710000000042. The year digits come from the source header while the number
            ' comes from the Godina argument.
            lIDKalkulacije = NovoMT.ToString.PadLeft(5, "0") & Mid(dtGlava.Rows(0)("Godina"), 3, 2).PadLeft(2, "0") & ProzivoljanDefaultniURF & (BrojKalkulacije + 1).ToString.PadLeft(10, "0")
            t_sql = cnSQL.BeginTransaction
            cmd.Transaction = t_sql

            ' The explicit ID is written with IDENTITY_INSERT switched on only for this batch.
            ' RealDatumZaklj gets the current time and SmartCommStatus starts at 0; the closed and
            ' reversed flags are written as 1/0.
            sSQL = "SET IDENTITY_INSERT KalkulacijeG ON; " & _
                     "INSERT INTO KalkulacijeG (ID,MT,Godina,Broj," & _
                     "Datum,Dobavljac,VrijediOd,VrijediDo,Napomena,Zakljuceno,Storno,UserOrg," & _
                     "DatumOrg,UserZaklj,DatumZaklj,RealDatumZaklj,SmartCommStatus) " & _
                    " VALUES (" & lIDKalkulacije & "," & NovoMT & "," & dtGlava.Rows(0)("Godina") & "," & (BrojKalkulacije + 1) & ",'" & Format(dtGlava.Rows(0)("Datum"), "yyyy-MM-dd") & "'," & _
                                    IIf(Dobavljac <> -1, Dobavljac, dtGlava.Rows(0)("Dobavljac")) & ",'" & Format(dtGlava.Rows(0)("VrijediOd"), "yyyy-MM-dd") & "','" & _
                      Format(dtGlava.Rows(0)("VrijediDo"), "yyyy-MM-dd") & "',@Napomena," & _
                        IIf(CBool(dtGlava.Rows(0)("Zakljuceno")) = True, 1, 0) & "," & _
                        IIf(CBool(dtGlava.Rows(0)("Storno")) = True, 1, 0) & "," & _
                        "@UserOrg,'" & Format(dtGlava.Rows(0)("DatumOrg"), "yyyy-MM-dd") & "'," & _
                        "@UserZaklj,'" & Format(dtGlava.Rows(0)("DatumZaklj"), "yyyy-MM-dd") & "','" & _
                        Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0); SET IDENTITY_INSERT KalkulacijeG OFF"

            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@Napomena", dtGlava.Rows(0)("Napomena").ToString)
            ' The creating user is the current Windows user, not the original document's creator.
            cmd.Parameters.AddWithValue("@UserOrg", My.User.Name)
            cmd.Parameters.AddWithValue("@UserZaklj", dtGlava.Rows(0)("UserZaklj").ToString)
            cmd.ExecuteNonQuery()
            ' Parameters are cleared because the same command object is reused for every later
            ' statement.
            cmd.Parameters.Clear()

            br = lIDKalkulacije

            ' Items are renumbered 1..n in the original RB order, so gaps in the source numbering
            ' disappear.
            For bc = 0 To dtStavke.Rows.Count - 1
                ' Decimal values are concatenated as text, and commas are turned into dots so a
                ' culture-formatted value such as 12,5 reaches SQL as 12.5.
                sSQL = "Insert into KalkulacijeS (ID,RB,IDArtikla,ZadnjaCijena,FakturnaCijena," & _
                            "RbtZbroj,RbtOsnovni_P, RbtOsnovni_KN,RbtDodatni1_P, RbtDodatni1_KN,RbtDodatni2_P, RbtDodatni2_KN,RbtDodatni3_P, RbtDodatni3_KN,RbtDodatni4_P, " & _
                            "RbtDodatni4_KN,RbtDodatni5_P, RbtDodatni5_KN,UkupniRabat_P, UkupniRabat_KN,NC,Marza_P,Marza_KN,PDV_ID,PDV_P,PDV_KN,Ambalaza,MPC) " & _
                            "VALUES (" & br & "," & _
                        bc + 1 & "," & _
                        dtStavke.Rows(bc)("IDArtikla") & "," & _
                            Replace(dtStavke.Rows(bc)("ZadnjaCijena"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("FakturnaCijena"), ",", ".") & "," & _
                            IIf(CBool(dtStavke.Rows(bc)("RbtZbroj")) = True, 1, 0) & "," & _
                            Replace(dtStavke.Rows(bc)("RbtOsnovni_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtOsnovni_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni1_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni1_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni2_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni2_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni3_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni3_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni4_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni4_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni5_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("RbtDodatni5_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("UkupniRabat_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("UkupniRabat_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("NC"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("Marza_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("Marza_KN"), ",", ".") & "," & _
                            dtStavke.Rows(bc)("PDV_ID") & "," & _
                            Replace(dtStavke.Rows(bc)("PDV_P"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("PDV_KN"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("Ambalaza"), ",", ".") & "," & _
                            Replace(dtStavke.Rows(bc)("MPC"), ",", ".") & ")"

                cmd.CommandText = sSQL
                cmd.ExecuteNonQuery()
            Next
            ' Only header and items are covered by the transaction; supplier links and the closing
            ' step run after commit. Once committed, t_sql.Connection is Nothing, so the outer
            ' handler no longer rolls anything back.
            t_sql.Commit()

            'ažuriranje dobavljača na artiklima
            Try
                ' Errors while linking suppliers are shown to the user but do not stop the copy or
                ' change the return value.
                Dim dtArtikli As New DataTable
                'uzimamo distinct id-ove artikala
                cmd.CommandText = "Select KalkulacijeS.IDArtikla from KalkulacijeS " & _
                                                "where KalkulacijeS.ID=" & br & " group by IDArtikla"
                dr = cmd.ExecuteReader
                dtArtikli.Load(dr)

                For m = 0 To dtArtikli.Rows.Count - 1
                    'možda postoji prethodni dobavljač, pa briši prvo
                    cmd.CommandText = "DELETE FROM Artikli_Dobavljaci WHERE IDArtikla=" & dtArtikli.Rows(m)("IDArtikla") & " AND IDDobavljaca=" & IIf(Dobavljac <> -1, Dobavljac, dtGlava.Rows(0)("Dobavljac"))
                    cmd.ExecuteNonQuery()

                    cmd.CommandText = "Insert INTO Artikli_Dobavljaci (IDArtikla, IDDobavljaca) " & _
                                        "VALUES (" & dtArtikli.Rows(m)("IDArtikla") & "," & _
                                        IIf(Dobavljac <> -1, Dobavljac, dtGlava.Rows(0)("Dobavljac")) & ")"
                    cmd.ExecuteNonQuery()
                Next
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6256, "GREŠKA KOD ZAKLJUČENJA KALKULACIJE.") + vbCrLf + vbCrLf + ex.Message, MLString.ml_string(4415, "KOPIRANJE KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            KopirajKalkulaciju = BrojKalkulacije + 1

            ' Only the default-connection path closes the copy through ZakljuciKalkulaciju; if
            ' that fails, the copied rows are removed from the S, T and G tables, in that order,
            ' with the header last, and 0 is returned.
            If mConnectionString = "" Then
                If ZakljuciKalkulaciju(br, False, False) Then
                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                Else
                    cmd.CommandText = "DELETE FROM KalkulacijeS where ID=" & br
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DELETE FROM KalkulacijeT where ID=" & br
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DELETE FROM KalkulacijeG where ID=" & br
                    cmd.ExecuteNonQuery()

                    poruka_radim(True, "", "")
                    System.Windows.Forms.Application.DoEvents()
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), MLString.ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

                    KopirajKalkulaciju = 0
                End If

            Else
                ' On a foreign connection the document is not closed here; it is flagged with
                ' SmartCommStatus 2 only when the target MT is marked as Centrala. The lookup
                ' assumes a row exists for NovoMT.
                Dim dttemp2 As DataTable = SelectResult("Select Centrala from MT where MT=" & NovoMT, cnSQL, False)

                If dttemp2.Rows(0)("Centrala") = True Then
                    cmd.CommandText = "UPDATE KalkulacijeG set SmartCommStatus=2 where ID=" & br
                    cmd.ExecuteNonQuery()
                End If

            End If

            If cnSQL.State = ConnectionState.Open Then cnSQL.Close()

        Catch ex As Exception
            Try
                ' Rollback errors are swallowed so that the error message below is still shown and
                ' the connection is still closed.
                If t_sql IsNot Nothing AndAlso t_sql.Connection IsNot Nothing Then t_sql.Rollback()
            Catch
            End Try
            KopirajKalkulaciju = 0
            If cnSQL.State = ConnectionState.Open Then cnSQL.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6257, "Greška kod kopiranja kalkulacije na željena mjesta troška."))
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Returns the full Config table read through SelectResult without a specific connection.
    ''' </summary>
    Public Function Config() As DataTable
        Dim dt As DataTable
        dt = SelectResult("Select * from Config", Nothing, True)
        Config = dt
        dt = Nothing
    End Function

End Module
