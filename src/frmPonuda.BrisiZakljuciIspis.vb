' Handles three actions on the offer form: deleting or cancelling (storno) the current offer,
' closing it, and printing it. Delete and storno share one button, and its caption decides which
' one runs. Every change first checks that the document may be processed on this database and that
' a fiscal day is open, then asks for a permission code and a confirmation. Deleting removes rows
' from PonudaS, PonudaValuta and PonudaG in one transaction. Storno and closing instead update
' flags, dates and the user name on the PonudaG row, and afterwards the form is refreshed through
' PostaviRacun.
Imports DevExpress.XtraEditors

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click

        ' The database check and the fiscal-day check come before any prompt, so the user is never
        ' asked to confirm an action that cannot run.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        End If
        ' The caption selects the path. When it equals the localized "Briši" the offer is deleted
        ' (permission 261); any other caption cancels it (permission 263).
        If btnBriši.Text = ml_string(296, "Briši") Then
            If Not DozvolaOK(261, gUserID, True) Then Exit Sub
            ' -- BRISANJE--
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4038, "BRISANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim mCommand As New SqlClient.SqlCommand
            Try
                mCommand.Connection = myConnection
                ' All three deletes share this transaction, so they commit together or the catch
                ' rolls them all back. The item and currency rows go before the PonudaG header
                ' row.
                Dim myTrans As SqlClient.SqlTransaction = myConnection.BeginTransaction
                mCommand.Transaction = myTrans
                mCommand.CommandText = "Delete FROM PonudaS WHERE ID =" & nudID.Value
                mCommand.ExecuteNonQuery()
                mCommand.CommandText = "Delete FROM PonudaValuta WHERE ID =" & nudID.Value
                mCommand.ExecuteNonQuery()

                mCommand.CommandText = "Delete FROM PonudaG WHERE ID =" & nudID.Value
                mCommand.ExecuteNonQuery()
                myTrans.Commit()
                ' The form is refreshed only after a successful commit. If the delete fails, the
                ' screen still shows the offer.
                PostaviRacun()
                PrikaziStavke()
                NovaStavka()
                cboMT.Select()
                Poruka(ml_string(4840, "PONUDA USPJEŠNO OBRISANA"))
            Catch ex As Exception
                If mCommand.Transaction IsNot Nothing Then mCommand.Transaction.Rollback()
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(4841, "BRISANJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            If Not DozvolaOK(263, gUserID, True) Then Exit Sub
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4842, "STORNIRANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' -- STORNIRANJE --
            Dim SQL As String = ""
            ' SQL is empty here; the real command text is assigned inside the branch below.
            Dim mCommand As New SqlClient.SqlCommand(SQL, myConnection)
            Dim mDatumZaklj As Date = ZBO_Datum(cboMT.SelectedValue)

            Try
                Dim mTrans As SqlClient.SqlTransaction
                mTrans = myConnection.BeginTransaction
                mCommand.Transaction = mTrans

                ' FiskalniDan defaults to "1" when the setting is missing. When it is on,
                ' DatumStorno joins the fiscal day's date with the current time of day, so a
                ' storno at 14:05:30 gets the fiscal date at 14:05:30. When it is off, DatumStorno
                ' copies the offer's own Datum column. In both cases RealDatumStorno records the
                ' actual current moment.
                If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                    SQL = "Update PonudaG SET Storno=1,DatumStorno='" & Format(mDatumZaklj, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "', UserStorno=@UserStorno,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & nudID.Value
                    ' The user name is passed as a parameter, while the dates and the ID are
                    ' written directly into the SQL text.
                    mCommand.Parameters.AddWithValue("@UserStorno", My.User.Name)
                    mCommand.CommandText = SQL : mCommand.ExecuteNonQuery()
                Else
                    SQL = "Update PonudaG SET Storno=1,DatumStorno=Datum, UserStorno=@UserStorno,RealDatumStorno='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & nudID.Value
                    mCommand.Parameters.AddWithValue("@UserStorno", My.User.Name)
                    mCommand.CommandText = SQL : mCommand.ExecuteNonQuery()
                End If

                mCommand.Transaction.Commit()
                Poruka(ml_string(4843, "PONUDA USPJEŠNO STORNIRANA"))
            Catch ex As Exception
                If mCommand.Transaction IsNot Nothing Then mCommand.Transaction.Rollback()
                XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !"), ml_string(4844, "STORNIRANJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Unlike in the delete path, the refresh runs whether the storno succeeded or failed.
            PostaviRacun()
            PrikaziStavke()
            NovaStavka()
            cboMT.Select()
        End If
    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click


        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If


        If Not DozvolaOK(262, gUserID, True) Then Exit Sub

        ' The message box returns OK, which is never None, so an offer with no items always stops
        ' here.
        If dgvRacuni.RowCount = 0 Then
            If XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.None Then Exit Sub
        End If

        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !")) : Exit Sub
        End If


        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim SQL As String = ""
        Dim mCommand As New SqlClient.SqlCommand(SQL, myConnection)
        ' The offer must exist in PonudaG, and its Datum is needed when fiscal-day mode is off.
        Dim mTable As DataTable = SelectResult("select Datum from PonudaG where ID=" & nudID.Value, Nothing, True)
        If mTable.Rows.Count = 0 Then
            XtraMessageBox.Show(ml_string(4845, "ID PONUDE ") & nudID.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(4833, "PONUDA"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End If

        Dim mDatumZaklj As Date = ZBO_Datum(cboMT.SelectedValue)

        Dim mFiskalniDan As Boolean = If(GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1", True, False)
        ' Both IIf branches are evaluated, so the row's Datum is formatted even in fiscal mode.
        ' The chosen date string plus the current time is then converted to a Date; closing at
        ' 09:15:00 uses either the fiscal date or the offer date at 09:15:00.
        Dim mDatumFiskDan As Date = IIf(mFiskalniDan, mDatumZaklj & " " & Format(Date.Now, "HH:mm:ss"), Format(mTable.Rows(0).Item("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))


        ' No transaction is started for closing, so the Transaction check in the catch finds
        ' Nothing.
        Try
            ' Sets Zakljuceno and SmartCommStatus to 1. DatumZaklj comes from mDatumFiskDan, and
            ' RealDatumZaklj is the actual current moment.
            SQL = "Update PonudaG SET Zakljuceno=1,SmartCommStatus=1,DatumZaklj='" & Format(mDatumFiskDan, "yyyy-MM-dd HH:mm:ss") & "', " & _
                        "UserZaklj=@UserZaklj,RealDatumZaklj='" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE ID=" & nudID.Value
            mCommand.Parameters.AddWithValue("@UserZaklj", My.User.Name)
            mCommand.CommandText = SQL : mCommand.ExecuteNonQuery()
            Poruka(ml_string(4846, "PONUDA USPJEŠNO ZAKLJUČENA"))
        Catch ex As Exception
            If mCommand.Transaction IsNot Nothing Then mCommand.Transaction.Rollback()
            XtraMessageBox.Show(ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbCrLf & ex.Message, ml_string(4847, "ZAKLJUČENJE PONUDE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        PostaviRacun()
        ' After closing, EAN entry is re-enabled and focus returns to cboMT.
        txtEAN.Enabled = True
        cboMT.Focus()

    End Sub

    Private Sub btnIspis_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Slovenia has its own print routine; every other country uses IspisPonuda.
        If mDrzava = Drzave.Slovenija Then 'Slovenia
            IspisPonuda_SLO()
        Else
            IspisPonuda()
        End If
    End Sub
End Class
