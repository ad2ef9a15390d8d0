' Holds part of a connection-settings form. Its values are kept in a connection-string builder,
' exposed raw through ConnectionString and as a readable summary through DisplayValue. ParseValues
' copies the text boxes into the builder only when the two password entries match. Saved
' connections are read from a Config table in a local Access database into a grid, and the next
' free connection ID is proposed.
Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form


    Public ReadOnly Property ConnectionString() As String
        Get
            Return _ConnectionBuilder.ConnectionString

        End Get
    End Property


    Public ReadOnly Property DisplayValue() As String
        Get
            ' An empty builder shows "(not defined)". Otherwise the summary lists server, database
            ' and user, and the password is never included.
            If _ConnectionBuilder.ConnectionString = "" Then
                Return "(not defined)"
            Else
                Return String.Format("Server={0}; Database={1}; User={2};", _
                    _ConnectionBuilder.DataSource, _
                    _ConnectionBuilder.InitialCatalog, _
                    _ConnectionBuilder.UserID)
            End If
        End Get
    End Property

    Private Function ParseValues() As Boolean

        ' When the passwords differ, the builder is left unchanged and the mismatch message is
        ' shown in lblFeedback.
        If txtPassword.Text = txtPasswordConfirm.Text Then

            _ConnectionBuilder.DataSource = txtServer.Text

            _ConnectionBuilder.InitialCatalog = txtDatabase.Text

            _ConnectionBuilder.UserID = txtUser.Text

            _ConnectionBuilder.Password = txtPassword.Text

            ' With SQL Server authentication selected, integrated security is switched off so the
            ' user ID and password are used. Any other choice switches it on.
            If rbSQLServerAuth.Checked = True Then
                _ConnectionBuilder.IntegratedSecurity = False
            Else
                _ConnectionBuilder.IntegratedSecurity = True

            End If

            Return True
        Else
            lblFeedback.Text = "Unešene zaporke ne odgovaraju jedna drugoj."
            Return False
        End If
    End Function

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        ' Without a confirmed connection, End terminates the whole application. Otherwise the user
        ' goes back to the login form.
        If KonekcijaOK = False Then
            End
        Else
            frmLogin.Show()
            Me.Close()
        End If
    End Sub


    Private Sub ObrisiStavkeKonekcije()
        txtNazivKonekcije.Clear()
        txtServer.Clear()
        txtDatabase.Clear()
        txtUser.Clear()
        txtPassword.Clear()
        txtPasswordConfirm.Clear()
    End Sub

    Private Sub UcitajKonekcije()
        Try
            cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & modSmartOffice.mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=DB_PASSWORD;")
            ' ADO cursor type 3 is static and lock type 1 is read-only.
            rs.Open("Select * from Config order by ID", cnAcc, 3, 1)
            ' An empty Config table leaves both the grid and the proposed ID unchanged.
            If rs.EOF Then
                rs.Close()
                cnAcc.Close()
                Exit Sub
            End If

            Dim dt As New DataTable

            Dim ID As New DataColumn("ID", GetType(Integer))
            Dim Naziv As New DataColumn("Naziv", GetType(String))
            Dim Server As New DataColumn("Server", GetType(String))
            Dim Baza As New DataColumn("Baza", GetType(String))
            Dim User As New DataColumn("User", GetType(String))
            Dim Zaporka As New DataColumn("Zaporka", GetType(String))
            Dim KonekcijaAuth As New DataColumn("KonekcijaAuth", GetType(Integer))

            dt.Columns.Add(ID)
            dt.Columns.Add(Naziv)
            dt.Columns.Add(Server)
            dt.Columns.Add(Baza)
            dt.Columns.Add(User)
            dt.Columns.Add(Zaporka)
            dt.Columns.Add(KonekcijaAuth)
            Dim dr As DataRow

            While rs.EOF = False
                dr = dt.NewRow
                dr("ID") = rs.Fields("ID").Value
                dr("Naziv") = rs.Fields("Naziv").Value
                dr("Server") = rs.Fields("Server").Value
                dr("Baza") = rs.Fields("Baza").Value
                dr("User") = rs.Fields("User").Value
                ' The table's Password column is shown in the grid under the column name Zaporka.
                dr("Zaporka") = rs.Fields("Password").Value
                dr("KonekcijaAuth") = rs.Fields("KonekcijaAuth").Value
                dt.Rows.Add(dr)
                rs.MoveNext()
            End While
            rs.Close()
            rs.Open("Select max(ID) as ID from Config", cnAcc, 3, 1)
            ' The proposed ID is one above the highest stored ID, so a maximum ID of 7 suggests 8.
            nudIDKonekcije.Value = rs.Fields("ID").Value + 1
            rs.Close()
            cnAcc.Close()
            dgvKonekcije.DataSource = dt
        Catch ex As Exception
            ' A state of 0 means closed, so only open objects are closed. The error itself is
            ' swallowed and the grid is not rebound.
            If rs.State <> 0 Then rs.Close()
            If cnAcc.State <> 0 Then cnAcc.Close()
        End Try
    End Sub

End Class
