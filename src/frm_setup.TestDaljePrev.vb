Imports System.Data.SqlClient

Partial Public Class frm_setup

    ''' <summary>
    ''' Reads a query on a connection of its own to the database being set up (mConnString), as the
    ''' twin frmKonekcija2 does. Returns Nothing when the query or the connection fails.
    ''' </summary>
    Public Function PostavkeSelectResult(ByVal SQL_Query As String) As DataTable
        Try

            Dim myReader As SqlDataReader
            Dim DT1 As DataTable = Nothing
            Using myConnection As New SqlConnection(mConnString)
            Dim myCommand As New SqlCommand
            DT1 = New DataTable("mTable")

            myConnection.Open()
            myCommand.Connection = myConnection
            myCommand.CommandText = SQL_Query
            myCommand.CommandTimeout = 0
            myReader = myCommand.ExecuteReader()
            Try
                DT1.Load(myReader)
            Finally
                myReader.Close()
            End Try
            myReader = Nothing
            myConnection.Close()
            End Using

            Return DT1
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Tests the connection typed on the first page. Only a connection that opens lets the wizard go on:
    ''' it becomes the wizard's own connection (mConnString) and KonekcijaOK is set. A failure leaves
    ''' KonekcijaOK as it was and the next page closed.
    ''' </summary>
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        If Not ParseValues() Then Exit Sub
        Dim cnTest As New SqlConnection(_ConnectionBuilder.ConnectionString)
        Try
            cnTest.Open()
            cnTest.Close()
            mConnString = _ConnectionBuilder.ConnectionString
            KonekcijaOK = True
            lblFeedback.Text = ml_string(4922, "KONEKCIJA USPJEŠNO USPOSTAVLJENA")
            btnDalje1.Enabled = True
        Catch ex As Exception
            cnTest.Close()
            btnDalje1.Enabled = False
            lblFeedback.Text = ""
            XtraMessageBox.Show(ml_string(3810, "NE MOGU SE SPOJITI NA BAZU PODATAKA") & vbCrLf & ex.Message(), ml_string(4354, "POSTAVKE SMARTOFFICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the MT/operator page on the tested database. Where it already holds MTs or an administrator,
    ''' none is entered again: btnDalje2 then adds no MT, and the administrator's own user name and
    ''' password fill his data (txtPwd_LostFocus) until btnBrisiAdmin removes him. On the first run the
    ''' program's connection (myConnection) opens here on that database.
    ''' </summary>
    Private Sub btnDalje1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDalje1.Click
        Try
            Dim dtMT As DataTable = PostavkeSelectResult("Select MT from MT")
            PostojeMT = dtMT IsNot Nothing AndAlso dtMT.Rows.Count > 0
            Dim dtOper As DataTable = PostavkeSelectResult("Select ID from Operateri where AD=1")
            PostojeOper = dtOper IsNot Nothing AndAlso dtOper.Rows.Count > 0
            txtSifra.Enabled = Not PostojeOper
            txtIme.Enabled = Not PostojeOper
            nudKratkaSifra.Enabled = Not PostojeOper
            ' On the first run the options' lists and the save (ReadAccess) work on the program's own
            ' connection, on a database of the program's version: both are made ready here, as at login.
            If TabControl1.TabCount = 3 AndAlso ConnectDB(mConnString) Then
                Try
                    ProvjeriVerziju(txtServer.Text, txtDatabase.Text)
                Catch ex As Exception
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ex.Message, ml_string(6093, "UPDATE BAZE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            TabControl1.SelectedIndex = 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the MT typed in (unless the database already has MTs) and opens the options page.
    ''' </summary>
    Private Sub btnDalje2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDalje2.Click
        Try
            If Not PostojeMT Then
                If nudID.Value = 0 Or txtNazivMT.Text = "" Then
                    Poruka(ml_string(4360, "UNESITE PODATKE ZA MJESTO TROŠKA"))
                    nudID.Focus()
                    Exit Sub
                End If
            End If
            Dim mConnection As New SqlConnection(mConnString)
            Dim mCommand As New SqlCommand("", mConnection)
            mConnection.Open()
            Try
                If Not PostojeMT Then
                    mCommand.CommandText = " INSERT INTO MT " & _
                    "( MT,NazivMT,IDMTVanjski,UserOrg,DatumOrg,Adresa,PTT,Grad,Drzava,Tel1,Tel2,Fax,Vrsta,Centrala,KreiranjeDok,MSUlazZaliha) " & _
                    " VALUES ( @MT,@NazivMT,0,@UserOrg,@DatumOrg,'',0,'','','','','',3,1,0,0)"
                    mCommand.Parameters.AddWithValue("@MT", nudID.Value)
                    mCommand.Parameters.AddWithValue("@NazivMT", txtNazivMT.Text)
                    mCommand.Parameters.AddWithValue("@UserOrg", My.User.Name)
                    mCommand.Parameters.AddWithValue("@DatumOrg", DateTime.Now)
                    mCommand.ExecuteNonQuery()
                End If
                mConnection.Close()
            Catch ex As Exception
                mConnection.Close()
                XtraMessageBox.Show(ml_string(4361, "GREŠKA PRI SPREMANJU PODATAKA U SQL BAZU !"), ml_string(4354, "POSTAVKE SMARTOFFICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                btnSpremi.Focus()
                Exit Sub
            End Try

            PostojeMT = True

            NapuniOpcije()
            TabControl1.SelectedIndex = 2
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(4354, "POSTAVKE SMARTOFFICE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Back to the connection page; the connection has to be tested again before going on.</summary>
    Private Sub btnPrev1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev1.Click
        Try
            TabControl1.SelectedIndex = 0
            btnTest.Enabled = True
            btnDalje1.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnPrev2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev2.Click
        Try
            TabControl1.SelectedIndex = 1
        Catch ex As Exception

        End Try
    End Sub

End Class
