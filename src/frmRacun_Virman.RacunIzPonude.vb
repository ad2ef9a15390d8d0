' Builds invoice lines from one or more chosen quotes, and records the packaging selected for the
' document. The quote button checks SmijeDOK_NaBazi, the partner, DozvolaOK and ZBO_Z. It saves
' the header when the invoice is new, copies each quote's lines through dodaj_ponudu, appends the
' quote numbers to the note, writes the note back and then refreshes the view. Each copied line
' looks up its article's PP id and that id's rate for the selected cboMT value. The packaging
' button gathers prices first, then replaces the document's packaging rows inside one transaction.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LockPeriod As Boolean = False
    Dim mFormLoaded As Boolean = False
    Dim Devizni As Boolean = False
    Dim IzracunatoDevizno As Boolean = False
    Dim IzracunatoDevizno1 As Boolean = False
    Dim mPostaviPartnera As Boolean = False
    Dim myPDV As Integer = 1
    Dim myPP As Boolean = False
    Dim mPostojiInventura As Boolean = False

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub racun_iz_ponude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_racun_iz_ponude.Click

        Dim cmd As SqlClient.SqlCommand
        Dim ponud() As String
        Dim i As Integer

        ' Stops before any dialog or write when SmijeDOK_NaBazi rejects an IZLAZ document for the
        ' selected cboMT value.
        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If nudIDPartner.Value = 0 Then
            poruka(MLString.ml_string(3341, "ODABERITE PARTNERA"))
            Application.DoEvents()
            nudIDPartner.Focus()
            Exit Sub
        Else

            ' Right 260 is checked for an invoice not yet saved (nudID is 0), and right 261 for
            ' one that already has an id.
            If nudID.Value = 0 Then  'NOVI RACUN
                If DozvolaOK(260, gUserID, True) = False Then
                    Exit Sub
                End If
            Else  'NOVA STAVKA - NOVI RACUN
                If DozvolaOK(261, gUserID, True) = False Then
                    Exit Sub
                End If
            End If

            'FISKALNA BLAGAJNA  - INTEGRACIJA
            If modSmartOffice.ZBO_Z(cboMT.SelectedValue) = Nothing Then
                poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Else

                ' FindPonuda returns the chosen quote ids as one comma-separated string, and Split
                ' always yields at least one element, so an empty first element means nothing was
                ' chosen.
                ponud = Split(frm_find_ponuda.FindPonuda(nudIDPartner.Value), ",")

                If ponud(0) = "" Then
                    Exit Sub
                End If
                ' The header must exist before lines are added, because dodaj_ponudu and the note
                ' update both use nudID.Value as the invoice id.
                If nudID.Value = 0 Then 'ukoliko je rac novi ubaci ga u glavu
                    spremi_glavu()
                End If
                ' Quotes are copied from the last chosen to the first, and each line takes the
                ' next free line number, so the lines of the last chosen quote come first on the
                ' invoice.
                For i = UBound(ponud) To 0 Step -1
                    Call dodaj_ponudu(ponud(i))
                Next i
                ' Builds the note suffix. For ids "7,9" it appends "Po ponudama: " followed by
                ' both quote numbers joined by ", ", while a single id gives "Po ponudi: " and one
                ' number. A line feed separates the suffix from any existing note.
                For i = 0 To UBound(ponud)
                    If i = 0 Then
                        If Not txtNapomena.Text = "" Then
                            txtNapomena.Text += vbLf
                        End If
                        If UBound(ponud) > 0 Then
                            txtNapomena.Text += "Po ponudama: "
                        Else
                            txtNapomena.Text += "Po ponudi: "
                        End If
                        txtNapomena.Text += brponude(ponud(i))
                    Else
                        txtNapomena.Text += ", " & brponude(ponud(i))
                    End If
                Next i
                ' The note is written directly because the header may already have been saved
                ' before the suffix was added.
                cmd = New SqlClient.SqlCommand("update VPRGlava set Napomena=@Napomena where id=@id", myConnection)
                cmd.Parameters.AddWithValue("@Napomena", txtNapomena.Text)
                cmd.Parameters.AddWithValue("@id", nudID.Value)
                cmd.ExecuteNonQuery()
                Call PostaviRacun()
                Call PrikaziStavke()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Formats the quote as number, slash, year; for example, number 12 gives "12/" followed by the
    ''' year. ExecuteScalar returns Nothing when no quote has this id.
    ''' </summary>
    Private Function brponude(ByVal idponude) As String
        Dim cmd As New SqlClient.SqlCommand("select convert(varchar,broj) + '/' + convert(varchar,godina) naz from ponudaG where id=@id", myConnection)
        cmd.Parameters.AddWithValue("@id", idponude)
        Return cmd.ExecuteScalar()

    End Function
    Private Sub dodaj_ponudu(ByVal idponude As Long)

        Dim dt_stavke, dt As DataTable
        Dim i As Integer

        ' Any failure stops copying the rest of this quote with an error message, and lines already
        ' saved stay on the invoice.
        Try

            ' Quote lines are read in their own line order, with the id concatenated into the SQL
            ' text.
            dt_stavke = SelectResult("Select * from PonudaS where id=" & idponude & " order by brstavke ", Nothing, True)
            For i = 0 To dt_stavke.Rows.Count - 1
                ' The highest line number is re-read for every row, so each saved line takes the
                ' next number, starting at 1 on an empty invoice because isnull turns no rows into
                ' 0.
                dt = SelectResult("select isnull(max(Brstavke),0) maks from VPRStavke where id=" & nudID.Value, Nothing, True)
                ' The last three arguments are the article's PP id, its rate, and vpc times the
                ' rate over 100; for example, vpc 50 with rate 4 gives 2. The empty string fills a
                ' slot the quote does not supply.
                spremi_stavku(nudID.Value, dt_stavke.Rows(i)("idartikla"), dt.Rows(0)("maks") + 1, dt_stavke.Rows(i)("mpc"), _
                              dt_stavke.Rows(i)("vpc"), dt_stavke.Rows(i)("kolicina"), dt_stavke.Rows(i)("nc"), nudTecaj.Value, _
                              dt_stavke.Rows(i)("fakturnacijena"), dt_stavke.Rows(i)("rabat"), dt_stavke.Rows(i)("rabatiznos"), dt_stavke.Rows(i)("marza"), dt_stavke.Rows(i)("marzaiznos"), _
                              dt_stavke.Rows(i)("pdvid"), dt_stavke.Rows(i)("pdvstopa"), dt_stavke.Rows(i)("ambalaza"), dt_stavke.Rows(i)("ean"), dt_stavke.Rows(i)("nazivartikla"), "", dt_stavke.Rows(i)("jmj"), pp_id(dt_stavke.Rows(i)("idartikla")), pp_stopa(pp_id(dt_stavke.Rows(i)("idartikla"))), (dt_stavke.Rows(i)("vpc") * pp_stopa(pp_id(dt_stavke.Rows(i)("idartikla")))) / 100)
            Next
        Catch ex As Exception
            poruka(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 when the article has no row or the read fails.
    ''' </summary>
    Private Function pp_id(ByVal idartikla As Long) As Integer
        Try
            Dim dt As DataTable
            dt = SelectResult("Select PP from Artikli where id=" & idartikla, Nothing, True)
            Return dt.Rows(0)("PP")

        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the rate for the PP id under the selected cboMT value; no row, a NULL rate that
    ''' cannot convert, or any error gives 0.
    ''' </summary>
    Private Function pp_stopa(ByVal id_pp As Long) As Decimal
        Try
            Dim cmd As New SqlClient.SqlCommand("Select stopa from mtpp where mt=@mt and ppid=@ppid", myConnection)
            cmd.Parameters.AddWithValue("@mt", cboMT.SelectedValue)
            cmd.Parameters.AddWithValue("@ppid", id_pp)
            Dim stopa As Object = cmd.ExecuteScalar()
            If stopa Is Nothing Then
                Return 0
            End If
            Return stopa

        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Sub btn_ambalaza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ambalaza.Click

        Dim dttemp_odabir As DataTable
        ' The document id is passed so the selection form can work with this document; 5 is also
        ' the vrsta_dokumenta used for the rows below.
        dttemp_odabir = frm_odabir_ambalaze.odabir_ambalaze(5, 1, nudID.Value) 'odabir ambalaze- prodaja
        ' Nothing is written when the selection returned Nothing or when btnZakljuci is disabled.
        If IsNothing(dttemp_odabir) Or btnZakljuci.Enabled = False Then 'provjera da je stiknta ok u formi za odabir, ako nije onda se ne unosi nista
            Exit Sub
        End If

        poruka_radim(False, "", "")

        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Dim message As String = ""
        Dim myTran As SqlClient.SqlTransaction = Nothing
        Dim dt_temp As New DataTable
        Dim i As Integer, x As Boolean
        Dim niz_Cijena() As Decimal, niz_MPC() As Decimal
        Dim dt_cijene As DataTable

        Try
            ReDim niz_Cijena(0)
            ReDim niz_MPC(0)

            'PRETHODNO NADJI CIJENE ARTIKALA
            For i = 0 To dttemp_odabir.Rows.Count - 1
                ReDim Preserve niz_Cijena(i), niz_MPC(i)

                'dohvati cijene
                dt_cijene = Daj_trg_cijene(cboMT.SelectedValue, dttemp_odabir.Rows.Item(i)("id"), Nothing)  'zadnja cijen po kojoj je isporucen na ovaj trg
                If dt_cijene Is Nothing Then
                    niz_Cijena(i) = 0
                    niz_MPC(i) = 0

                Else  'SA PDV-SA, dati u VPC
                    niz_Cijena(i) = dt_cijene.Rows.Item(0).Item("NC")
                    niz_MPC(i) = dt_cijene.Rows.Item(0).Item("MPC")

                End If


            Next

            'PO ZAVRSETKU PONOVNO OBRISI PRETHODNE STAVKE, te postavi mpc
            If nudID.Value = 0 Then

                myTran = myConnection.BeginTransaction()
                myCommand.Transaction = myTran

                ' spremanje glave
                x = spremi_glavu()


            Else

                myTran = myConnection.BeginTransaction()
                myCommand.Transaction = myTran

            End If

            ' All earlier packaging rows of this document are removed, so the new selection
            ' replaces them rather than adding to them.
            myCommand.CommandText = "Delete from ambalaza_inventar where vrsta_dokumenta=5 and id_dokumenta=@id_dokumenta"
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@id_dokumenta", nudID.Value)
            myCommand.ExecuteNonQuery()

            'ubaci sada one nove artikle
            For i = 0 To dttemp_odabir.Rows.Count - 1
                'od prije imam nc i mpc u nizu
                myCommand.CommandText = "Insert into ambalaza_inventar(vrsta_dokumenta,id_dokumenta,id_artikla, vrsta_artikla,ulaz,izlaz,nc,pdv_id,pdv_stopa,mpc) values (5,@id_dokumenta,@id_artikla,1,@ulaz,@izlaz,@nc,@pdv_id,@pdv_stopa,@mpc)"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@id_dokumenta", nudID.Value)
                myCommand.Parameters.AddWithValue("@id_artikla", dttemp_odabir.Rows.Item(i)("id"))
                myCommand.Parameters.AddWithValue("@ulaz", dttemp_odabir.Rows.Item(i)("ulaz"))
                myCommand.Parameters.AddWithValue("@izlaz", dttemp_odabir.Rows.Item(i)("izlaz"))
                myCommand.Parameters.AddWithValue("@nc", niz_Cijena(i))
                myCommand.Parameters.AddWithValue("@pdv_id", dttemp_odabir.Rows.Item(i)("pdv_id"))
                myCommand.Parameters.AddWithValue("@pdv_stopa", dttemp_odabir.Rows.Item(i)("pdv_stopa"))
                myCommand.Parameters.AddWithValue("@mpc", niz_MPC(i))
                myCommand.ExecuteNonQuery()

            Next



            ' Commit happens only after every insert has succeeded; afterwards the busy indicator
            ' closes and the button turns red.
            myCommand.Transaction.Commit()

            poruka_radim(True, "", "")

            btn_ambalaza.BackColor = Color.Red

        Catch ex As Exception
            ' On failure the busy indicator is closed, the error is shown and the transaction is
            ' rolled back; any rollback error is ignored, including the one raised when myTran was
            ' never opened.
            poruka_radim(True, "", "")
            poruka(ex.Message)
            Try
                myTran.Rollback()
            Catch ex2 As Exception

            End Try

        End Try


    End Sub


End Class
