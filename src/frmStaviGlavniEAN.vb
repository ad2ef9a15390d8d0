' Maintains the main EAN flag of articles and copies the flagged code onto stored document lines.
' The first action walks every row of the EAN table and, for each article, leaves exactly one row
' with GlavniEan set. The second action rewrites the EAN column of several document line tables
' from those flagged rows inside one transaction. That second action depends on the first, because
' its joins expect one flagged row per article. Both actions refuse to run unless OvaBaza.IsGlavna
' is true, and both disable the three buttons while working and enable them again on success or
' failure.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors


Public Class frmStaviGlavniEan
    ''' <summary>
    ''' Normalizes GlavniEan per article. The statements run directly on myConnection with no
    ''' transaction, so any rows updated before an exception stay changed.
    ''' </summary>
    Private Sub btnAzuriraj_Click(sender As System.Object, e As System.EventArgs) Handles btnAzuriraj.Click
        Dim SQL, SqlDODir As String
        Dim CMD1 As SqlClient.SqlCommand
        Dim Odgovor_TR As SqlClient.SqlTransaction
        Dim Dt1, Dt2, Dt5 As DataTable
        Dim im, i, ip, k, l, z As Integer
        Dim Da1 As Boolean
        ' Guard for the main database; it returns before any UI change, so the buttons stay
        ' enabled.
        If (OvaBaza.IsGlavna = False) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        SqlDODir = ""
        CMD1 = New SqlClient.SqlCommand("", myConnection)
        Da1 = False
        Try
            ' Dt1 has one row per EAN, not per article, so an article with three codes is visited
            ' three times. After the first visit it has exactly one flagged row, so the later
            ' visits fall into the Dt5 count of one and change nothing.
            Dt1 = SelectResult("Select * from ean order by idartikla,ean", Nothing, True)
            ' With no EAN rows the loop is skipped, but the success message below is still shown.
            If (Dt1.Rows.Count > 0) Then
                btnAzuriraj.Enabled = False
                btnOdustani.Enabled = False
                btnStaviGlavniEANNaDok.Enabled = False
                prog1.Visible = True
                prog1.Maximum = Dt1.Rows.Count
                prog1.Value = 0

                For i = 0 To Dt1.Rows.Count - 1
                    ' Progress runs from 0 to count - 1; DoEvents lets the bar and the form
                    ' repaint during the long loop.
                    prog1.Value = i
                    Application.DoEvents()
                    ' Reset for each visit; otherwise a flag found for a previous article would
                    ' skip the else branch below.
                    Da1 = False
                    Dt2 = SelectResult("Select * from Ean where IDArtikla=" & Dt1.Rows(i)("IDArtikla"), Nothing, True)

                    ' A single code becomes the main one whatever its current flag is.
                    If (Dt2.Rows.Count = 1) Then
                        SqlDODir = "Update EAN SET GlavniEan = 1 where IDArtikla=" & Dt2.Rows(0)("IDArtikla")
                        CMD1.CommandText = SqlDODir
                        CMD1.ExecuteNonQuery()
                    ElseIf Dt2.Rows.Count > 1 Then
                        ' Only checks whether any row is flagged; which row it is does not matter
                        ' here.
                        For k = 0 To Dt2.Rows.Count - 1
                            If (Dt2.Rows(k)("GlavniEan") = True) Then
                                Da1 = True
                                Exit For
                            End If
                        Next

                        If (Da1 = True) Then
                            Dt5 = SelectResult("Select * from Ean where GlavniEan=1 and IDArtikla=" & Dt2.Rows(0)("IDArtikla"), Nothing, True)

                            ' With more than one flagged row, all of the article's flags are
                            ' cleared and only the first row returned in Dt2 is set, which need
                            ' not be one of the rows that were flagged before. Exactly one flagged
                            ' row is left as it is.
                            If Dt5.Rows.Count > 1 Then
                                SqlDODir = "Update EAN SET GlavniEan=0 where IDArtikla=" & Dt2.Rows(0)("IDArtikla")
                                CMD1.CommandText = SqlDODir
                                CMD1.ExecuteNonQuery()
                                SqlDODir = "Update EAN SET GlavniEan = 1 where IDArtikla=" & Dt2.Rows(0)("IDArtikla") & " and EAN=@EAN"
                                CMD1.CommandText = SqlDODir
                                ' CMD1 is reused across iterations, so its parameters are cleared
                                ' first; otherwise @EAN would be added a second time.
                                CMD1.Parameters.Clear()
                                CMD1.Parameters.AddWithValue("@EAN", Dt2.Rows(0)("EAN"))
                                CMD1.ExecuteNonQuery()
                            End If

                        Else
                            ' With no row flagged, the first returned row becomes the main one.
                            ' Example: codes A and B both at 0 end as A = 1, B = 0.
                            SqlDODir = "Update EAN SET GlavniEan = 1 where IDArtikla=" & Dt2.Rows(0)("IDArtikla") & " and EAN=@EAN"
                            CMD1.CommandText = SqlDODir
                            CMD1.Parameters.Clear()
                            CMD1.Parameters.AddWithValue("@EAN", Dt2.Rows(0)("EAN"))
                            CMD1.ExecuteNonQuery()
                        End If


                    End If

                Next
            End If
            XtraMessageBox.Show(MLString.ml_string(5718, "EAN USPJEŠNO AŽURIRAN"), MLString.ml_string(5719, "AŽURIRANJE EAN-a"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            prog1.Visible = False
            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            btnStaviGlavniEANNaDok.Enabled = True
        Catch ex As Exception
            ' Restores the UI to the same state as after success.
            prog1.Visible = False
            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            btnStaviGlavniEANNaDok.Enabled = True
            XtraMessageBox.Show(MLString.ml_string(5720, "GREŠKA PRI AŽURIRANJU EAN-a"), MLString.ml_string(5719, "AŽURIRANJE EAN-a"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form in its idle state: progress hidden and all actions enabled.
    ''' </summary>
    Private Sub frmStaviGlavniEan_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        prog1.Visible = False
        btnAzuriraj.Enabled = True
        btnOdustani.Enabled = True
        btnStaviGlavniEANNaDok.Enabled = True
    End Sub


    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies each article's main EAN into the EAN column of the document line tables. All updates
    ''' share one transaction, so either every table is updated or, on error, none is.
    ''' </summary>
    Private Sub btnStaviGlavniEANNaDok_Click(sender As System.Object, e As System.EventArgs) Handles btnStaviGlavniEANNaDok.Click
        Dim CMD1 As SqlClient.SqlCommand
        Dim Odgovor_TR As SqlClient.SqlTransaction
        If (OvaBaza.IsGlavna = False) Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        CMD1 = New SqlClient.SqlCommand("", myConnection)
        Odgovor_TR = Nothing
        btnAzuriraj.Enabled = False
        btnOdustani.Enabled = False
        btnStaviGlavniEANNaDok.Enabled = False
        Try
            ' poruka_radim is called with False before the work, and with True in the catch blocks
            ' and again after the Try, so once the guard passes the True call is reached on every
            ' path.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try
        Try


            'Begin Transaction with read committed
            Odgovor_TR = myConnection.BeginTransaction
            CMD1.Transaction = Odgovor_TR
            ' Zero means the command has no timeout, since each update scans a whole table.
            CMD1.CommandTimeout = 0

            'prvo Primke
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from PrimkeS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from PrimkeS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            ' Pattern shared by every statement below: an inner join from line rows to the flagged
            ' EAN rows of the same article sets C.EAN to the main code. Lines whose article has no
            ' flagged code are left unchanged. If an article had several flagged codes, the row
            ' used would be arbitrary, which the normalization in btnAzuriraj_Click prevents.
            CMD1.ExecuteNonQuery()

            'prvo Povrat
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from PovratS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from PovratS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Otpis
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from OtpisS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from OtpisS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Medjuskladisnice
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from MedjusklS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from MedjusklS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Kasa inventura
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from TMP_InventuraSBrivovik C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from TMP_InventuraSBrivovik) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Proizvodnja
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from ProizvodnjaS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from ProizvodnjaS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from ProizvodnjaS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from ProizvodnjaS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Inventura
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from InventuraS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from InventuraS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo Zapisnik
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from ZapisnikS C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from ZapisnikS) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            'prvo VPR
            CMD1.CommandText = " Update C  SET C.EAN = A.EANArt " & _
                               " from VPRStavke C  " & _
                               " Inner Join ( " & _
                               " Select EAN As EANArt, IDArtikla  From EAN where IDArtikla in (Select IDArtikla from VPRStavke) and EAN.GlavniEAN=1  " & _
                               " Group By EAN,IDArtikla) As A  on A.idartikla = C.idartikla"
            CMD1.ExecuteNonQuery()

            ' Commits only after every table has been updated; the message is shown after the
            ' commit.
            Odgovor_TR.Commit()
            XtraMessageBox.Show(MLString.ml_string(5721, "EAN USPJEŠNO AŽURIRAN NA DOKUMENTIMA"), MLString.ml_string(5719, "AŽURIRANJE EAN-a"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            btnStaviGlavniEANNaDok.Enabled = True
        Catch ex As Exception
            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            btnStaviGlavniEANNaDok.Enabled = True
            ' Odgovor_TR stays Nothing if BeginTransaction itself threw, and in that case rollback
            ' is skipped.
            If Odgovor_TR IsNot Nothing Then
                Odgovor_TR.Rollback()
            End If
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(5722, "GREŠKA PRI SPAJANJU ARTIKALA !") & vbCrLf & ex.Message, MLString.ml_string(5723, "SPAJANJE ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        poruka_radim(True, "", "")


    End Sub

    ''' <summary>
    ''' Applies the shared colour scheme and makes MsgBoxLocalizer the active DevExpress editors
    ''' localizer. Localizer.Active is shared, so this affects the whole process, not only this
    ''' form.
    ''' </summary>
    Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub
End Class
