' Recalculates one costing line's prices from whichever field the user changed, compares the line
' totals stored in the database with the header amounts, and handles clicks and deletion in the
' item grid. Prikaz works out the line's share of dependent costs, then the margin, wholesale
' price, VAT and retail price, each per unit and multiplied by quantity, and finally converts them
' into the foreign currency. Raspored sums cost and amount over every saved line of the current
' costing and colours the two totals by whether they match the header. Pressing Delete removes the
' selected line from three tables in one transaction, renumbers the lines after it, and reloads
' the grid.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Delegati"

    ''' <summary>
    ''' Racunanje i prikazivanje pri promjeni ILI Tecaja ILI Kolicine ILI cijene u Kunama
    ''' </summary>
    Sub Prikaz(ByVal PromijenjenoPolje As Integer)
        '1 nc, 2 marža, 3 VPC, 4 MPC,
        Dim MarzaP As Decimal
        Dim mc As SqlCommand
        Dim RS As DataTable = Nothing

        Dim NabavnaCijena As Decimal
        Dim NabavnaVrijednost As Decimal
        Dim Trosak As Decimal
        Dim ZavisniTrosakStavke As Decimal

        ZavisniTrosakStavke = 0
        NabavnaVrijednost = 0

        mc = New SqlCommand("", myConnection)

        ' Any exception, such as division by zero when the exchange rate, invoice value or
        ' purchase price is 0, is caught and the method returns quietly. Fields that would have
        ' been set after the failing line keep their old values.
        Try
            ZavisniTrosakStavke = nudZavisniTroskovi.Value

            NabavnaVrijednost = nudIznosRacuna.Value * nudTecaj.Value

            ' The header's dependent costs are split in proportion to this line's net price
            ' against the whole invoice value in local currency. For example, costs of 100, a net
            ' price of 50-10=40 and an invoice of 1000 at rate 1 give a cost of 4 per unit. This
            ' cost is only shown here and is not added to NabavnaCijena.
            Trosak = (ZavisniTrosakStavke * (nudFakturna.Value - nudRbt.Value)) / NabavnaVrijednost
            nudTrosak.Value = Trosak
            nudUKTrosak.Value = nudTrosak.Value * nudKolicina.Value


            ' All four branches start from the purchase price already shown in nudNC.
            NabavnaCijena = nudNC.Value
            Select Case PromijenjenoPolje

                Case 1 'NC

                    ' Case 1 keeps the margin percentage and derives the amount. For example, a
                    ' purchase price of 40 at 25% gives a margin of 10, a wholesale price of 50,
                    ' VAT at 25% of 12.5, and a retail price of 62.5 with no packaging.
                    MarzaP = NabavnaCijena * nudMarzaP.Value / 100

                    nudMarza.Value = MarzaP
                    nudUKMarza.Value = MarzaP * nudKolicina.Value
                    nudVPC.Value = NabavnaCijena + MarzaP
                    nudUKVPC.Value = nudVPC.Value * nudKolicina.Value

                    nudPDV.Value = ((NabavnaCijena + MarzaP) * nudPDVP.Value) / 100
                    nudUKPDV.Value = nudPDV.Value * nudKolicina.Value


                    nudMPC.Value = nudVPC.Value + nudPDV.Value + nudAmbalaza.Value
                    nudUKMPC.Value = nudMPC.Value * nudKolicina.Value

                Case 2 ' marža

                    ' Case 2 keeps the margin amount and derives the percentage from it.
                    MarzaP = nudMarza.Value

                    nudMarzaP.Value = MarzaP / NabavnaCijena * 100
                    nudUKMarza.Value = MarzaP * nudKolicina.Value
                    nudVPC.Value = NabavnaCijena + MarzaP
                    nudUKVPC.Value = nudVPC.Value * nudKolicina.Value

                    nudPDV.Value = ((NabavnaCijena + MarzaP) * nudPDVP.Value) / 100
                    nudUKPDV.Value = nudPDV.Value * nudKolicina.Value


                    nudMPC.Value = nudVPC.Value + nudPDV.Value + nudAmbalaza.Value
                    nudUKMPC.Value = nudMPC.Value * nudKolicina.Value

                Case 3 ' VPC

                    ' Case 3 treats the wholesale price as fixed, so the margin is the difference
                    ' between it and the purchase price.
                    MarzaP = nudVPC.Value - NabavnaCijena
                    nudMarza.Value = MarzaP
                    nudMarzaP.Value = MarzaP / NabavnaCijena * 100

                    nudUKMarza.Value = MarzaP * nudKolicina.Value
                    nudVPC.Value = NabavnaCijena + MarzaP
                    nudUKVPC.Value = nudVPC.Value * nudKolicina.Value

                    nudPDV.Value = ((NabavnaCijena + MarzaP) * nudPDVP.Value) / 100
                    nudUKPDV.Value = nudPDV.Value * nudKolicina.Value

                    nudMPC.Value = nudVPC.Value + nudPDV.Value + nudAmbalaza.Value
                    nudUKMPC.Value = nudMPC.Value * nudKolicina.Value

                Case 4 ' MPC

                    nudUKMPC.Value = nudMPC.Value * nudKolicina.Value

                    ' Case 4 works backwards from the retail price. Packaging is subtracted before
                    ' the VAT is removed, because the other cases add packaging after VAT. For
                    ' example, 62.5 with no packaging at 25% VAT gives 50, so the margin is 10 and
                    ' the percentage is 25.
                    nudVPC.Value = (nudMPC.Value - nudAmbalaza.Value) / (1 + (nudPDVP.Value / 100))
                    nudUKVPC.Value = nudVPC.Value * nudKolicina.Value

                    nudPDV.Value = (nudVPC.Value * nudPDVP.Value) / 100
                    nudUKPDV.Value = nudPDV.Value * nudKolicina.Value

                    nudMarza.Value = nudVPC.Value - NabavnaCijena
                    nudUKMarza.Value = nudMarza.Value * nudKolicina.Value
                    nudMarzaP.Value = nudMarza.Value / NabavnaCijena * 100


            End Select

            ' Foreign-currency fields are local amounts divided by the exchange rate. For example,
            ' a wholesale price of 75 at a rate of 7.5 shows as 10.
            nudCarina_Valuta.Value = nudCarina.Value / nudTecaj.Value
            nudTrosarina_Valuta.Value = nudTrosarina.Value / nudTecaj.Value
            nudTrosak_Valuta.Value = nudTrosak.Value / nudTecaj.Value
            nudMarza_Valuta.Value = nudMarza.Value / nudTecaj.Value
            nudVPC_Valuta.Value = nudVPC.Value / nudTecaj.Value
            nudPDV_Valuta.Value = nudPDV.Value / nudTecaj.Value
            nudAmbalaza_Valuta.Value = nudAmbalaza.Value / nudTecaj.Value

        Catch ex As Exception

        End Try

    End Sub

    Sub Raspored()

        Dim ZavisniTroskovi As Decimal
        Dim NabavnaVrijednost As Decimal
        Dim RasporedjeniTroskovi As Decimal
        Dim RasporedjeniIznos As Decimal
        Dim rs As DataTable


        ZavisniTroskovi = 0
        NabavnaVrijednost = 0
        RasporedjeniTroskovi = 0
        RasporedjeniIznos = 0

        ZavisniTroskovi = nudZavisniTroskovi.Value
        NabavnaVrijednost = nudIznosRacuna.Value * nudTecaj.Value

        'rasporedjeni troškovi
        If ZavisniTroskovi <> 0 Then
            ' The database is only queried when the header has dependent costs. Otherwise the
            ' distributed total stays 0.
            rs = SelectResult("Select sum(Kolicina*ZavisniTrosak) as Tr from KalkulacijeS INNER Join PrimkeS on KalkulacijeS.ID=PrimkeS.IDGlave and KalkulacijeS.RB=PrimkeS.BrStavke where KalkulacijeS.id=" & nudIDKalk.Value, Nothing, True)
            ' SUM over no matching lines returns NULL, so the total then stays 0.
            If Not IsDBNull(rs.Rows(0)("Tr")) Then
                RasporedjeniTroskovi = CDec(rs.Rows(0)("Tr"))
            End If
        End If

        'rasporedjeni iznos
        rs = SelectResult("Select sum((FakturnaCijena_Valuta-RbtOsnovni_Valuta)*Kolicina) as Izn from KalkulacijeS INNER Join PrimkeS on KalkulacijeS.ID=PrimkeS.IDGlave and KalkulacijeS.RB=PrimkeS.BrStavke where KalkulacijeS.id=" & nudIDKalk.Value, Nothing, True)
        If Not IsDBNull(rs.Rows(0)("Izn")) Then
            RasporedjeniIznos = CDec(rs.Rows(0)("Izn"))
        End If

        nudRasporedjeniTroskovi.Value = RasporedjeniTroskovi
        nudRasporedjeniIznos.Value = RasporedjeniIznos

        ' Light steel blue means the saved lines fully account for the header figure. Peach means
        ' they differ, in either direction.
        If nudZavisniTroskovi.Value = nudRasporedjeniTroskovi.Value Then
            nudRasporedjeniTroskovi.BackColor = Color.LightSteelBlue
        Else
            nudRasporedjeniTroskovi.BackColor = Color.PeachPuff
        End If

        If nudIznosRacuna.Value = nudRasporedjeniIznos.Value Then
            nudRasporedjeniIznos.BackColor = Color.LightSteelBlue
        Else
            nudRasporedjeniIznos.BackColor = Color.PeachPuff
        End If

    End Sub

#End Region

    Private Sub nudCarinaP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCarinaP.ValueChanged

    End Sub

    Private Sub nudRabatP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRabatP.ValueChanged


    End Sub

    ''' <summary>
    ''' A click shows the selected line for editing and locks the EAN field, so the barcode of an
    ''' existing line cannot be changed there.
    ''' </summary>
    Private Sub dgvPrimkaKalk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPrimkaKalk.Click

        txtEAN.Enabled = False
        PrikaziStavku()
        UcitajMPC_DrugeDrzave()

    End Sub

    Private Sub dgvPrimkaKalk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPrimkaKalk.KeyDown


        Dim mc As SqlCommand
        Dim ID As Long
        Dim RS, RS_Kalk As DataTable
        Dim MyTransaction As SqlTransaction

        ' This check runs for every key press in the grid, before the key itself is examined.
        If SmijeDOK_NaBazi(CLng(cboMT.SelectedValue), "KALK_TRG") = False Then

            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub

        End If

        'delete
        If e.KeyCode = Keys.Delete Then

            ' A disabled close button is taken to mean the document can no longer be edited, so
            ' nothing is deleted.
            If btnZakljuci.Enabled = False Then Exit Sub

            If dgvPrimkaKalk.Rows.Count = 0 Then Exit Sub

            If nudIDKalk.Value = 0 Then Exit Sub

            If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(4183, "Brisanje stavke"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            Dim MySql As String

            MySql = ""
            mc = New SqlCommand(MySql, myConnection)
            RS = New DataTable
            RS_Kalk = New DataTable
            ID = 0

            ' All six statements share one transaction. A failure at any point, including a
            ' missing selected row, rolls back the whole delete and renumbering.
            MyTransaction = myConnection.BeginTransaction()

            mc.Transaction = MyTransaction

            Try

                ' All six statements reuse the same three parameters, read once from the selected
                ' row before anything is deleted.
                mc.Parameters.AddWithValue("@ID", nudIDKalk.Value)
                mc.Parameters.AddWithValue("@RB", dgvPrimkaKalk.SelectedRows(0).Cells("RB").Value)
                mc.Parameters.AddWithValue("@IDArtikla", dgvPrimkaKalk.SelectedRows(0).Cells("IDArtikla").Value)

                MySql = "Delete from KalkulacijeS where ID=@ID and RB=@RB"
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                MySql = "Delete from PrimkeS where IDGlave=@ID and BrStavke=@RB"
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                MySql = "Update KalkulacijeS set RB=RB-1 where ID=@ID and RB > @RB"
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                MySql = "Update PrimkeS set BrStavke=BrStavke-1 where IDGlave=@ID and BrStavke > @RB"
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                'drzavne mpc
                MySql = "Delete from KalkulacijeS_Drzave where IDArtikla=@IDArtikla and RB=@RB and ID=@ID"
                ' Country retail prices are matched by article as well as line number, and are
                ' then renumbered the same way as the main lines.
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                MySql = "Update KalkulacijeS_Drzave set RB=RB-1 where ID=@ID and RB > @RB"
                mc.CommandText = MySql
                mc.ExecuteNonQuery()

                MyTransaction.Commit()

                ' The grid and country prices are reloaded only after the commit, so a rolled-back
                ' delete leaves the displayed data unchanged.
                Call PrikaziStavke(nudIDKalk.Value)
                Call UcitajMPC_DrugeDrzave()

                nudMPC2.Value = 0

            Catch ex As Exception

                MyTransaction.Rollback()

                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška pri brisanju stavke !", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub

    Private Sub nudFakturnaValuta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFakturnaValuta.ValueChanged

    End Sub

End Class
