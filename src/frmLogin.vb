''' <summary>
''' The program's startup form: the operator picks one of the saved connections (the Config table
''' of SmartOffice.mdb in mSmartOfficeTalvenor) and logs in with the user name and password of the
''' Operateri table. The connection stays open in myConnection for the whole session. Where no
''' saved connection exists or none can be opened, the first-run wizard frm_setup opens instead; it
''' shows this form again once it has saved one. Shown modally (the wizard, the main window's
''' change of employee) it logs the operator in and returns; shown as the startup form it also
''' opens the main window and hides itself.
''' </summary>
Public Class frmLogin

    ''' <summary>The local connection list, as ReadAccess and frm_setup open it.</summary>
    Private ReadOnly Property AccessKonekcija() As String
        Get
            Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_PASSWORD;"
        End Get
    End Property

    ''' <summary>True once an operator has logged in through this form.</summary>
    Private mPrijavljen As Boolean = False

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MonoKontrole.Ukljuci()
        ' The language is chosen once and kept under Param\Jezik; frmOdabirJezika saves it.
        Dim jezik As String = GetSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "")
        If jezik = "" Then
            frmOdabirJezika.ShowDialog()
        Else
            gJezik = CInt(Val(jezik))
            PostaviJezik(gJezik)
        End If
        NapuniKonekcije()
    End Sub

    Private Sub frmLogin_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Me.Modal Then Exit Sub
        If Not OdaberiRadnuKonekciju() Then
            PokreniCarobnjak()
        End If
    End Sub

    ''' <summary>
    ''' Shown modally again after it was hidden (the wizard, a change of employee), Mono's
    ''' WinForms disables this form together with the other open ones; the dialog itself must take
    ''' input. Shown modally before anyone has logged in, it is the wizard's login: the list read
    ''' at the start lacks the connection the wizard has just saved.
    ''' </summary>
    Private Sub frmLogin_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible AndAlso Me.Modal AndAlso Not Me.Enabled Then Me.Enabled = True
        If Me.Visible AndAlso Me.Modal AndAlso Not mPrijavljen Then
            NapuniKonekcije()
            OdaberiRadnuKonekciju()
        End If
    End Sub

    ''' <summary>The culture of each language code that frmOdabirJezika saves.</summary>
    Private Sub PostaviJezik(ByVal kod As Integer)
        Dim naziv As String
        Select Case kod
            Case 2 : naziv = "sl-SI"
            Case 3 : naziv = "sr-Latn"
            Case 4 : naziv = "en-US"
            Case 5 : naziv = "ro-RO"
            Case Else : naziv = "hr-HR"
        End Select
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(naziv)
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(naziv)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Reads the saved connections (ID, Naziv, Server, Baza, User, Password, KonekcijaAuth).</summary>
    Private Sub NapuniKonekcije()
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Naziv", GetType(String))
        dt.Columns.Add("Server", GetType(String))
        dt.Columns.Add("Baza", GetType(String))
        dt.Columns.Add("User", GetType(String))
        dt.Columns.Add("Password", GetType(String))
        dt.Columns.Add("KonekcijaAuth", GetType(Integer))
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            cn.Open(AccessKonekcija)
            rs.Open("Select * from Config order by ID", cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            While rs.EOF = False
                dt.Rows.Add(CInt(Val("" & rs.Fields("ID").Value)), "" & rs.Fields("Naziv").Value, "" & rs.Fields("Server").Value, "" & rs.Fields("Baza").Value,
                            "" & rs.Fields("User").Value, "" & rs.Fields("Password").Value, CInt(Val("" & rs.Fields("KonekcijaAuth").Value)))
                rs.MoveNext()
            End While
            rs.Close()
            cn.Close()
        Catch ex As Exception
            ' No SmartOffice.mdb or no Config table yet: there is no saved connection.
        End Try
        cboKonekcija.DataSource = dt
        cboKonekcija.DisplayMember = "Naziv"
        cboKonekcija.ValueMember = "ID"
    End Sub

    Private Function KonekcijskiString(ByVal red As DataRow) As String
        If CInt(red("KonekcijaAuth")) = 1 Then
            Return "Data Source=" & red("Server") & ";Initial Catalog=" & red("Baza") & ";Integrated Security=True"
        End If
        Return "Data Source=" & red("Server") & ";Initial Catalog=" & red("Baza") & ";Persist Security Info=True;User ID=" & red("User") & ";Password=" & red("Password")
    End Function

    Private Function OdabraniRed() As DataRow
        If cboKonekcija.SelectedIndex < 0 Then Return Nothing
        Return CType(cboKonekcija.SelectedItem, DataRowView).Row
    End Function

    ''' <summary>
    ''' Selects the first saved connection whose server answers. False when there is none or
    ''' none can be opened.
    ''' </summary>
    Private Function OdaberiRadnuKonekciju() As Boolean
        For i As Integer = 0 To cboKonekcija.Items.Count - 1
            Dim red As DataRow = CType(cboKonekcija.Items(i), DataRowView).Row
            Dim test As New SqlClient.SqlConnection(KonekcijskiString(red))
            If clsTrySQLConnect.QuickOpen(test, 3) Then
                test.Close()
                cboKonekcija.SelectedIndex = i
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The first-run wizard: frm_setup saves a connection, shows this form modally for the login
    ''' and initialises the main window; the main window then opens here.
    ''' </summary>
    Private Sub PokreniCarobnjak()
        Me.Hide()
        frm_setup.ShowDialog()
        If mPrijavljen Then
            frmGlavniForm.Show()
        Else
            NapuniKonekcije()
            Me.Show()
        End If
    End Sub

    ''' <summary>
    ''' Checks the operator against the Operateri table on the open myConnection and, when the user
    ''' name and password match, makes him the logged-in operator (gUserID, gUserName, gAdmin,
    ''' gUserEmail). False, and nothing changed, when they don't.
    ''' </summary>
    Public Function ProvjeriOperatera(ByVal KorisnickoIme As String, ByVal Lozinka As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand("Select * from Operateri where UserName=@UserName and Pwd=@Pwd", myConnection)
        cmd.Parameters.AddWithValue("@UserName", KorisnickoIme)
        cmd.Parameters.AddWithValue("@Pwd", Lozinka)
        Dim dt As New DataTable
        Using rd As SqlClient.SqlDataReader = cmd.ExecuteReader()
            dt.Load(rd)
        End Using
        If dt.Rows.Count = 0 Then Return False

        Dim oper As DataRow = dt.Rows(0)
        gUserID = CLng(oper("ID"))
        gUserName = "" & oper("ImeOperatera")
        gAdmin = Not IsDBNull(oper("AD")) AndAlso CBool(oper("AD"))
        gUserEmail = If(dt.Columns.Contains("EmailAdresa"), "" & oper("EmailAdresa"), "")
        Return True
    End Function

    ''' <summary>
    ''' Opens the chosen connection, checks the operator and sets up what the session needs: the
    ''' active connection, the database upgrade and the update check at the start, OvaBaza, the MT
    ''' settings and, at the start, the licence. On a change of employee the main window gets the
    ''' new operator's name and rights.
    ''' </summary>
    Private Function Prijava() As Boolean
        Dim red As DataRow = OdabraniRed()
        If red Is Nothing Then Return False
        Dim cs As String = KonekcijskiString(red)
        If Not ConnectDB(cs) Then Return False

        If Not ProvjeriOperatera(txtKorisnik.Text, txtLozinka.Text) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4366, "KORISNIČKO IME I ZAPORKA NISU ISPRAVNI !"), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLozinka.SelectAll()
            txtLozinka.Focus()
            Return False
        End If

        IDAktivneKonekcije = CInt(red("ID"))
        ' The typed DataSet's table adapters connect with these.
        My.Settings("RenveRiaConnectionString") = cs
        My.Settings("RenveRiaConnectionString1") = cs

        Dim glavniOtvoren As Boolean = Application.OpenForms.OfType(Of frmGlavniForm)().Any()
        If Not glavniOtvoren Then
            Try
                ProvjeriVerziju(red("Server"), red("Baza"))
            Catch ex As Exception
                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(6093, "UPDATE BAZE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        OvaBaza = New clsOvaBaza
        KreirajKolekcijuPostavkeMT()

        If glavniOtvoren Then
            frmGlavniForm.bsi_user.Caption = gUserName
            frmGlavniForm.enable_disable_kontrola()
        Else
            ProvjeriUpdateApp(False, False, "SO", True)
            check_lic(IDAktivneKonekcije, True)
            frmGlavniForm.tsConnectionstring.Caption = red("Naziv") & " (" & red("Server") & " / " & red("Baza") & ")"
        End If
        txtLozinka.Text = ""
        mPrijavljen = True
        Return True
    End Function

    Private Sub btnPrijava_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrijava.Click
        If Not Prijava() Then Exit Sub
        If Me.Modal Then
            Me.DialogResult = DialogResult.OK
        Else
            frmGlavniForm.InitGlavneForme()
            frmGlavniForm.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        If Me.Modal Then
            Me.DialogResult = DialogResult.Cancel
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' A change of employee that is given up keeps the operator who was logged in, on his
    ''' connection, which the main window closed before it asked.
    ''' </summary>
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.Modal AndAlso Me.DialogResult <> DialogResult.OK AndAlso mPrijavljen Then
            If myConnection.State <> ConnectionState.Open Then ConnectDB(myConnection.ConnectionString)
        End If
    End Sub

End Class
