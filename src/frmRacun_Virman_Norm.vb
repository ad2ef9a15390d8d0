' Edits the ingredient rows (table OtpremnicaN) that belong to one item of one document,
' identified by mID, mBrStavke and mIDArtikla. The user picks an article by EAN or through the
' finder, enters a quantity and presses Enter, which makes Spremi write rows. Ucitaj then refills
' both grids and Isprazni resets the inputs. Between these events, the hidden numeric controls
' nudIDArtikla, nudVrsta and nudPromjena carry the chosen article, its kind and whether the next
' save edits an existing row. Loading, inserting and deleting happen only when mVrstaDokumenta is
' 0.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Data.SqlClient
Public Class frmRacun_Virman_Norm
    ''' <summary>
    ''' Only the value 0 makes Ucitaj, Spremi's insert branch and both delete handlers touch the
    ''' database; any other value leaves the grids unbound.
    ''' </summary>
    Dim mVrstaDokumenta As Integer
    Dim mID As Long
    Dim mIDArtikla As Long
    Dim mBrStavke As Integer
    Dim mDatumDokumenta As Date
    ''' <summary>
    ''' Passed to NCPLU_Sas and mNCArtikla together with the document date when normatives and
    ''' prices are fetched.
    ''' </summary>
    Dim mMT As Long

    Public Sub New(ByVal _VrstaDokumenta As Integer, ByVal _ID As Long, ByVal _IDArtikla As Long, ByVal _BrStavke As Integer, _
                    ByVal _NazivArtikla As String, ByVal _DatumDokumenta As Date, ByVal _MT As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is a static DevExpress setting, so this replaces the localizer for
        ' every DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        mVrstaDokumenta = _VrstaDokumenta
        mID = _ID
        mIDArtikla = _IDArtikla
        mBrStavke = _BrStavke
        ' The item name is only displayed; mIDArtikla is what ties saved rows to the item.
        lblNazivArtikla.Text = _NazivArtikla
        mDatumDokumenta = _DatumDokumenta
        mMT = _MT
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
    End Sub

    ''' <summary>
    ''' On Enter, a typed code is looked up as a main EAN (GlavniEan=1), while an empty box opens
    ''' the article finder instead. Any failure resets the article ID to 0 and the kind to -1, which
    ''' Spremi treats as nothing to save.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim dt As DataTable
            If txtEAN.Text <> "" Then
                ' Single quotes are doubled so the typed code stays one SQL string literal.
                dt = SelectResult("Select Artikli.Vrsta,Artikli.Naziv,Ean.IDArtikla from Ean inner join Artikli on Artikli.ID=EAN.IDArtikla where EAN.Ean='" & Replace(txtEAN.Text, "'", "''") & "' and EAN.GlavniEan=1", Nothing, True)
                If dt.Rows.Count > 0 Then
                    ' Only kinds 0 and 2 are accepted, because Spremi has a save branch for just
                    ' those two.
                    If dt.Rows(0)("Vrsta") <> 0 And dt.Rows(0)("Vrsta") <> 2 Then
                        lblNaziv.Text = ""
                        nudIDArtikla.Value = 0
                        nudVrsta.Value = -1
                        txtEAN.Clear()
                        XtraMessageBox.Show(ml_string(5589, "ARTIKL NIJE NITI SASTOJAK NITI PRODAJNI ARTIKL"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        lblNaziv.Text = dt.Rows(0)("Naziv")
                        nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                        nudVrsta.Value = dt.Rows(0)("Vrsta")
                    End If
                Else
                    lblNaziv.Text = ""
                    nudIDArtikla.Value = 0
                    nudVrsta.Value = -1
                    txtEAN.Clear()
                    XtraMessageBox.Show(ml_string(4759, "ARTIKL NE POSTOJI"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                ' A return of 0 is handled as no selection and clears the inputs below.
                nudIDArtikla.Value = frmFindPLU.FindPLU(0, 2, 999, 0L, 999, 999, 999, 0L, False, 999, Nothing)
                If nudIDArtikla.Value <> 0 Then
                    ' The left join keeps articles that have no EAN. Unlike the EAN path, the kind
                    ' is not checked here, so an article of another kind is shown but Spremi later
                    ' ignores it.
                    dt = SelectResult("Select Artikli.Vrsta,Artikli.Naziv,Ean.Ean from Artikli left join ean on artikli.id = ean.idartikla where artikli.ID=" & nudIDArtikla.Value, Nothing, True)
                    If dt.Rows.Count > 0 Then
                        lblNaziv.Text = dt.Rows(0)("Naziv")
                        nudVrsta.Value = dt.Rows(0)("Vrsta")

                        ' Concatenating with an empty string turns the column value into text for
                        ' the box; with several EAN rows, the first one is shown.
                        txtEAN.Text = "" & dt.Rows(0)("Ean")
                    End If

                Else
                    lblNaziv.Text = ""
                    nudIDArtikla.Value = 0
                    nudVrsta.Value = -1
                    txtEAN.Clear()
                    Exit Sub
                End If
            End If
            ' Sends Tab to move focus on to the next control in tab order after a successful
            ' lookup.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub nudKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus
        ' Selects the whole value so a typed quantity replaces it.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A zero quantity is refused and focus stays on the quantity box.
            If nudKolicina.Value = 0 Then
                Poruka(ml_string(5590, "UNESITE KOLIČINU!"))
                nudKolicina.Select(0, 20)
                nudKolicina.Focus()
                Exit Sub
            End If
            Spremi()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current entry in one of three ways: updating one selected row in edit mode,
    ''' expanding a kind-0 article into one row per ingredient, or inserting a kind-2 article as a
    ''' single row.
    ''' </summary>
    Private Sub Spremi()
        Dim cmd As New SqlCommand("", myConnection)
        Try
            Dim Normativ As Decimal = 0
            Dim NCdt As DataTable = Nothing

            ' Edit mode is set by dgv_CellClick. It changes only the selected row's quantity and
            ' returns without looking at the article fields.
            If nudPromjena.Value = 1 Then
                ' The decimal becomes text in the current culture, so a comma separator is turned
                ' into a dot for SQL; 1,5 is written as 1.5.
                cmd.CommandText = "UPDATE OtpremnicaN SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " where IDStavke=" & dgv.SelectedRows.Item(0).Cells("IDStavke").Value
                cmd.ExecuteNonQuery()
                Ucitaj()
                Isprazni()
                Exit Sub
            End If

            ' No article, or an article of a kind other than 0 or 2, saves nothing.
            If (nudIDArtikla.Value = 0) Or (nudVrsta.Value <> 0 And nudVrsta.Value <> 2) Then Exit Sub

            If nudIDArtikla.Value <> 0 And nudVrsta.Value = 0 Then
                ' The lookup moment is the document's date combined with the current clock time.
                NCdt = NCPLU_Sas(mMT, Format(mDatumDokumenta, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), nudIDArtikla.Value)
            ElseIf nudIDArtikla.Value <> 0 And nudVrsta.Value = 2 Then
                NCdt = mNCArtikla(mMT, nudIDArtikla.Value, Format(mDatumDokumenta, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss"), mStanjeArtikala)
                If Not IsNothing(NCdt) Then
                    ' From the rows mNCArtikla returns, the price (nc) of the row with the latest
                    ' datum becomes the value stored in the NC column. The date is formatted to
                    ' milliseconds so the Select filter matches that exact row.
                    Dim mDatum As Date = FindMaxDataTableValue(NCdt, "datum")
                    Normativ = NCdt.Select("datum='" & Format(mDatum, "yyyy-MM-dd HH:mm:ss.fff") & "'")(0)("nc")
                    NCdt = Nothing
                End If
            End If

            If mVrstaDokumenta = 0 Then
                If nudIDArtikla.Value <> 0 And nudVrsta.Value = 0 Then 'prodajna kalkulacija
                    Dim answer As Boolean = False, jos_jednom As Boolean = False
                    ' Checks whether this selling article already has rows on this document item.
                    Dim dt As DataTable = SelectResult("Select IDArtiklaProd from OtpremnicaN where ID=" & mID & " and BrStavke=" & mBrStavke & " and IDArtiklaProd=" & nudIDArtikla.Value & " group by IDArtiklaProd", Nothing, True)
                    If dt.Rows.Count > 0 Then
                        answer = True
                        ' Yes adds the new quantity to the existing rows, and No overwrites them
                        ' with it.
                        If XtraMessageBox.Show(ml_string(5591, "PRODAJNI ARTIKL VEĆ POSTOJI!") & vbCrLf & vbCrLf & _
                                               ml_string(5592, "UKOLIKO KLIKNETE DA, KOLIČINA ĆE SE PRIDODATI, A UKOLIKO KLIKNETE NE, TRENUTNO UPISANA KOLIČINA BITI ĆE VAŽEĆA."), _
                            ml_string(5593, "OPREZ!"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            jos_jednom = True
                        End If
                    End If

                    If Not IsNothing(NCdt) Then
                        ' Each row of NCdt is one ingredient of the selling article and gets its
                        ' own row in OtpremnicaN.
                        For i As Integer = 0 To NCdt.Rows.Count - 1
                            If answer = True Then
                                ' When the article already exists, the row for this ingredient is
                                ' updated if found. An ingredient with no row yet is inserted as
                                ' new.
                                dt = SelectResult("Select IDStavke from OtpremnicaN where ID=" & mID & " And BrStavke=" & mBrStavke & " And IDArtiklaProd=" & nudIDArtikla.Value & " and IDSastojka=" & NCdt.Rows(i)("idsastojka"), Nothing, True)
                                If dt.Rows.Count > 0 Then
                                    If jos_jednom = True Then
                                        cmd.CommandText = "UPDATE OtpremnicaN SET Kolicina=Kolicina + " & Replace(nudKolicina.Value, ",", ".") & " where IDStavke=" & dt.Rows(0)("IDStavke")
                                        cmd.ExecuteNonQuery()
                                    Else

                                        cmd.CommandText = "UPDATE OtpremnicaN SET Kolicina=" & Replace(nudKolicina.Value, ",", ".") & " where IDStavke=" & dt.Rows(0)("IDStavke")
                                        cmd.ExecuteNonQuery()

                                    End If
                                Else
                                    ' Kolicina holds the number of selling articles, not the
                                    ' ingredient amount. Ucitaj derives the amount as Kolicina
                                    ' times NormativNetto, so 3 units with a net normative of 0,2
                                    ' show 0.6 used. RucniUnos is set to 1.
                                    cmd.CommandText = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka,IDArtiklaProd,NazivProd,RucniUnos)" & _
                                        " Values (" & mID & "," & mBrStavke & "," & Replace(nudKolicina.Value, ",", ".") & "," & mIDArtikla & "," & NCdt.Rows(i)("idsastojka") & "," & _
                                    Replace(NCdt.Rows(i)("normativ"), ",", ".") & "," & Replace(NCdt.Rows(i)("normativ_bto"), ",", ".") & "," & Replace(NCdt.Rows(i)("nc_sastojka"), ",", ".") & ",'" & _
                                    Replace(NCdt.Rows(i)("NazivSas"), "'", "''") & "'," & nudIDArtikla.Value & ",'" & IIf(nudIDArtikla.Value <> 0, Replace(lblNaziv.Text, "'", "''"), "") & "',1)"
                                    cmd.ExecuteNonQuery()
                                End If
                            Else
                                cmd.CommandText = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka,IDArtiklaProd,NazivProd,RucniUnos)" & _
                                        " Values (" & mID & "," & mBrStavke & "," & Replace(nudKolicina.Value, ",", ".") & "," & mIDArtikla & "," & NCdt.Rows(i)("idsastojka") & "," & _
                                    Replace(NCdt.Rows(i)("normativ"), ",", ".") & "," & Replace(NCdt.Rows(i)("normativ_bto"), ",", ".") & "," & Replace(NCdt.Rows(i)("nc_sastojka"), ",", ".") & ",'" & _
                                    Replace(NCdt.Rows(i)("NazivSas"), "'", "''") & "'," & nudIDArtikla.Value & ",'" & IIf(nudIDArtikla.Value <> 0, Replace(lblNaziv.Text, "'", "''"), "") & "',1)"
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                    End If
                End If

                If nudIDArtikla.Value <> 0 And nudVrsta.Value = 2 Then 'proizvodnja
                    ' A kind-2 article becomes its own ingredient row with both normatives at 1
                    ' and IDArtiklaProd 0. That keeps it out of dgvProd, which lists only rows
                    ' with a nonzero IDArtiklaProd, and its amount used equals its quantity.
                    cmd.CommandText = " INSERT INTO OtpremnicaN (ID,BrStavke,Kolicina,IDArtikla,IDSastojka,NormativNetto,NormativBrutto,NC,NazivSastojka,IDArtiklaProd,NazivProd,RucniUnos)" & _
                                        " Values (" & mID & "," & mBrStavke & "," & Replace(nudKolicina.Value, ",", ".") & "," & mIDArtikla & "," & nudIDArtikla.Value & _
                                    ",1,1," & Replace(Normativ, ",", ".") & ",'" & Replace(lblNaziv.Text, "'", "''") & "',0,'',1)"
                    cmd.ExecuteNonQuery()
                End If
            End If
            Ucitaj()
            Isprazni()
        Catch ex As Exception
            ' Statements already executed before an error are not undone here; the grids are also
            ' not reloaded.
            XtraMessageBox.Show(ml_string(5594, "GREŠKA PRI SPREMANJU STAVKE !") & vbCrLf & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmRacun_Virman_Norm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape cancels edit mode and any half-entered article, and reloads the grids.
        If e.KeyCode = Keys.Escape Then
            Ucitaj()
            Isprazni()
        End If
    End Sub

    Private Sub frmRacun_Virman_Norm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ucitaj()
        Isprazni()
    End Sub

    ''' <summary>
    ''' Resets the entry state: -1 marks no article kind, and nudPromjena 0 makes the next save
    ''' insert rather than update.
    ''' </summary>
    Private Sub Isprazni()
        txtEAN.Clear()
        lblNaziv.Text = ""
        nudIDArtikla.Value = 0
        nudVrsta.Value = -1
        nudKolicina.Value = 0
        nudPromjena.Value = 0
        txtEAN.Focus()
    End Sub

    ''' <summary>
    ''' Each grid is loaded in its own Try block, so a failed query for one still lets the other
    ''' load. For a document kind other than 0, dt stays Nothing and both grids are unbound.
    ''' </summary>
    Private Sub Ucitaj()
        Dim dt As DataTable = Nothing
        Try
            If mVrstaDokumenta = 0 Then
                ' Grouping yields one row per selling article, however many ingredient rows it
                ' has.
                dt = SelectResult(" Select IDArtiklaProd,NazivProd from OtpremnicaN where ID = " & mID & " and IDArtikla=" & _
                    mIDArtikla & " and BrStavke=" & mBrStavke & " and IDArtiklaProd <> 0 group by IDArtiklaProd,NazivProd order by NazivProd", Nothing, True)
            End If
            dgvProd.DataSource = dt
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5595, "GREŠKA PRI UČITAVANJU PRODAJNIH ARTIKALA") & vbCrLf & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            If mVrstaDokumenta = 0 Then
                ' The IDArtiklaProd1 alias is the column dgvProd_CellClick matches against when it
                ' highlights rows.
                dt = SelectResult(" Select IDArtikla,IDSastojka,NazivSastojka as Naziv,Kolicina,NormativNetto,Kolicina*NormativNetto as Utroseno,IDStavke,IDArtiklaProd as IDArtiklaProd1 from OtpremnicaN where ID = " & mID & " and IDArtikla=" & _
                mIDArtikla & " and BrStavke=" & mBrStavke & " order by IDStavke", Nothing, True)
            End If
            dgv.DataSource = dt
            If dgv.Rows.Count > 0 Then
                Dim index As Integer
                For index = 0 To dgv.RowCount - 1
                    ' Light yellow is the base color that dgvProd_CellClick restores before it
                    ' highlights rows.
                    dgv.Rows(index).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192)
                Next
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5596, "GREŠKA PRI UČITAVANJU SASTOJAKA") & vbCrLf & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Highlights in tomato the ingredient rows that belong to the clicked selling article; any
    ''' error is ignored.
    ''' </summary>
    Private Sub dgvProd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProd.CellClick
        If dgvProd.RowCount = 0 Then Exit Sub
        Dim i As Integer
        Try
            If dgv.Rows.Count > 0 Then
                Dim index As Integer
                For index = 0 To dgv.RowCount - 1
                    dgv.Rows(index).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 192)
                Next
            End If

            ' The clicked row is read through SelectedRows, which relies on the grid's selection
            ' following the click.
            Dim mIDArtikliProd As Long = dgvProd.SelectedRows.Item(0).Cells("IDArtiklaProd").Value
            If mIDArtikliProd <> 0 Then
                For i = 0 To dgv.RowCount - 1
                    If dgv.Rows(i).Cells("IDArtiklaProd1").Value = mIDArtikliProd Then
                        dgv.Rows(i).DefaultCellStyle.BackColor = Color.Tomato
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvProd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvProd.DataBindingComplete
        ' Clearing the selection after binding means no row counts as selected until the user
        ' clicks one.
        dgvProd.ClearSelection()
    End Sub

    ''' <summary>
    ''' Enters edit mode: the row's quantity is copied into the box, and the next Enter in it
    ''' updates this row.
    ''' </summary>
    Private Sub dgv_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellClick
        If dgv.Rows.Count = 0 Then Exit Sub
        nudPromjena.Value = 1
        nudKolicina.Value = dgv.SelectedRows.Item(0).Cells("Kolicina").Value
        nudKolicina.Select(0, 20)
        nudKolicina.Focus()
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' Without a selection, the Delete handler exits and a click is needed before editing.
        dgv.ClearSelection()
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        ' Delete acts only on a row the user has selected.
        If dgv.RowCount = 0 OrElse dgv.SelectedRows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(3361, "BRISANJE STAVKE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlCommand("", myConnection)
            If mVrstaDokumenta = 0 Then
                ' Removes just the one ingredient row, selected by its IDStavke.
                cmd.CommandText = "DELETE FROM OtpremnicaN where IDStavke=" & dgv.SelectedRows.Item(0).Cells("IDStavke").Value
                cmd.ExecuteNonQuery()
                Ucitaj()
                Isprazni()
            End If
        End If
    End Sub

    Private Sub dgvProd_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProd.CellContentClick

    End Sub

    Private Sub dgvProd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProd.KeyDown
        If dgvProd.RowCount = 0 OrElse dgvProd.SelectedRows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(5597, "BRISANJE PROD ARTIKLA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            Dim cmd As New SqlCommand("", myConnection)
            If mVrstaDokumenta = 0 Then
                ' Removes every ingredient row of the selected selling article on this document
                ' item, not a single row.
                cmd.CommandText = "DELETE FROM OtpremnicaN where ID=" & mID & " and BrStavke=" & mBrStavke & " and IDArtiklaProd=" & _
                    dgvProd.SelectedRows.Item(0).Cells("IDArtiklaProd").Value
                cmd.ExecuteNonQuery()
                Ucitaj()
                Isprazni()
            End If
        End If
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

End Class
