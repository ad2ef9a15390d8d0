' Helpers for this module: one writes or removes MenuDesignerPriprema rows; the others show or
' close a wait splash screen, fetch an item's retail prices, show a message box and total a
' document's packaging. Database access goes through myConnection and SelectResult. Failures are
' caught, then traced or shown via moj_msgbox, and the caller gets False or Nothing. Call
' poruka_radim without kraj to show the wait form, and later with kraj = True to close it.
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports SmartSRVConector.FiskalnaKupoprodaja
Imports SmartSRVConector.ObjectPodataka
Imports SmartSRV.OPOS.DicsountSurcharge


Partial Module modSmartOffice

    ''' <summary>
    ''' A row is keyed by MT, Kasa, IDMenu, IdArtikla and VrijediOd. When brisanje is set, the row
    ''' is deleted; otherwise an existing row is updated, or a new one is inserted with Promjena =
    ''' 0. Only the group name is passed as a parameter; every other value is concatenated into the
    ''' SQL text.
    ''' </summary>
    Public Function AzurirajMenuDesignerPriprema(ByVal mMT As Long, ByVal mKasa As Integer, ByVal mIdMenu As Long, ByVal mIdArtikla As Long, ByVal mKolicina As Decimal, ByVal mGrupa As Integer, ByVal mNazivGrupe As String, ByVal mMin As Integer, ByVal mMax As Integer, ByVal mVrijediOd As Date, ByVal brisanje As Boolean) As Boolean
        Dim res As Boolean = False
        Try
            Dim Command As New SqlClient.SqlCommand()
            Dim Table As DataTable
            Command.Connection = myConnection


            If brisanje Then
                ' Here VrijediOd is formatted with an explicit 00:00:00 time, while the select,
                ' update and insert below use the date alone.
                Command.CommandText = "DELETE from MenuDesignerPriprema where MT=" & mMT & " and Kasa=" & mKasa & " and IDMenu=" & mIdMenu & " and IdArtikla=" & mIdArtikla & " and VrijediOd='" & Format(mVrijediOd, "yyyy-MM-dd 00:00:00") & "' "
                Command.ExecuteNonQuery()
            Else
                Table = SelectResult("SELECT * from MenuDesignerPriprema where MT=" & mMT & " and Kasa=" & mKasa & " and IDMenu=" & mIdMenu & " and IdArtikla=" & mIdArtikla & " and VrijediOd='" & Format(mVrijediOd, "yyyy-MM-dd") & "' ", Nothing, True)

                If Table.Rows.Count > 0 Then
                    ' CStr formats with the current culture, so a decimal comma is swapped for a
                    ' dot that SQL accepts, e.g. 1,5 becomes 1.5.
                    Command.CommandText = "UPDATE MenuDesignerPriprema set " & _
                                    "kolicina=" & CStr(mKolicina).Replace(",", ".") & ", Min=" & mMin & ", Max=" & mMax & ", Grupa=" & mGrupa & ", NazivGrupe=@NazivGrupe where MT=" & mMT & " and Kasa=" & mKasa & " and IDMenu=" & _
                                    mIdMenu & " and IdArtikla=" & mIdArtikla & " and VrijediOd='" & Format(mVrijediOd, "yyyy-MM-dd") & "' "
                Else
                    Command.CommandText = " INSERT INTO dbo.MenuDesignerPriprema " & "( MT ,Kasa ,IDMenu ,IDArtikla ,Kolicina ,Grupa ,NazivGrupe ,Promjena ,Min ,Max ,VrijediOd)  VALUES (" & mMT & "," & mKasa & "," & _
                                    mIdMenu & "," & mIdArtikla & "," & CStr(mKolicina).Replace(",", ".") & "," & mGrupa & ",@NazivGrupe,0," & mMin & "," & mMax & ",'" & Format(mVrijediOd, "yyyy-MM-dd") & "' )"

                End If
                ' If() substitutes an empty string for Nothing so the parameter always carries a
                ' value for both the UPDATE and the INSERT.
                Command.Parameters.AddWithValue("@NazivGrupe", If(mNazivGrupe, ""))
                Command.ExecuteNonQuery()
            End If

            ' Stays False when any step throws; the exception is written to the trace output.
            res = True
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine("AzurirajMenuDesignerPriprema: " & ex.ToString())
        End Try
        Return res

    End Function

    Sub poruka_radim(Optional ByVal kraj As Boolean = False, Optional ByVal naslov As String = "", Optional ByVal opis As String = "")
        If kraj Then
            SplashScreenManager.CloseForm(False)
        Else
            ' DoEvents lets the wait form paint its caption and description before the caller
            ' starts blocking work.
            SplashScreenManager.ShowForm(frm_radim, GetType(frm_radim), True, True, False)
            If naslov <> "" Then SplashScreenManager.Default.SetWaitFormCaption(naslov)
            If opis <> "" Then SplashScreenManager.Default.SetWaitFormDescription(opis)
            Application.DoEvents()
        End If

    End Sub

    Public Function Daj_trg_cijene(ByVal mt As Integer, ByVal idartikla As Long, Optional ByVal datum As Date = Nothing) As DataTable

        Dim dt As DataTable

        ' An omitted date arrives as the default Date value and is replaced by the current time.
        If datum = Nothing Then datum = Now

        Try
            ' The lookup is cut off at the end of that day, so a time of 10:15 becomes 23:59:59
            ' the same day and prices set later that day are included.
            dt = ZadnjaMpcTRG(mt, CDate(Format(datum, "yyyy-MM-dd 23:59:59")), idartikla)


            If IsNothing(dt) Then
                Return Nothing
            End If


            ' An empty table is reported as Nothing, so callers only need a single check for "no
            ' price".
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If


            Return dt

        Catch ex As Exception
            moj_msgbox(MLString.ml_string(6262, "GREŠKA DAJ_NC") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5710, "IZRAČUN ZALIHE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Function moj_msgbox(tekst As String, Optional caption As String = "", Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As MessageBoxIcon = MessageBoxIcon.Information, Optional defaultbutton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As MsgBoxResult
        ' The DialogResult is cast directly because its values match MsgBoxResult (OK, Cancel,
        ' Yes, No, etc.).
        Return CType(XtraMessageBox.Show(tekst, caption, buttons, icon, defaultbutton), MsgBoxResult)
    End Function

    Function prikaz_ambalaze(ByVal vrsta_dokumenta As Integer, ByVal id_dokumenta As Long) As DataTable
        Dim dtAmbalaze As DataTable

        Try

            ' Example: ulaz 10, izlaz 4, mpc 125, pdv_stopa 25, nc 80 gives razlika 6, net price
            ' 100, marza 6*(100-80)=120, pdv 6*25=150, mpv 750. Because of the left join, an item
            ' without an Artikli match gets null mpc, so marza, pdv and mpv are null.
            dtAmbalaze = SelectResult("select naziv, ulaz, izlaz, (ulaz-izlaz) razlika, nc, pdv_stopa, (ulaz-izlaz)*(mpc/(1+pdv_stopa/100) - nc) marza , " & _
                                              " (ulaz-izlaz)* (mpc-mpc/(1+pdv_stopa/100)) pdv, " & _
                                              " (ulaz-izlaz)*mpc mpv from ambalaza_inventar left join Artikli on ambalaza_inventar.id_artikla = artikli.ID where vrsta_dokumenta = " & vrsta_dokumenta & " and id_dokumenta = " & id_dokumenta, Nothing, True)

            Return dtAmbalaze
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine("prikaz_ambalaze: " & ex.ToString())
            Return Nothing
        End Try

    End Function


End Module
