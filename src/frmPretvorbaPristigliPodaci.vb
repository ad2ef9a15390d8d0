' Lets the user map items of an incoming document to other articles and turn them into a new
' inter-warehouse receipt. Double-clicking a row's name cell picks the target article and copies
' the source quantity. btnZakljuci copies the header of document nudIDDokumenta into a new
' MedjusklG row. Inside one transaction it inserts an item for each mapped grid row and deletes
' the matching source item. The source header is deleted if no items remain, and
' frmPristigliPodaci is then refreshed. A second button closes the selected document of
' frmPristigliPodaci as it stands, after asking the user to confirm.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmPretvorbaPristigliPodaci

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPretvorbaPristigliPodaci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with no cell selected, since the double-click handler acts on the first row whose
        ' NazivArtiklaUGO cell is selected.
        dgv1.ClearSelection()
    End Sub

    Private Sub dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' Handles only the first row, top to bottom, whose NazivArtiklaUGO cell is selected. The
    ''' article ID comes from frmFindPLU.FindPLU, whose leading arguments match the nud values set
    ''' first. The name is then read from Artikli and the target quantity is copied from
    ''' KolicinaTRG.
    ''' </summary>
    Private Sub dgv1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Try
            Dim dtPLU As DataTable, i%
            frmFindPLU.nud0.Value = 2
            frmFindPLU.nud1.Value = 5
            frmFindPLU.nud2.Value = 3

            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999


            For i = 0 To dgv1.Rows.Count - 1
                If dgv1.Rows(i).Cells("NazivArtiklaUGO").Selected = True Then
                    dgv1.Rows(i).Cells("IDArtiklaUGO").Value = frmFindPLU.FindPLU(2, 5, 3, 0, 999, 999, 999, 0, False, 999, Nothing)
                    dtPLU = SelectResult("Select * From Artikli where ID=" & dgv1.Rows(i).Cells("IDArtiklaUGO").Value, Nothing, True)
                    dgv1.Rows(i).Cells("NazivArtiklaUGO").Value = dtPLU.Rows(0)("Naziv")
                    dgv1.Rows(i).Cells("KolicinaUGO").Value = dgv1.Rows(i).Cells("KolicinaTRG").Value

                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the highest RBMedjuskl among receipts (Ulaz = 1, VrstaSkladista 'U')
    ''' of the given Dopremno and Godina, or 1 when none exist, so numbering restarts per warehouse
    ''' and year.
    ''' </summary>
    Private Function ZadnjaMedjuskladisnica(ByVal mDopremno As Integer, ByVal mGodina As Integer) As Long
        Try
            Dim dtMedjuskUlazi As DataTable
            dtMedjuskUlazi = SelectResult("Select Max(RBMedjuskl) as Br from MedjusklG where VrstaSkladista = 'U' and Dopremno = " & mDopremno & " And Godina = " & mGodina & " and Ulaz = 1 ", Nothing, True)
            If IsDBNull(dtMedjuskUlazi.Rows(0)("Br")) Then
                ZadnjaMedjuskladisnica = 1
            Else
                ZadnjaMedjuskladisnica = dtMedjuskUlazi.Rows(0)("Br") + 1
            End If

            dtMedjuskUlazi = Nothing


        Catch ex As Exception
        End Try

    End Function
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        Dim sSQL As String = ""
        Dim cmd As New SqlCommand(sSQL, myConnection)
        Dim cmdStorno As New SqlCommand(sSQL, myConnection)
        Dim dw As DataTable
        Dim tx As SqlClient.SqlTransaction = Nothing
        Dim postojeNesnizeneStavke As Boolean
        Dim Porez2 As Decimal
        Dim IDGlave As Long = 0, IDGlaveMS As Long, Broj As Long
        Dim dtDataMS As DataTable

        Dim dtCijena As DataTable

        dw = New DataTable
        postojeNesnizeneStavke = False
        Porez2 = 0
        Dim i As Integer
        Try

            For i = 0 To dgv1.Rows.Count - 1
                ' A row counts as converted only when its IDArtiklaUGO is nonzero; with no such
                ' row the handler returns before touching the database.
                If dgv1.Rows(i).Cells("IDArtiklaUGO").Value <> 0 Then
                    postojeNesnizeneStavke = True
                    Exit For
                End If
            Next
            If postojeNesnizeneStavke = False Then
                Exit Sub
            End If



            dtDataMS = SelectResult("Select * from MedjusklG where ID=" & nudIDDokumenta.Value, Nothing, True)
            ' nudSpremanje is set only while the next receipt number is computed.
            nudSpremanje = True
            Broj = ZadnjaMedjuskladisnica(dtDataMS.Rows(0)("Dopremno"), dtDataMS.Rows(0)("Godina"))
            nudSpremanje = False
            ' Builds the new header ID from Dopremno padded to 5 digits, characters 3–4 of Godina,
            ' the literal "10" and Broj padded to 9 digits. Dopremno 12, Godina 2024 and Broj 7
            ' give 000122410000000007, stored as the Long 122410000000007.
            IDGlaveMS = CStr(dtDataMS.Rows(0)("Dopremno").ToString.PadLeft(5, "0") & Mid$(dtDataMS.Rows(0)("Godina"), 3, 2).PadLeft(2, "0") & "10" & Broj.ToString.PadLeft(9, "0"))

            ' IDENTITY_INSERT lets the composed ID be written instead of a generated one. Datum,
            ' Otpremno, Dopremno, Godina, Z and Napomena come from the source header, and the new
            ' row is an open (Zakljuceno 0), non-cancelled receipt of type 'U'.
            sSQL = "SET IDENTITY_INSERT MedjuSklG ON; " & "INSERT INTO MedjusklG (ID, Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno) " & _
            " VALUES (" & CStr(IDGlaveMS) & ",@Otpremno,@Dopremno,@Godina," & Broj & ",'" & Format(dtDataMS.Rows(0)("Datum"), "yyyy-MM-dd HH:mm:ss") & "',1,@Napomena,0,0,'U',@UserOrg,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',@Z,0,0); SET IDENTITY_INSERT MedjuSklG OFF"


            ' The header insert and every item insert and delete below share this transaction
            ' through cmd, so they commit or roll back together.
            tx = myConnection.BeginTransaction
            cmd.Transaction = tx
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@Otpremno", dtDataMS.Rows(0)("Otpremno"))
            cmd.Parameters.AddWithValue("@Dopremno", dtDataMS.Rows(0)("Dopremno"))
            cmd.Parameters.AddWithValue("@Godina", dtDataMS.Rows(0)("Godina"))
            cmd.Parameters.AddWithValue("@Z", dtDataMS.Rows(0)("Z"))
            cmd.Parameters.AddWithValue("@Napomena", dtDataMS.Rows(0)("Napomena").ToString)
            cmd.Parameters.AddWithValue("@UserOrg", My.User.Name & "")
            cmd.ExecuteNonQuery()
            ' cmd is reused for each statement, so its parameters must be cleared before the next
            ' command adds the same names again.
            cmd.Parameters.Clear()

            Dim m As Long
            m = IDGlaveMS

            For i = 0 To dgv1.Rows.Count - 1
                If dgv1.Rows(i).Cells("IDArtiklaUGO").Value <> 0 Then
                    dtCijena = SelectResultThread("Select * from Artikli where ID=" & dgv1.Rows(i).Cells("IDArtiklaUGO").Value)
                    ' The article's Porez value is stored as PDVID, and PDVStopa holds the rate
                    ' PDVStopa returns for it.
                    Porez2 = PDVStopa(dtCijena.Rows(0)("Porez"))

                    sSQL = "INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, UnesenaKolicina, UnesenaCijena, UdioJMJ, PDVID, PDVStopa, PDVIznos, EAN, IDArtiklaUlaz, VPCInterna, Marza, MarzaIznos )" & _
                    " VALUES (" & CStr(m) & "," & CStr(i + 1) & ",@IDArtikla,@Kolicina,0,@Kolicina,0,1,@PDVID,@PDVStopa,0,'',@IDArtikla,0,0,0)"
                    cmd.CommandText = sSQL
                    cmd.Parameters.AddWithValue("@IDArtikla", dgv1.Rows(i).Cells("IDArtiklaUGO").Value)
                    cmd.Parameters.AddWithValue("@Kolicina", CDec(dgv1.Rows(i).Cells("KolicinaUGO").Value))
                    cmd.Parameters.AddWithValue("@PDVID", dtCijena.Rows(0)("Porez"))
                    cmd.Parameters.AddWithValue("@PDVStopa", Porez2)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                    'Brisanje pretvorenih artikala
                    sSQL = "Delete from MedjusklS where IDGlave=" & nudIDDokumenta.Value & " and IDArtikla=@IDArtiklaTRG and BrStavke=(SELECT TOP 1 BrStavke FROM MedjusklS where IDGlave=" & nudIDDokumenta.Value & " and IDArtikla=@IDArtiklaTRG ORDER BY CASE WHEN Kolicina=@KolicinaTRG THEN 0 ELSE 1 END, BrStavke)"
                    ' This removes one line of the original document with this trade article ID,
                    ' preferring a line with the same quantity as the grid row. It runs in the
                    ' same transaction as the insert.
                    cmd.CommandText = sSQL
                    cmd.Parameters.AddWithValue("@IDArtiklaTRG", dgv1.Rows(i).Cells("IDArtiklaTRG").Value)
                    cmd.Parameters.AddWithValue("@KolicinaTRG", CDec(dgv1.Rows(i).Cells("KolicinaTRG").Value))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()

                End If
            Next

            tx.Commit()

            ' This runs after the commit, outside the transaction. The source header is removed
            ' only once all of its items have been converted away.
            dtDataMS = SelectResultThread("Select * from MedjusklS where IDGlave=" & nudIDDokumenta.Value)
            If dtDataMS.Rows.Count = 0 Then
                sSQL = "Delete from MedjusklG where ID=" & nudIDDokumenta.Value
                cmdStorno.CommandText = sSQL
                cmdStorno.ExecuteNonQuery()
            End If

            frmPristigliPodaci.Prikaz()

            ' The message shows the sequential number Broj, not the composed header ID.
            XtraMessageBox.Show(ml_string(5294, "MEĐUSKLADIŠNI ULAZ BROJ ") & Broj & ml_string(5295, " USPJEŠNO KREIRAN"), ml_string(5296, "KREIRANJE MEĐUSKLADIŠNOG ULAZA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Close()

        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so a failure after that point
            ' skips the rollback. A rollback happens only for errors raised inside the
            ' transaction.
            If tx IsNot Nothing AndAlso tx.Connection IsNot Nothing Then
                tx.Rollback()
            End If


            XtraMessageBox.Show(ml_string(5297, "GREŠKA PRI KREIRANJU MEĐUSKLADIŠNOG ULAZA"), ml_string(5296, "KREIRANJE MEĐUSKLADIŠNOG ULAZA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.Close()
        End Try
    End Sub

    Private Sub btnZakljuciTRGMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuciTRGMS.Click
        Try
            If XtraMessageBox.Show(ml_string(5298, "ŽELITE LI ZAKLJUČITI TRGOVAČKU MEĐUSKLADIŠNICU ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' Uses the ID of the first selected row in frmPristigliPodaci's grid, not this form's
            ' document, and refreshes that list afterwards.
            ZakljuciMedjuskladisnicu(CLng(frmPristigliPodaci.dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value), False, True, False)
            frmPristigliPodaci.Prikaz()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so this localizer applies to all DevExpress controls from
        ' then on, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
