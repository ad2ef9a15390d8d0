''' <summary>
''' Lists the articles priced for the location and register held in the Tags of lbl_mt and lbl_kasa,
''' each with its sub-numbers from cjenik_podbroj joined into one cell. It also writes an edited
''' cell back to that table. Load sets the row colours and calls Prikaz, which reads both Tags.
''' Editing a cell replaces the article's stored sub-numbers with the typed list.
''' </summary>
Public Class frm_artikli_podbrojkase

    Private Sub frm_artikli_podbrojkase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.dgv_podbroj.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))


        Prikaz()
    End Sub


    Public Sub Prikaz()

        Dim rekviziti As System.Data.DataTable = Nothing

        ' Each article appears once for every Cjenik row that matches both Tags.
        Me.dgv_podbroj.DataSource = SelectResult("SELECT Artikli.ID, Artikli.Naziv, Cjenik.MPC1 FROM Cjenik INNER JOIN Artikli ON Cjenik.IDArtikla = Artikli.ID WHERE Cjenik.MT = " & lbl_mt.Tag & " AND Cjenik.Kasa = " & lbl_kasa.Tag, Nothing, True)

        Dim i As Integer = 0
        Dim b As Integer = 0
        Dim podatak As String
        For i = 0 To Me.dgv_podbroj.RowCount - 1
            ' One query runs per grid row, and an article with no cjenik_podbroj rows gets an
            ' empty string.
            rekviziti = SelectResult("select podbroj from cjenik_podbroj where mt=" & lbl_mt.Tag & " and kasa=" & lbl_kasa.Tag & " and idartikla=" & Me.dgv_podbroj.Rows(i).Cells("id").Value, Nothing, True)
            podatak = ""
            For b = 0 To rekviziti.Rows.Count - 1
                ' Values are joined with commas and no spaces, so rows 5 and 12 give "5,12", the
                ' format CellEndEdit splits.
                If b = 0 Then
                    podatak = rekviziti.Rows(b)("podbroj")
                Else
                    podatak = podatak & "," & rekviziti.Rows(b)("podbroj")
                End If


            Next
            Me.dgv_podbroj.Rows(i).Cells("podbroj").Value = podatak
            rekviziti = Nothing
        Next
    End Sub

    Private Sub btnDeaktiviraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeaktiviraj.Click
        Me.Close()
    End Sub

    Private Sub dgv_podbroj_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_podbroj.CellContentClick

    End Sub

    Private Sub dgv_podbroj_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_podbroj.CellEndEdit
        Dim komanda As New SqlClient.SqlCommand("", myConnection)
        Dim rekviziti() As String
        Dim i As Integer
        Try
            ' This reads the first selected cell rather than the cell in e. A Nothing value
            ' becomes an empty string, which Split turns into one empty entry.
            rekviziti = Split(Convert.ToString(Me.dgv_podbroj.SelectedCells(0).Value), ",")
            komanda.CommandText = "delete from cjenik_podbroj where mt=@mt and kasa=@kasa and idartikla=@idartikla"
            komanda.Parameters.AddWithValue("@mt", lbl_mt.Tag)
            komanda.Parameters.AddWithValue("@kasa", lbl_kasa.Tag)
            komanda.Parameters.AddWithValue("@idartikla", Me.dgv_podbroj.Rows(Me.dgv_podbroj.SelectedCells(0).RowIndex).Cells("id").Value)
            ' Every sub-number of the article is deleted first, so the loop stores exactly the
            ' typed list, and an empty cell leaves none.
            komanda.ExecuteNonQuery()

            For i = 0 To rekviziti.Length - 1
                ' Non-numeric parts are skipped, so "5,x,12" stores 5 and 12, while "5,5" inserts
                ' 5 twice.
                If IsNumeric(rekviziti(i)) Then
                    komanda.CommandText = "insert into cjenik_podbroj (mt,kasa,podbroj,idartikla) values (@mt,@kasa,@podbroj,@idartikla)"
                    ' The command is reused, so @podbroj is added once and only its value changes
                    ' afterwards.
                    If komanda.Parameters.Contains("@podbroj") Then
                        komanda.Parameters("@podbroj").Value = rekviziti(i)
                    Else
                        komanda.Parameters.AddWithValue("@podbroj", rekviziti(i))
                    End If
                    komanda.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            ' An error ends the loop, and any earlier deletes and inserts stay in place.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
