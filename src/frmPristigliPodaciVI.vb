' Lists incoming VI document headers in a grid and lets the user take each one over as a local
' document or reject it. NapuniPristigleVI_glave loads the headers for a status filter chosen by
' three radio buttons. Cell buttons in the grid send a row either to KreirajVIDok, which picks the
' document type and next number for each goods kind and hands off to KreirajVIDokBaza, or to
' OdbaciVIDok. KreirajVIDokBaza runs the creating stored procedure and then closes the new
' document. Both paths look up the import database in the shared mVIIMPORT dictionary, and after
' every action, and after the detail dialog closes, the grid is reloaded with the filter that
' matches the checked radio button.
Imports System.Data.SqlClient
Public Class frmPristigliPodaciVI

    Private Sub frmPristigliPodaci_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The comparison evaluates as (KeyCode = Escape) = True, so only the Escape key closes the
        ' form.
        If e.KeyCode = Keys.Escape = True Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPristigliPodaci_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filter values are 0 = new, 1 = taken over and -1 = rejected. The loaded table must
        ' contain the "provjera" and "odbaci" columns, or the lines below throw. A failed stored
        ' procedure gives no table: the user is told and the columns are left as they are.
        Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(0)
        If Me.grdPristigliVI.DataSource Is Nothing Then
            Poruka(ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !"))
            Exit Sub
        End If
        ' These column keys are the ones ClickCellButton dispatches on, so renaming a column here
        ' means changing that handler as well.
        With Me.grdPristigliVI.DisplayLayout.Bands(0)
            .Columns("provjera").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            .Columns("provjera").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            .Columns("provjera").CellButtonAppearance.Image = My.Resources.down
            .Columns("provjera").CellButtonAppearance.ImageHAlign = Infragistics.Win.HAlign.Center

            .Columns("odbaci").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            .Columns("odbaci").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            .Columns("odbaci").CellButtonAppearance.Image = My.Resources.red_button_32x32
            .Columns("odbaci").CellButtonAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        End With
    End Sub

    Private Sub grdPristigliVI_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles grdPristigliVI.InitializeRow
        ' The same potpun_dok flag decides in ClickCellButton whether the "provjera" button
        ' creates a document or offers rejection. Red rows (0) cannot be taken over.
        If e.Row.Cells.Item("potpun_dok").Value = 0 Then
            e.Row.Appearance.ForeColor = Color.Red
        Else
            e.Row.Appearance.ForeColor = Color.Green
        End If
    End Sub

    Private Sub grdPristigliVI_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles grdPristigliVI.InitializeLayout
        e.Layout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.False
        Dim mColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
        With e.Layout.Bands(0)

            ' The summary needs the NBV_dok column in the loaded table, or the lookup fails.
            mColumn = .Columns("NBV_dok")
            ' The count check keeps the band to at most one "Ukupno" sum when the layout is
            ' initialized again for a new data source.
            If .Summaries.Count < 1 Then
                ' add a SummarySettings object to the band's Summaries collection
                '   with a Sum summary for the NBV_dok column
                Dim mySummary As Infragistics.Win.UltraWinGrid.SummarySettings
                mySummary = .Summaries.Add("Ukupno", Infragistics.Win.UltraWinGrid.SummaryType.Sum, mColumn)
                ' set a custom format (with 2 decimal places)
                mySummary.DisplayFormat = "{0:n2}"
                ' prevent centering
                mySummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            End If

            e.Layout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed

        End With

        ' A single band in vertical style shows only the header rows, with no nested child rows.
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        e.Layout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical

    End Sub

    ''' <summary>
    ''' Each handler reloads the grid with a fixed filter value: 0 here, 1 for rbPreuzeti and -1 for
    ''' rbOdbijeni.
    ''' </summary>
    Private Sub rbNovi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNovi.CheckedChanged
        Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(0)
    End Sub

    Private Sub rbPreuzeti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPreuzeti.CheckedChanged
        Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(1)
    End Sub

    Private Sub rbOdbijeni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOdbijeni.CheckedChanged
        Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(-1)
    End Sub

    Private Sub grdPristigliVI_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles grdPristigliVI.ClickCellButton
        ' The action is chosen by the key of the clicked button column. The row supplies
        ' DokumentiGlaID, MT, VrstaDok and vrsta_robe, which are converted with CLng, CInt and
        ' CStr.
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Cell.Row
        Dim Rezultat As DialogResult
        Dim mPoruka As String = ""
        If e.Cell.Column.Key = "provjera" Then
            ' Taking over is refused unless the "new" filter is active. The "odbaci" branch below
            ' has no such check, so rejection works under any filter.
            If rbNovi.Checked = False Then
                Poruka(ml_string(5492, "Možete preuzimati samo NOVE DOKUMENTE !!"))
                Exit Sub
            End If
            ' An incomplete document (potpun_dok = 0) is never created. The user is offered to
            ' reject it instead, and the flow is the same as the "odbaci" button.
            If oRow.Cells.Item("potpun_dok").Value = 0 Then
                Rezultat = CMessageBox.Show(ml_string(5493, "Želite li odbaciti poslani dokument"), ml_string(5494, "Povezivanje artikala!"), MessageBoxButtons.YesNo)
                If Rezultat = DialogResult.Yes Then
                    OdbaciVIDok(CLng(oRow.Cells.Item("DokumentiGlaID").Value), CLng(oRow.Cells.Item("MT").Value))
                    ' The nested If maps the checked radio button back to its filter value. In
                    ' this branch rbNovi is known to be checked, so it yields 0.
                    Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(If(rbNovi.Checked = True, 0, If(rbOdbijeni.Checked = True, -1, 1)))
                End If
            Else
                ' Exceptions from KreirajVIDok, such as those rethrown by the Zadnja* number
                ' lookups, are turned into the "not created" text followed by the exception
                ' message.
                Try
                    mPoruka = KreirajVIDok(CInt(oRow.Cells.Item("DokumentiGlaID").Value), CStr(oRow.Cells.Item("VrstaDok").Value), CLng(oRow.Cells.Item("MT").Value), CStr(oRow.Cells.Item("vrsta_robe").Value))
                Catch ex As Exception
                    mPoruka = ml_string(5497, "DOKUMENT NIJE KREIRAN !!") & vbCrLf & ex.Message
                End Try
                ' The grid is reloaded before the result message is shown, whether creation
                ' succeeded or not.
                Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(If(rbNovi.Checked = True, 0, If(rbOdbijeni.Checked = True, -1, 1)))
                Poruka(mPoruka)
            End If
        ElseIf e.Cell.Column.Key = "odbaci" Then
            Rezultat = CMessageBox.Show(ml_string(5493, "Želite li odbaciti poslani dokument"), ml_string(5494, "Povezivanje artikala!"), MessageBoxButtons.YesNo)
            If Rezultat = DialogResult.Yes Then
                OdbaciVIDok(CLng(oRow.Cells.Item("DokumentiGlaID").Value), CLng(oRow.Cells.Item("MT").Value))
                Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(If(rbNovi.Checked = True, 0, If(rbOdbijeni.Checked = True, -1, 1)))
            End If
        End If
    End Sub

    Private Sub grdPristigliVI_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles grdPristigliVI.DoubleClickRow
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow = e.Row


        ' The detail form gets the header ID through its constructor and the other header values
        ' through its fields. The conversions throw if any of these cells holds DBNull.
        Using frmDet As New frmPristigliPodaciVI_det(CInt(oRow.Cells.Item("DokumentiGlaId").Value))
            With frmDet

                .mMT = CStr(oRow.Cells.Item("NazivMT").Value)
                .mMTID = CLng(oRow.Cells.Item("MT").Value)
                .mDokBr = CStr(oRow.Cells.Item("BrojDok").Value)
                .mPartner = CStr(oRow.Cells.Item("partner").Value)
                .mDokDatum = CDate(oRow.Cells.Item("DatumDok").Value)
                .mIDpartnerMap = CLng(oRow.Cells.Item("idpartner").Value)
                .ShowDialog()
                ' Reloading after ShowDialog returns makes changes made in the detail form show up
                ' in the list. Using disposes the form afterwards.
                Me.grdPristigliVI.DataSource = NapuniPristigleVI_glave(If(rbNovi.Checked = True, 0, If(rbOdbijeni.Checked = True, -1, 1)))
            End With
        End Using


    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the stored procedure odbaci_VI_dok to reject document _id in the import database that
    ''' belongs to _MT.
    ''' </summary>
    Private Sub OdbaciVIDok(ByVal _id As Long, ByVal _MT As Long)
        Dim PostavkeParams(1) As SqlParameter
        Dim PostavkeCommands As New SqlCommand

        Dim NazivVIbaze As String = ""
        ' As when creating, the "JUPITER - UVOZ" entry takes precedence over the document MT's
        ' "SmartProxy;MT<MT>" entry.
        For Each _vi In mVIIMPORT
            ' Because mVIIMPORT is keyed uniquely, at most one "SmartProxy;MT" key can match, so
            ' this loop picks the same database as the ContainsKey checks in KreirajVIDokBaza.
            If _vi.Key = "JUPITER - UVOZ" Then
                NazivVIbaze = mVIIMPORT("JUPITER - UVOZ").Baza
                Exit For
            ElseIf _vi.Key = "SmartProxy;MT" & _MT.ToString Then
                NazivVIbaze = _vi.Value.Baza
            End If
        Next
        ' With no import database found, the rejection silently does nothing. Errors from the
        ' stored procedure are shown to the user.
        If NazivVIbaze = "" Then
            Exit Sub
        End If

        Try

            PostavkeParams(0) = New SqlParameter("@proxy_baza", SqlDbType.NVarChar)
            PostavkeParams(0).Value = NazivVIbaze
            PostavkeParams(1) = New SqlParameter("@IDdok", SqlDbType.BigInt)
            PostavkeParams(1).Value = _id

            ' A Nothing result from SelectFromSP counts as failure and the user sees a save error.
            ' The caller reloads the grid either way.
            If SelectFromSP("odbaci_VI_dok", PostavkeParams, Nothing) Is Nothing Then Poruka(ml_string(3298, "GREŠKA PRI SPREMANJU PODATAKA !"))
        Catch ex As Exception
            Poruka(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the user-facing result text. "02" documents become receipts (PRM), and any other
    ''' VrstaDok becomes an inbound transfer (MSU). Goods kind "U" and "T" each produce one
    ''' document, while "UT" produces two: a "U" one and then a "T" one.
    ''' </summary>
    Private Function KreirajVIDok(ByVal _idVIdok As Integer, ByVal _vrDok As String, ByVal _MT As Long, ByVal _vrstaRobe As String) As String
        Dim PostavkeParams(5) As SqlParameter
        Dim PostavkeCommands As New SqlCommand

        Dim nNoviBrDok As Long = 0
        Dim mIDNoviDok As Long = 0
        Dim mVrstaDok As String = ""

        KreirajVIDok = ""
        Dim mText As String = ""

        ' An unknown vrsta_robe matches no branch, so mText stays empty and the "not created" text
        ' is returned.
        If _vrDok = "02" Then
            'LOGIKA: za svake vrste robe jedna MSU i jedna Primka jer su one jedinstvene za svaki fakturirajući objekt
            'jedna msu primka

            If _vrstaRobe = "U" Then
                ' The next number is the current year's maximum for this MT plus 1. If the lookup
                ' throws, the error propagates and no document is created.
                nNoviBrDok = ZadnjaUGOPrimka(_MT) + 1
                ' The new ID is built as a string and converted to Long. It is MT padded to 5
                ' digits, the last two digits of the year, "0", then the number padded to 10
                ' digits. For MT 12 and a previous maximum of 41, it is "00012" + yy + "0" +
                ' "0000000042". That makes 18 digits, which fits in a Long.
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mVrstaDok = "PRM-U"
                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "U")
            ElseIf _vrstaRobe = "UT" Then
                nNoviBrDok = ZadnjaUGOPrimka(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mVrstaDok = "PRM-U"
                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "U")

                ' The receipt type for the "T" part comes from the MT's PRIMKAKALKULACIJA setting
                ' when remote connections exist. Otherwise it comes from a local registry setting
                ' read with GetSetting, where "1" means KAL-PRM-T. The type later decides which
                ' closing routine KreirajVIDokBaza calls.
                If OvaBaza.ImaUdaljeneKonekcije = True Then
                    If DictPostavkeRadaMT(_MT).MT_PRIMKAKALKULACIJA = True Then
                        mVrstaDok = "KAL-PRM-T"
                    Else
                        mVrstaDok = "PRM-T"
                    End If
                Else
                    If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                        mVrstaDok = "KAL-PRM-T"
                    Else
                        mVrstaDok = "PRM-T"
                    End If
                End If

                ' nNoviBrDok is overwritten here, so the final message reports only the number of
                ' the second document.
                nNoviBrDok = ZadnjaTRGPrimka(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                ' The results of both calls are joined with a space, for example
                ' "KREIRAN,ZAKLJUČEN KREIRAN".
                mText &= " " & KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "T")

            ElseIf _vrstaRobe = "T" Then
                nNoviBrDok = ZadnjaTRGPrimka(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")

                If OvaBaza.ImaUdaljeneKonekcije = True Then
                    If DictPostavkeRadaMT(_MT).MT_PRIMKAKALKULACIJA = True Then
                        mVrstaDok = "KAL-PRM-T"
                    Else
                        mVrstaDok = "PRM-T"
                    End If
                Else
                    If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                        mVrstaDok = "KAL-PRM-T"
                    Else
                        mVrstaDok = "PRM-T"
                    End If
                End If

                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "T")
            End If
        Else
            'msu

            mVrstaDok = "MSU"

            If _vrstaRobe = "U" Then
                nNoviBrDok = ZadnjaMedjuskladisnicaUlazUGO(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "U")
            ElseIf _vrstaRobe = "UT" Then
                nNoviBrDok = ZadnjaMedjuskladisnicaUlazUGO(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "U")

                nNoviBrDok = ZadnjaMedjuskladisnicaUlazTRG(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mText &= " " & KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "T")
            ElseIf _vrstaRobe = "T" Then
                nNoviBrDok = ZadnjaMedjuskladisnicaUlazTRG(_MT) + 1
                mIDNoviDok = _MT.ToString.PadLeft(5, "0") & Mid(Year(Now()), 3, 2).PadLeft(2, "0") & "0" & nNoviBrDok.ToString.PadLeft(10, "0")
                mText = KreirajVIDokBaza(_idVIdok, _vrDok, _MT, _vrstaRobe, mIDNoviDok, nNoviBrDok, mVrstaDok, "T")
            End If
        End If

        ' The number shown is the last one assigned. A non-empty mText can also be "KRIVA BAZA"
        ' from KreirajVIDokBaza, which is then shown after the number.
        If mText <> "" Then
            mText = ml_string(5495, "Dokument broj : ") & nNoviBrDok.ToString & ml_string(5496, " je ") & mText
        Else
            mText = ml_string(5497, "DOKUMENT NIJE KREIRAN !!")
        End If
        KreirajVIDok = mText


    End Function

    ''' <summary>
    ''' Creates one document through kreiraj_VI_dok and then closes it with the routine that fits
    ''' mVrstaDok. The result is "KRIVA BAZA" when no import database is found, "KREIRAN" when
    ''' creation succeeded, and "KREIRAN" plus the closing suffix when closing also succeeded. It is
    ''' empty after an exception.
    ''' </summary>
    Private Function KreirajVIDokBaza(ByVal _idVIdok As Integer, ByVal _vrDok As String, ByVal _MT As Long, ByVal _vrstaRobe As String, ByVal mIDNoviDok As Long, ByVal nNoviBrDok As Long, ByVal mVrstaDok As String, ByVal mVrRobe As String) As String

        Dim PostavkeParams(7) As SqlParameter
        Dim PostavkeCommands As New SqlCommand

        KreirajVIDokBaza = ""
        Dim NazivVIbaze As String = ""

        ' "JUPITER - UVOZ" takes precedence over the MT-specific "SmartProxy;MT<MT>" entry. With
        ' neither entry present, no stored procedure is run.
        If mVIIMPORT.ContainsKey("JUPITER - UVOZ") Then
            NazivVIbaze = mVIIMPORT("JUPITER - UVOZ").Baza
        ElseIf mVIIMPORT.ContainsKey("SmartProxy;MT" & _MT.ToString) Then
            NazivVIbaze = mVIIMPORT("SmartProxy;MT" & _MT.ToString).Baza
        Else
            KreirajVIDokBaza = "KRIVA BAZA"
            Exit Function
        End If

        Try


            ' Parameters in the same order as the array slots. _vrstaRobe and _vrDok are not sent;
            ' only mVrRobe ("U" or "T") and mVrstaDok are.
            PostavkeParams(0) = New SqlParameter("@proxy_baza", SqlDbType.NVarChar)
            PostavkeParams(0).Value = NazivVIbaze
            PostavkeParams(1) = New SqlParameter("@IDdok", SqlDbType.BigInt)
            PostavkeParams(1).Value = _idVIdok
            PostavkeParams(2) = New SqlParameter("@IDNewDok", SqlDbType.BigInt)
            PostavkeParams(2).Value = mIDNoviDok
            PostavkeParams(3) = New SqlParameter("@BrojDok", SqlDbType.BigInt)
            PostavkeParams(3).Value = nNoviBrDok
            PostavkeParams(4) = New SqlParameter("@MT", SqlDbType.BigInt)
            PostavkeParams(4).Value = _MT
            PostavkeParams(5) = New SqlParameter("@vrdok", SqlDbType.NVarChar)
            PostavkeParams(5).Value = mVrstaDok
            PostavkeParams(6) = New SqlParameter("@vrrobe", SqlDbType.NVarChar)
            PostavkeParams(6).Value = mVrRobe
            PostavkeParams(7) = New SqlParameter("@z", SqlDbType.BigInt)
            ' A DBNull from ZBO_Z is replaced by vbEmpty, which is VariantType.Empty with the
            ' value 0, so @z receives 0. Note that ZBO_Z is called twice.
            PostavkeParams(7).Value = If(IsDBNull(ZBO_Z(_MT)), vbEmpty, ZBO_Z(_MT))

            ' The stored procedure's return value is not examined. Only an exception keeps the
            ' result from becoming "KREIRAN".
            SelectFromSP("kreiraj_VI_dok", PostavkeParams, Nothing)
            KreirajVIDokBaza = ml_string(5498, "KREIRAN")

            ' The wait form is shown and DoEvents lets it paint before the closing call, which can
            ' take a while. Every branch below closes it again before continuing.
            My.Forms.frmRadim.Radim("P R I Č E K A J T E ...")
            My.Application.DoEvents()

            ' PRM-U and PRM-T both use ZakljuciPrimku and differ only in the third argument.
            ' KAL-PRM-T uses ZakljuciKalkulaciju, and anything else, meaning MSU here, uses
            ' ZakljuciMedjuskladisnicu.
            If mVrstaDok = "PRM-U" Then
                If ZakljuciPrimku(mIDNoviDok, False, False, False) = True Then
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                Else    'priprema primke nije završena uspješno
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                    CMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' On a failed close the user sees an error, but the function still returns
                    ' "KREIRAN", since the document itself was created.
                    Exit Function
                End If
            ElseIf mVrstaDok = "PRM-T" Then
                If ZakljuciPrimku(mIDNoviDok, False, True, False) = True Then
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                Else    'priprema primke nije završena uspješno
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                    CMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            ElseIf mVrstaDok = "KAL-PRM-T" Then
                If ZakljuciKalkulaciju(mIDNoviDok, False, False) = True Then
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                Else    'priprema primke nije završena uspješno
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                    CMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            Else
                If ZakljuciMedjuskladisnicu(mIDNoviDok, False, False, False) = True Then
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                Else    'priprema dokumenta nije završena uspješno
                    My.Forms.frmRadim.Close()
                    My.Application.DoEvents()
                    CMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            End If
            ' This is appended only when the closing call returned True.
            KreirajVIDokBaza &= ml_string(5499, ",ZAKLJUČEN")

        Catch ex As Exception
            ' Any exception in creation or closing shows this dialog and returns whatever text had
            ' been set by then.
            CMessageBox.Show(ml_string(5500, "GREŠKA PRI KREIRANJU DOKUMENTA !"), ml_string(5501, "KREIRANJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest "U" receipt number for this MT in the current year. With no such
    ''' receipts, Max gives DBNull and the result is 0, so the next number is 1. Errors are rethrown
    ''' to the caller.
    ''' </summary>
    Private Function ZadnjaUGOPrimka(ByVal _MT As Long) As Long
        Try
            Dim _broj As DataTable = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='U' and MT=" & _MT & " And Godina = " & Year(Now()), Nothing, True)
            If IsDBNull(_broj.Rows(0).Item("Br")) = True Then
                ZadnjaUGOPrimka = 0
            Else
                ZadnjaUGOPrimka = CLng(_broj.Rows(0).Item("Br"))
            End If
            _broj = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The same as ZadnjaUGOPrimka, but for the "T" warehouse kind, which has its own number
    ''' series.
    ''' </summary>
    Private Function ZadnjaTRGPrimka(ByVal _MT As Long) As Long
        Try
            Dim _broj As DataTable = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='T' and MT=" & _MT & " And Godina = " & Year(Now()), Nothing, True)
            If IsDBNull(_broj.Rows(0).Item("Br")) = True Then
                ZadnjaTRGPrimka = 0
            Else
                ZadnjaTRGPrimka = CLng(_broj.Rows(0).Item("Br"))
            End If
            _broj = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The highest inbound "U" transfer number for this MT as Dopremno in the current year, with 0
    ''' when there is none. Errors are rethrown.
    ''' </summary>
    Private Function ZadnjaMedjuskladisnicaUlazUGO(ByVal _MT As Long) As Long
        Try
            Dim _broj As DataTable = SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = 'U' and Dopremno = " & _MT & " And Godina = " & Year(Now()) & " and Ulaz = 1 ", Nothing, True)
            If IsDBNull(_broj.Rows(0).Item("Br")) = True Then
                ZadnjaMedjuskladisnicaUlazUGO = 0
            Else
                ZadnjaMedjuskladisnicaUlazUGO = CLng(_broj.Rows(0).Item("Br"))
            End If
            _broj = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The "T" counterpart of ZadnjaMedjuskladisnicaUlazUGO, with 0 for no rows and errors
    ''' rethrown.
    ''' </summary>
    Private Function ZadnjaMedjuskladisnicaUlazTRG(ByVal _MT As Long) As Long
        Try
            Dim _broj As DataTable = SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = 'T' and Dopremno = " & _MT & " And Godina = " & Year(Now()) & " and Ulaz = 1 ", Nothing, True)
            If IsDBNull(_broj.Rows(0).Item("Br")) = True Then
                ZadnjaMedjuskladisnicaUlazTRG = 0
            Else
                ZadnjaMedjuskladisnicaUlazTRG = CLng(_broj.Rows(0).Item("Br"))
            End If
            _broj = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function


    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub
End Class
