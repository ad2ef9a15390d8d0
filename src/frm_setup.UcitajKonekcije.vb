' Collects SQL Server connection settings on the setup form and lists saved connections.
' ParseValues copies the text boxes into the shared _ConnectionBuilder, which ConnectionString and
' DisplayValue then read, so those properties reflect the form only after ParseValues succeeds.
' UcitajKonekcije reads the Config table into a DataTable bound to dgvKonekcije and proposes the
' next ID in nudIDKonekcije. The cancel handler either ends the application or returns to
' frmLogin, depending on KonekcijaOK.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Connection String"

    Public ReadOnly Property ConnectionString() As String
        Get
            Return _ConnectionBuilder.ConnectionString
        End Get
    End Property

    Public ReadOnly Property DisplayValue() As String
        Get
            ' When the builder holds no keys, a placeholder replaces the four empty fields.
            If _ConnectionBuilder.ConnectionString = "" Then
                Return "(not defined)"
            Else
                Return String.Format("Server={0}; Database={1}; User={2}; Password={3}", _
                _ConnectionBuilder.DataSource, _
                _ConnectionBuilder.InitialCatalog, _
                _ConnectionBuilder.UserID, _
                _ConnectionBuilder.Password)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when both password boxes match. On a mismatch the builder is left
    ''' unchanged and lblFeedback shows the reason, so callers must check the result before reading
    ''' ConnectionString.
    ''' </summary>
    Private Function ParseValues() As Boolean
        'Validate values here - we'll just check for a match in the two password boxes 
        If txtPassword.Text = txtPasswordConfirm.Text Then
            _ConnectionBuilder.DataSource = txtServer.Text
            _ConnectionBuilder.InitialCatalog = txtDatabase.Text
            _ConnectionBuilder.UserID = txtUser.Text
            _ConnectionBuilder.Password = txtPassword.Text

            ' Any state other than rbSQLServerAuth checked selects integrated authentication, yet
            ' UserID and Password are still written to the builder either way.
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
        ' While KonekcijaOK is False, cancelling ends the whole application instead of returning
        ' to the login form.
        If KonekcijaOK = False Then
            End
        Else
            frmLogin.Show()
            Me.Close()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Clears both password boxes too, so a following ParseValues compares two empty values and
    ''' succeeds.
    ''' </summary>
    Private Sub ObrisiStavkeKonekcije()
        txtNazivKonekcije.Clear()
        txtServer.Clear()
        txtDatabase.Clear()
        txtUser.Clear()
        txtPassword.Clear()
        txtPasswordConfirm.Clear()
    End Sub

    ''' <summary>
    ''' Fills dgvKonekcije from Config ordered by ID, mapping the source field Password to the
    ''' Zaporka column, then sets nudIDKonekcije to the highest ID plus one; IDs 1, 2 and 5 give 6.
    ''' </summary>
    Private Sub UcitajKonekcije()
        Try
            cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=PLACEHOLDER_PASSWORD;")
            rs.Open("Select * from Config order by ID", cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            ' An empty Config table leaves the grid and nudIDKonekcije untouched, closing rs and
            ' cnAcc before leaving.
            If rs.EOF = True Then
                rs.Close()
                cnAcc.Close()
                Exit Sub
            End If


            'ucitaj dg
            Dim dtKonekcije As New DataTable
            Dim colRB As DataColumn
            Dim colNaziv As DataColumn
            Dim colServer As DataColumn
            Dim colZaporka As DataColumn
            Dim colUser As DataColumn
            Dim colBaza As DataColumn
            Dim colAuth As DataColumn

            ' ID and KonekcijaAuth are Int32, so a non-numeric value in those fields throws inside
            ' the loop and ends in Catch.
            colRB = New DataColumn("ID", GetType(System.Int32))
            colNaziv = New DataColumn("Naziv", GetType(System.String))
            colServer = New DataColumn("Server", GetType(System.String))
            colBaza = New DataColumn("Baza", GetType(System.String))
            colUser = New DataColumn("User", GetType(System.String))
            colZaporka = New DataColumn("Zaporka", GetType(System.String))
            colAuth = New DataColumn("KonekcijaAuth", GetType(System.Int32))


            dtKonekcije.Columns.Add(colRB)
            dtKonekcije.Columns.Add(colNaziv)
            dtKonekcije.Columns.Add(colServer)
            dtKonekcije.Columns.Add(colBaza)
            dtKonekcije.Columns.Add(colUser)
            dtKonekcije.Columns.Add(colZaporka)
            dtKonekcije.Columns.Add(colAuth)
            Dim myrow As DataRow
            While rs.EOF = False

                myrow = dtKonekcije.NewRow

                myrow.Item("ID") = rs.Fields("ID").Value
                myrow.Item("Naziv") = rs.Fields("Naziv").Value
                myrow.Item("Server") = rs.Fields("Server").Value
                myrow.Item("Baza") = rs.Fields("Baza").Value
                myrow.Item("User") = rs.Fields("User").Value
                myrow.Item("Zaporka") = rs.Fields("Password").Value
                myrow.Item("KonekcijaAuth") = rs.Fields("KonekcijaAuth").Value

                dtKonekcije.Rows.Add(myrow)
                rs.MoveNext()
            End While
            rs.Close()

            ' Reuses the same open connection; rs had to be closed above before it could be
            ' reopened with this query.
            rs.Open("Select max(ID) as ID from Config", cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            nudIDKonekcije.Value = rs.Fields("ID").Value + 1
            rs.Close()

            cnAcc.Close()
            ' Binding happens only after everything above succeeds, so on any error the grid keeps
            ' its previous source.
            dgvKonekcije.DataSource = dtKonekcije

        Catch ex As Exception
            ' The exception is swallowed; Catch only closes whichever of rs and cnAcc is still
            ' open, so a later call can open them again.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cnAcc.State <> ADODB.ObjectStateEnum.adStateClosed Then cnAcc.Close()
        End Try
    End Sub


End Class
