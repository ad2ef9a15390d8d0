' Handlers for the main form's ribbon buttons, kept in a partial class of that form. Most of them
' open another form as an MDI child of this window. The student meal import pulls three tables
' from the stored procedure daj_realizaciju_xica: headers, items and menu components. It turns
' each header row into one receipt in MprGlava with rows in MprStavke, mprmenu, MprNorm and
' MprPlacanja. It then marks the matching SC_Racuni rows as imported. The import stops before
' writing anything if any item has no mapped article id.
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens the default instance of the form parented to this MDI window; the other one-line
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub btnPodaci1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPodaci1.ItemClick
        frmPristigliPodaci.MdiParent = Me
        frmPristigliPodaci.Show()
    End Sub

    ''' <summary>
    ''' Answering No leaves without querying anything. Every later exit calls poruka_radim with True
    ''' and empty strings before showing its message box, so a new exit path should do the same.
    ''' </summary>
    Private Sub bb_uvoz_studentske_prehrane_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_uvoz_studentske_prehrane.ItemClick
        If moj_msgbox("Želite li uvesti podatke studentske prehrane ?", "Uvoz podataka", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then Exit Sub

        poruka_radim(False, "MOLIM PRIČEKAJTE", "Učitavam studentsku prehranu")

        Dim zaglavlje1 As DataSet = Nothing
        Dim detalj1 As DataTable
        Dim detaljStudentskaZadnji As DataTable
        Dim placanje1 As DataTable
        Dim tablice(2) As String
        Dim spArray(2) As SqlParameter

        ' The stored procedure receives @mt = -1, a null @datum and @status = 0, which are passed
        ' exactly as set here.
        spArray(0) = New SqlParameter("@mt", SqlDbType.Int)
        spArray(0).Value = -1
        spArray(1) = New SqlParameter("@datum", SqlDbType.[Date])
        spArray(1).Value = DBNull.Value
        spArray(2) = New SqlParameter("@status", SqlDbType.Int)
        spArray(2).Value = 0

        Try
            zaglavlje1 = SmartOffice.modSmartOffice.SelectDSFromSP("daj_realizaciju_xica", spArray, tablice, Nothing)
        Catch ex As Exception
            poruka_radim(True, "", "")
            moj_msgbox("Podaci studentske prehrane NISU učitani" & vbLf & ex.Message, "Uvoz podataka", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try
        ' At least three result tables are needed because Tables(0), (1) and (2) are read below.
        ' An empty header table ends the import with an information message.
        If zaglavlje1 Is Nothing OrElse zaglavlje1.Tables.Count < 3 OrElse zaglavlje1.Tables(0).Rows.Count = 0 Then
            poruka_radim(True, "", "")
            moj_msgbox("Nema podataka studentske prehrane za uvoz", "Uvoz podataka", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        detalj1 = zaglavlje1.Tables(0)
        detaljStudentskaZadnji = zaglavlje1.Tables(1)
        placanje1 = zaglavlje1.Tables(2)

        Dim brdok As DataTable = Nothing
        Dim xcomm As New SqlClient.SqlCommand("", myConnection)


        Dim smjena As Integer = -1
        Dim konobar As Integer = -1
        Dim napomena As String = ""

        Dim nemapiraniArtikli() As DataRow
        ' Item rows whose id is NULL have no local article mapping. Any such row blocks the whole
        ' import.
        nemapiraniArtikli = detaljStudentskaZadnji.Select("[id] is NULL")

        Dim stringOdabraniArtikli As String = ""

        If nemapiraniArtikli.Length > 0 Then
            For Each rw As DataRow In nemapiraniArtikli
                ' Duplicates are skipped by searching for "name  (number)" in the text built so
                ' far. An article that appears at several MT or Kasa values is therefore listed
                ' once, with the first MT and Kasa found.
                If InStr(stringOdabraniArtikli, rw("naziv_artikla") & "  (" & rw("brartikla") & ")") = 0 Then
                    stringOdabraniArtikli += vbLf & rw("naziv_artikla") & "  (" & rw("brartikla") & "), MT=" & rw("mt").ToString & ", Kasa=" & rw("kasa").ToString
                End If
            Next
            poruka_radim(True, "", "")
            moj_msgbox("Nemapirani artikli :" & vbLf & stringOdabraniArtikli, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        Else
            ' Each statement runs on myConnection with no transaction. If an exception is thrown
            ' partway, receipts already written stay in place while the message reports failure.
            Try
                For i = 0 To detalj1.Rows.Count - 1
                    poruka_radim(False, "MOLIM PRIČEKAJTE", "Učitavam studentsku prehranu " & detalj1.Rows(i)("kasa") & "/" & Format(detalj1.Rows(i)("datum"), "dd.MM.yyyy"))
                    ' The next receipt number is the highest BrRacuna for the same year, MT and
                    ' Kasa plus one, or 1 when none exist yet.
                    brdok = SelectResult("select isnull(max(BrRacuna),0) +1 Br from MprGlava where godina=" & detalj1.Rows(i)("Godina") & " and mt= " & detalj1.Rows(i)("MT") & " and Kasa=" & detalj1.Rows(i)("Kasa"), Nothing, True)


                    Dim bracun As Integer = brdok.Rows(0)("Br")
                    Dim bajtovi As Integer = -1

                    ' The receipt id joins fixed-width digit blocks: the last 3 digits of MT,
                    ' digits 3-4 of Godina, the last 3 of Kasa, the day of year and a 7-digit
                    ' receipt number. For example, MT 12, Kasa 5, day 45 and receipt 17 give 012,
                    ' the year digits, 005, 045 and 0000017. That makes 18 digits, which fit in a
                    ' Long.
                    Dim jirstr(4) As String
                    jirstr(0) = Microsoft.VisualBasic.Right(detalj1.Rows(i)("MT"), 3).ToString.PadLeft(3, "0")
                    jirstr(1) = Mid(detalj1.Rows(i)("Godina"), 3, 2).ToString.PadLeft(2, "0")
                    jirstr(2) = Microsoft.VisualBasic.Right(detalj1.Rows(i)("kasa"), 3).ToString.PadLeft(3, "0")
                    jirstr(3) = detalj1.Rows(i)("datum").dayofyear.ToString.PadLeft(3, "0")
                    jirstr(4) = Microsoft.VisualBasic.Right(bracun, 7).ToString.PadLeft(7, "0")
                    Dim zki_id As Long = CLng(String.Concat(jirstr))

                    ' IDENTITY_INSERT is switched on so the computed id can be written into
                    ' MprGlava. The same id links every child row written below. Many columns get
                    ' fixed values, with 'x_import' as a marker.
                    xcomm.CommandText = "SET IDENTITY_INSERT MprGlava ON; INSERT INTO MprGlava (id,godina,mt,kasa,z,brracuna,datum,sat,datumracuna,operater,kupac,brojr1,popust,stol,vrstareprez,loyalty,konobar,vrstacijene,zbo,exportzaklj,fakturirano,brojfakture,datumfakture,userfakture,export,napomena,godinafakture,tekst,dostava,dostavljac,lorrarenstatus,bezporeza,tecaj,smjena,konobarzakljucen,storno,tipgosta,sank,stornovezaid,zki,jir,paragonbrracun,smartcommstatus,nazivstola,ususpdv,pdvoslid,smartsrvstatus) values (" & zki_id & "," & detalj1.Rows(i)("Godina") & "," & detalj1.Rows(i)("mt") & "," & detalj1.Rows(i)("kasa") & ",-1," & bracun & ",'" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "','" & Format(detalj1.Rows(i)("sat"), "HH:mm") & "','" & Format(detalj1.Rows(i)("Datumracuna"), "yyyy-MM-dd") & "'," & konobar & "," & smjena & ",0,0,-1,0,0,0,0," & bajtovi & "," & "0,0,0,'1900-01-01','',0,'x_import',0,'',0,0,0,1,1,1,0,0,0,0,0,'x_import','x_import',0,2,'',1,-1,1); SET IDENTITY_INSERT MprGlava OFF"
                    xcomm.ExecuteNonQuery()
                    Dim stavka() As DataRow
                    ' The header's items are found by matching MT, kasa and date against the
                    ' header row. The date is compared as yyyy-MM-dd text.
                    stavka = detaljStudentskaZadnji.Select(" MT = " & detalj1.Rows(i)("mt") & " and kasa=" & detalj1.Rows(i)("kasa") & " and datum ='" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "'")
                    Dim redni As Integer = 1
                    ' Assigning Nothing to a Decimal gives 0, so the item total starts from zero.
                    Dim IZNOS_bruto As Decimal = Nothing
                    For Each stavki In stavka
                        ' Numbers are written through string conversion, so decimal commas are
                        ' replaced by dots for SQL; for example 2,5 becomes 2.5. Single quotes in
                        ' article names are doubled. redni numbers the items 1, 2, 3 within the
                        ' receipt.
                        xcomm.CommandText = "insert into MprStavke (id,brstavke,idartikla,vrsta,kolicina,nc,mpc,popust,ambalaza,nazivartikla,iznos,napomena,vrstacijene,id_hh,ukiznos,pdvstopa,ppstopa,idoper) values (" & zki_id & "," & redni & "," & stavki("id") & "," & stavki("vrsta") & "," & Replace(stavki("kolicina"), ",", ".") & ",0," & Replace(stavki("cijenasporezom"), ",", ".") & "," & "0,0,'" & Replace(stavki("naziv_artikla"), "'", "''") & "'," & Replace(stavki("iznos_s_porezom"), ",", ".") & ",'x_import',0,0," & Replace(stavki("iznos_s_porezom"), ",", ".") & "," & "-1,-1," & konobar & ")"
                        xcomm.ExecuteNonQuery()
                        ' A vrsta of 4 marks a menu item. Its components come from the third
                        ' result table, matched here by idMenu = brArtikla. Each component is
                        ' numbered from 1 in rbmenu and gets the menu item's quantity.
                        If stavki("vrsta") = 4 Then
                            Dim menustavke() As DataRow
                            menustavke = placanje1.Select("mt=" & detalj1.Rows(i)("mt") & " and kasa=" & detalj1.Rows(i)("kasa") & " and datum ='" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "' and idMenu = " & stavki("brArtikla"))
                            Dim ke As Integer = 1
                            For Each menus In menustavke
                                xcomm.CommandText = "insert into mprmenu (id,brstavke,rbmenu,menugrupa,idmenu,idartikla,kolicina,pdvid,ppid) values (" & zki_id & "," & redni & "," & ke & ",0," & stavki("id") & "," & menus("idArtikla") & "," & Replace(stavki("kolicina"), ",", ".") & ",0,0)"
                                xcomm.ExecuteNonQuery()
                                ke += 1
                            Next
                        End If

                        Dim normaArtikla As DataTable = Nothing

                        ' Norm rows come from DajNorm for plain items. Menus instead pass their
                        ' component rows, matched here by idMenu = id, to DajNormMenuArtikl. If no
                        ' component matches, normaArtikla stays Nothing and no norm rows are
                        ' written.
                        If stavki("vrsta") <> 4 Then
                            normaArtikla = DajNorm(stavki("mt"), CLng(stavki("id")))
                        Else
                            Dim menustavke() As DataRow
                            menustavke = placanje1.Select("mt=" & detalj1.Rows(i)("mt") & " and kasa=" & detalj1.Rows(i)("kasa") & " and datum ='" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "' and idMenu = " & stavki("id"))
                            If menustavke.Length > 0 Then
                                Dim tt As DataTable = menustavke.CopyToDataTable()
                                normaArtikla = DajNormMenuArtikl(stavki("mt"), tt)
                            End If
                        End If

                        If Not IsNothing(normaArtikla) Then
                            For j = 0 To normaArtikla.Rows.Count - 1
                                ' Norm rows with a null NormativNeto are skipped. Adding 0 turns
                                ' the value into a number before its decimal comma is replaced.
                                If Not IsDBNull(normaArtikla.Rows(j)("NormativNeto")) Then

                                    xcomm.CommandText = "INSERT Into MprNorm (ID,Brstavke,Kolicina,IDArtikla,IDSastojka,Normativ,NC) VALUES (" & zki_id & "," & redni & "," & Replace(stavki("kolicina"), ",", ".") & "," & normaArtikla.Rows(j)("idartikla") & "," & normaArtikla.Rows(j)("idSastojka") & "," & Replace(0 + normaArtikla.Rows(j)("NormativNeto"), ",", ".") & ",0)"
                                    xcomm.ExecuteNonQuery()
                                End If
                            Next
                        End If


                        IZNOS_bruto = IZNOS_bruto + stavki("iznos_s_porezom")
                        redni = redni + 1
                    Next
                    ' Payments are written only when the item sum equals the header gross exactly.
                    ' Otherwise the receipt and its items remain without MprPlacanja rows.
                    If IZNOS_bruto = detalj1.Rows(i)("iznos_s_porezom") Then


                        ' The gross is split into two payment rows: idplacanja 0 carries gross
                        ' minus subsidy and idplacanja 10 carries the subsidy. For example, 10,00
                        ' with a subsidy of 6,50 gives 3.50 and 6.50.
                        xcomm.CommandText = "insert into MprPlacanja (id,idplacanja,iznos,datum) values (" & zki_id & ",0," & Replace((detalj1.Rows(i)("iznos_s_porezom") - detalj1.Rows(i)("iznos_subvencije")), ",", ".") & ",'" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "')"
                        xcomm.ExecuteNonQuery()
                        xcomm.CommandText = "insert into MprPlacanja (id,idplacanja,iznos,datum) values (" & zki_id & ",10," & Replace((detalj1.Rows(i)("iznos_subvencije")), ",", ".") & ",'" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "')"
                        xcomm.ExecuteNonQuery()

                    End If
                    ' The source rows are marked imported for every header processed, whether or
                    ' not payments were written. They are keyed by institution number, register
                    ' number equal to kasa, and journal date.
                    xcomm.CommandText = "update SC_Racuni set imported=1 where matBrUstanove=" & detalj1.Rows(i)("matBrUstanove") & " and brRacunala=" & detalj1.Rows(i)("kasa") & " and datumDnevnika ='" & Format(detalj1.Rows(i)("datum"), "yyyy-MM-dd") & "'"

                    xcomm.ExecuteNonQuery()

                Next
                poruka_radim(True, "", "")
                moj_msgbox("Podaci studentske prehrane učitani", "Uvoz podataka", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                poruka_radim(True, "", "")
                moj_msgbox("Podaci studentske prehrane NISU učitani" & vbLf & ex.Message, "Uvoz podataka", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End Try

        End If
    End Sub

    Private Sub bb_financijski_indexi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_financijski_indexi.ItemClick

        frm_financijski_index_na_proslu_godinu.MdiParent = Me
        frm_financijski_index_na_proslu_godinu.Show()

    End Sub

    Private Sub bb_pregled_prometa_po_sankovima_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_prometa_po_sankovima.ItemClick
        frm_pregled_po_sankovima.MdiParent = Me
        frm_pregled_po_sankovima.Show()
    End Sub

    Private Sub bb_BH_knjiga_sanka_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_BH_knjiga_sanka.ItemClick
        frmBH_KnjigaSanka.MdiParent = Me
        frmBH_KnjigaSanka.Show()
    End Sub

    Private Sub bb_BH_kalkulacija_hrane_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_BH_kalkulacija_hrane.ItemClick
        frmBH_KalkulacijaHrane.MdiParent = Me
        frmBH_KalkulacijaHrane.Show()
    End Sub


    Private Sub bb_zalihe_po_identifikatorima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    ''' <summary>
    ''' Shows the identifier-based overview form as an MDI child of this window.
    ''' </summary>
    Private Sub bb_realizacija_po_identifikatorima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_realizacija_po_identifikatorima.ItemClick
        frmPregledPoIdentifikatorima.MdiParent = Me
        frmPregledPoIdentifikatorima.Show()

    End Sub

End Class
