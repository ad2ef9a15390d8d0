''' <summary>
''' Merges one article into another. The user picks the article to keep (txt_idOK) and the article
''' to remove (txt_idNOK), filling an empty box from the FindPLU lookup, and names are shown through
''' mNazivArtiklaTalvenor. btnNormativ keeps a comma-separated list of MT values in its Tag and
''' shows their names in lbl_MT. Button1_Click then works through one SqlTransaction on
''' myConnection: for each MT it copies the removed article's MT=-1 norm and its price-list rows to
''' the kept article, then repoints references and deletes the removed article. Any exception rolls
''' back every change.
''' </summary>
Public Class frm_spajanje_artikala

    ''' <summary>
    ''' Any key pressed in an empty box opens the lookup. The Tab that follows moves focus away,
    ''' which fires LostFocus and fills the name.
    ''' </summary>
    Private Sub txt_idOK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_idOK.KeyDown
        If txt_idOK.Text = "" Then
            txt_idOK.Text = frmFindPLU.FindPLU(0, 1, 2, 0, 3, 4, 999, 0, False, 999, Nothing)
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' The name is looked up only when focus leaves a non-empty box.
    ''' </summary>
    Private Sub txt_idOK_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_idOK.LostFocus
        If Len(txt_idOK.Text) > 0 Then
            txtNazivOK.Text = mNazivArtiklaTalvenor(txt_idOK.Text)
        End If
    End Sub

    Private Sub txt_idOK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_idOK.TextChanged

    End Sub

    Private Sub txt_idNOK_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_idNOK.KeyDown
        If txt_idNOK.Text = "" Then
            txt_idNOK.Text = frmFindPLU.FindPLU(0, 1, 2, 0, 3, 4, 999, 0, False, 999, Nothing)
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Unlike txt_idOK, the name here is refreshed on every text change, so each typed digit
    ''' triggers a lookup.
    ''' </summary>
    Private Sub txt_idNOK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_idNOK.TextChanged
        If Len(txt_idNOK.Text) > 0 Then
            txt_nazivNOK.Text = mNazivArtiklaTalvenor(txt_idNOK.Text)
        End If
    End Sub

    Private Sub btnNormativ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormativ.Click
        ' Tag is the only state shared with Button1_Click, which splits it again by commas. An
        ' empty result leaves lbl_MT unchanged.
        btnNormativ.Tag = frmFindMT.FindMT(999, 0)
        If btnNormativ.Tag <> "" Then
            Dim mt() As String
            mt = Split(btnNormativ.Tag, ",")
            Dim naziv As String
            naziv = ""
            Dim dt As DataTable = Nothing
            Dim i As Integer
            For i = 0 To UBound(mt)
                ' Each MT is queried separately and its first row's name is appended, so a Tag of
                ' "3,7" gives "name3, name7".
                dt = SelectResult("select NazivMT from MT where MT=" & mt(i), Nothing, True)
                naziv = naziv + dt.Rows(0).Item("NazivMT")
                If i < UBound(mt) Then
                    naziv = naziv & ", "
                End If
            Next
            lbl_MT.Text = naziv
        End If

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If moj_msgbox("Jeste li sigurni ?", "Spajanje artikala", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Compares numeric values, so "05" and "5" count as the same article, and two empty boxes
        ' (both Val 0) are rejected too.
        If Val(txt_idOK.Text) = Val(txt_idNOK.Text) Then
            moj_msgbox("Greška pri spajanju artikala !", "Spajanje", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Dim sqlComand As New System.Data.SqlClient.SqlCommand("", myConnection)
        ' Split on an empty Tag yields one empty element, so CLng fails inside the Try and the
        ' transaction is rolled back.
        Dim mt() As String = Split(btnNormativ.Tag, ",")
        Dim newidNorm As Long = -1
        ' oldidNorma is the removed article's MT=-1 norm id, or -1 when it has none.
        Dim dt As DataTable = SelectResult("select idNorm from NormG where MT=-1 and idartikla=" & Val(txt_idNOK.Text), Nothing, True)
        Dim oldidNorma As Integer
        If dt.Rows.Count > 0 Then
            oldidNorma = dt.Rows(0).Item("idNorm")
        Else
            oldidNorma = -1
        End If

        Dim transaction As SqlClient.SqlTransaction = Nothing
        ' BEGIN TRANSACTION 
        transaction = myConnection.BeginTransaction()
        ' One SqlCommand is reused for every statement, so its parameters and transaction carry
        ' across each CommandText change.
        sqlComand.Transaction = transaction

        Try
            sqlComand.Parameters.AddWithValue("@idOK", CLng(txt_idOK.Text))
            sqlComand.Parameters.AddWithValue("@idNOK", CLng(txt_idNOK.Text))
            sqlComand.Parameters.AddWithValue("@mt", 0L)

            Dim i As Integer
            For i = 0 To UBound(mt)
                ' The same @mt parameter is reassigned on each pass instead of being added again.
                sqlComand.Parameters("@mt").Value = CLng(mt(i))

                ' The norm is copied only if the removed article has an MT=-1 norm. The kept
                ' article's existing norm for this MT is deleted first, so it ends with a single
                ' norm per MT.
                If oldidNorma <> -1 Then
                sqlComand.CommandText = "delete from NormS where IdNorm in (select IDNorm from NormG where MT=@mt and idartikla=@idOK)"
                sqlComand.ExecuteNonQuery()

                sqlComand.CommandText = "delete from NormG where MT=@mt and idartikla=@idOK"
                sqlComand.ExecuteNonQuery()

                ' The batch copies the header and returns its new IDNorm through SCOPE_IDENTITY,
                ' which ExecuteScalar reads.
                sqlComand.CommandText = "insert into NormG (idartikla,mt,vrsta, aktivan,userorg,datumorg) select @idOK,@mt,vrsta,1,'spajanje artikala',getdate()" & _
                    " from NormG where idartikla=@idNOK and MT=-1; " & _
                    "select IDNorm from NormG where (IDNorm=SCOPE_IDENTITY())"
                newidNorm = sqlComand.ExecuteScalar

                ' Ingredient lines of the old norm are copied under the new id.
                sqlComand.CommandText = "Insert into NormS (IdNorm,IDSastojka,NormativNeto,NormativBruto)" & _
                        " select " & newidNorm & ",IdSastojka, NormativNeto, NormativBruto" & _
                        " from NormS where idNorm=" & oldidNorma
                sqlComand.ExecuteNonQuery()
                End If

                sqlComand.CommandText = "insert into spajanje_artikala (id_OK, id_NOK, mt_norm) values (@idOK,@idNOK,@mt)"
                sqlComand.ExecuteNonQuery()
                ' The kept article's prices for this MT are replaced only when the removed article
                ' has prices there. Otherwise its rows stay and the insert adds nothing.
                sqlComand.CommandText = "if exists(select IDArtikla from Cjenik where IDArtikla=@idNOK and MT=@mt) delete from cjenik where idartikla=@idOK and mt= @mt"
                sqlComand.ExecuteNonQuery()
                sqlComand.CommandText = "insert into cjenik (mt,kasa,idartikla,mpc1,mpc2,mpc3,mpc4,mpc5,nc,rabat,userkreiranja,datumkreiranja,aktivan,otvorenacijena) select @mt,kasa,@idOK,mpc1,mpc2,mpc3,mpc4,mpc5,nc,rabat,'spajanje artikala',getdate(),aktivan,otvorenacijena from cjenik where mt=@mt and idartikla=@idNOK"
                sqlComand.ExecuteNonQuery()
            Next
            'moramo ukloniti staru normu
            sqlComand.CommandText = "delete from NormS where IdNorm =" & oldidNorma
            ' Runs after the loop, so the source norm is still present for every MT pass.
            sqlComand.ExecuteNonQuery()

            sqlComand.CommandText = "delete from NormG where IdNorm =" & oldidNorma
            sqlComand.ExecuteNonQuery()

            ' Single quotes are doubled so the name survives inside the SQL literal.
            sqlComand.CommandText = "update Artikli set Naziv='" & Replace(txtNazivOK.Text, "'", "''") & "' where ID=@idOK"
            sqlComand.ExecuteNonQuery()

            ' Remaining norms owned by the removed article, and recipes using it as an ingredient,
            ' now point to the kept article.
            sqlComand.CommandText = "update NormG set idartikla=@idOK where IDArtikla=@idNOK"
            sqlComand.ExecuteNonQuery()

            sqlComand.CommandText = "update Norms set idsastojka=@idOK where idsastojka=@idNOK"
            sqlComand.ExecuteNonQuery()

            sqlComand.CommandText = "update MenuDesigner set idartikla=@idOK where idartikla=@idNOK"
            sqlComand.ExecuteNonQuery()

            sqlComand.CommandText = "update DnevnaPonuda set idartikla=@idOK where idartikla=@idNOK"
            sqlComand.ExecuteNonQuery()

            ' Deleted last, after every reference has been moved away.
            sqlComand.CommandText = "delete from Artikli where id=@idNOK"
            sqlComand.ExecuteNonQuery()

            sqlComand.Transaction.Commit()

            moj_msgbox("Artikli uspješno spojeni !", "Spajanje", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' Only the removed side is cleared, so another article can be merged into the same
            ' kept one. Tag is reset, so MTs must be picked again.
            txt_idNOK.Clear()
            txt_nazivNOK.Clear()
            btnNormativ.Tag = ""
            txt_idNOK.Select()
        Catch ex As Exception
            ' Rollback undoes every statement since BeginTransaction, and the form fields stay as
            ' they were.
            sqlComand.Transaction.Rollback()
            moj_msgbox("Greška pri spajanju artikala !", "Spajanje", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
