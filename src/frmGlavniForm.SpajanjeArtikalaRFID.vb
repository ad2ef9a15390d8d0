' Ribbon handlers of the main MDI form, most of which attach a default form instance as an MDI
' child and show it. The article-merge form opens only when six document header tables are all
' empty. The RFID conversion rewrites loyalty card numbers and operator codes through RFIDConvert
' in one transaction on the shared myConnection, using mTransaction. A check item stores its state
' in the per-user VB settings store.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSplashScreen

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The six count queries run in order, and the first non-zero count jumps to pok. The merge
    ''' form is reached only when every count is zero, for example 0 rows in MprGlava, PrimkeG,
    ''' MedjusklG, PovratG, OtpisG and VPRGlava.
    ''' </summary>
    Private Sub bb_spajanje_artikala_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_spajanje_artikala.ItemClick

        Dim brojac As DataTable = SelectResult("select count(*) uk from MprGlava", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If

        brojac = SelectResult("select count(*) uk from PrimkeG", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If

        brojac = SelectResult("select count(*) uk from MedjusklG", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If

        brojac = SelectResult("select count(*) uk from PovratG", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If

        brojac = SelectResult("select count(*) uk from OtpisG", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If


        brojac = SelectResult("select count(*) uk from VPRGlava", Nothing, True)

        If brojac.Rows(0).Item("uk") > 0 Then
            GoTo pok
        End If


        frm_spajanje_artikala.MdiParent = Me
        frm_spajanje_artikala.Show()

        ' This Exit Sub keeps the success path from falling through into the pok error message.
        Exit Sub

pok:
        moj_msgbox("Ne možete spajati artikle na bazi u kojoj je bilo prometa !", "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Exit Sub

        frm_spajanje_artikala.MdiParent = Me
        frm_spajanje_artikala.Show()

    End Sub

    Private Sub bb_dostavljaci_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_dostavljaci.ItemClick

        frmDostavljaci.MdiParent = Me
        frmDostavljaci.Show()

    End Sub


    Private Sub bc_bez_B2B_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bc_bez_B2B.CheckedChanged
        ' The value goes under the assembly name, section "Param", key "BezB2B", as "1" when
        ' checked and "0" otherwise.
        SaveSetting(My.Application.Info.AssemblyName, "Param", "BezB2B", IIf(bc_bez_B2B.Checked = True, "1", "0"))
    End Sub

    Private Sub bb_otpremnica_trg_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otpremnica_trg.ItemClick

        ' Closing a visible instance means the settings below are applied to the default instance
        ' the next access returns, not to a form already on screen.
        If frmRacun_Virman.Visible = True Then
            frmRacun_Virman.Close()
        End If

        frmRacun_Virman.MdiParent = Me
        ' These settings set up the shared invoice form as a delivery note: the otpremnica and trg
        ' boxes are checked, konsignacija is cleared, and the foreign-currency, export and
        ' exemption controls are hidden.
        frmRacun_Virman.chkOtpremnica.Checked = True
        frmRacun_Virman.chkKonsignacija.Checked = False
        ' The window title comes only from resource 3000, because ml_string does not use the
        ' second argument.
        frmRacun_Virman.Text = MLString.ml_string(3000, "Otpremnica - izdatnica")
        frmRacun_Virman.chkDevizni.Visible = False
        frmRacun_Virman.gbIzvoz.Visible = False
        frmRacun_Virman.chkTrg.Checked = True
        frmRacun_Virman.lblOslobodjenje.Visible = False
        frmRacun_Virman.cboOslobodjenja.Visible = False
        frmRacun_Virman.Show()

    End Sub

    Private Sub bb_stanje_zaliha_trg_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_zaliha_trg.ItemClick

        frmStanjeZalihaTRG.MdiParent = Me
        frmStanjeZalihaTRG.Show()

    End Sub

    Private Sub bb_knjiga_prometa_ugostiteljstvo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_knjiga_prometa_ugostiteljstvo.ItemClick

        frm_knjiga_prometa_ugo.MdiParent = Me
        frm_knjiga_prometa_ugo.Show()

    End Sub

    Private Sub bb_prodaja_po_grupama_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_po_grupama.ItemClick

        frm_pregled_prodaje_po_grupama.MdiParent = Me
        frm_pregled_prodaje_po_grupama.Show()

    End Sub

    Private Sub bb_konzumcija_osoblja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_konzumcija_osoblja.ItemClick

        frm_konzumacija_personal.MdiParent = Me
        frm_konzumacija_personal.Show()

    End Sub

    Private Sub BarButtonItem2_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick

        ' Answering No leaves before any database work is started.
        If moj_msgbox("Jeste li sigurni ?", "RFID konverzija", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = vbNo Then
            Exit Sub
        End If

        ' This call is paired with the poruka_radim(True, ...) calls in both the success and the
        ' error branch below.
        poruka_radim(False, "", "")

        ' One command object is reused for every row, and BeginTransaction requires myConnection
        ' to be open already.
        Dim myCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("", myConnection)

        ' Every card update uses this one transaction and is committed once, after both tables. An
        ' error, including a failed row update, rolls back the work done so far.
        mTransaction = myConnection.BeginTransaction()
        myCommand.Transaction = mTransaction

        Try

            Dim tmpPom As DataTable = SelectResultNew("select kartica from LoyalityCard", False)

            For i As Integer = 0 To tmpPom.Rows.Count - 1

                ' If one row's update fails, the error is passed on and the whole conversion
                ' is rolled back.
                Try

                    ' The update matches by value, so duplicate card numbers are all converted by
                    ' the first row that holds them. Later rows with the same old value then match
                    ' only rows whose converted value is still that old value.
                    myCommand.CommandText = "Update LoyalityCard set kartica=@nova where kartica=@stara"
                    ' The parameters are cleared because the same command is reused for every row;
                    ' otherwise the second AddWithValue of @nova would fail as a duplicate name.
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@nova", RFIDConvert(tmpPom.Rows(i).Item("kartica")))
                    myCommand.Parameters.AddWithValue("@stara", tmpPom.Rows(i).Item("kartica"))
                    myCommand.ExecuteNonQuery()

                Catch ex As Exception
                    Throw
                End Try

            Next

            ' Operators with an empty code are left out, so only non-empty codes are converted.
            tmpPom = SelectResultNew("select sifra from operateri where sifra <> ''", False)

            For i As Integer = 0 To tmpPom.Rows.Count - 1

                Try

                    myCommand.CommandText = "Update operateri set sifra=@nova where sifra=@stara"
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@nova", RFIDConvert(tmpPom.Rows(i).Item("sifra")))
                    myCommand.Parameters.AddWithValue("@stara", tmpPom.Rows(i).Item("sifra"))
                    myCommand.ExecuteNonQuery()

                Catch ex As Exception
                    Throw
                End Try

            Next

            ' The commit happens only after both tables are converted, so a failure in the
            ' operator loop also undoes the card updates.
            mTransaction.Commit()

            poruka_radim(True, "", "")

            moj_msgbox("OK", "RFID convert", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The rollback undoes every update made so far in both tables before the error message
            ' is shown.
            mTransaction.Rollback()
            moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_def_sheme_knjiz.ItemClick

        frmVKDefinicija.MdiParent = Me
        frmVKDefinicija.Show()

    End Sub

    Private Sub bb_grupe_konta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_grupe_konta.ItemClick
        frm_grupe_konta_pregled.MdiParent = Me
        frm_grupe_konta_pregled.Show()
    End Sub

End Class
