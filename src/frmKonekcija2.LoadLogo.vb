' Handles the part of the setup form that covers the company logo kept in the Config table,
' removal of the administrator operator, and option controls that must stay consistent with one
' another. On load the connection list is read. When the program's shared connection is already
' open, the active connection's row fills the connection fields, the connection string is rebuilt,
' and the options and logo are loaded over that shared connection, which the logo methods expect
' to be open. The logo moves between file, screen and Config as raw bytes, with the path shown in
' lblSlika passed from file selection to saving. Most other handlers keep rules between controls
' by setting one control from another's CheckedChanged event, so those handlers re-enter each
' other.
Imports ADODB
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Ports
Imports OpenNETCF.IO
Imports SmartSRVConector
Imports System.Drawing.Printing

Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

#Region " Global Declaration "
    'Private Declarations
#End Region

    Private Sub btnBrisiAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiAdmin.Click
        Dim sSQL As String = ""
        Dim cnADO As New SqlConnection(mConnString)
        ' The command starts with an empty text and gets its DELETE statement only after the user
        ' confirms, so nothing runs if the answer is No.
        Dim cmdADO As New SqlCommand(sSQL, cnADO)

        Try
            ' Button2 (No) is the default, so pressing Enter cancels the delete.
            If CMessageBox.Show(MLString.ml_string(3639, "JESTE LI SIGURNI?"), MLString.ml_string(4390, "BRISANJE VODITELJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            
            cnADO.Open()

            ' Removes every operator row flagged AD = 1, not only the one shown on the form.
            sSQL = "DELETE from Operateri where AD = 1"
            cmdADO.CommandText = sSQL
            cmdADO.ExecuteNonQuery()
            cnADO.Close()
            ' After the delete the operator fields are emptied and unlocked, and PostojeOper is
            ' set to False, so the form treats the operator as not yet created and a new one can
            ' be typed in.
            Me.nudIDOper.Value = 0
            Me.txtSifra.Clear()
            Me.txtIme.Clear()
            Me.txtUserName.Clear()
            Me.txtPwd.Clear()
            Me.nudKratkaSifra.Value = 0
            txtSifra.Enabled = True
            txtIme.Enabled = True
            nudKratkaSifra.Enabled = True
            PostojeOper = False
            txtSifra.Focus()
        Catch ex As Exception
            ' Closing here releases the connection when the open or the delete throws; the fields
            ' keep their old values in that case.
            cnADO.Close()
            CMessageBox.Show(MLString.ml_string(4391, "GREŠKA PRI BRISANJU OPERATERA") & vbNewLine & ex.Message, MLString.ml_string(4390, "BRISANJE VODITELJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

  Private Sub rbArgoxPT90_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbArgoxPT90.CheckedChanged
    ' Runs on both checking and unchecking, so the four settings groups hidden for this scanner
    ' come back as soon as another choice is made.
    If rbArgoxPT90.Checked = True Then
      gbVerzijaDatalogic.Visible = False
      gbPutanjaProgramazaRT.Visible = False
      gbLokacijaRTDatUlaz.Visible = False
      gbLokacijaRTDatIzlaz.Visible = False
    Else
      gbVerzijaDatalogic.Visible = True
      gbPutanjaProgramazaRT.Visible = True
      gbLokacijaRTDatUlaz.Visible = True
      gbLokacijaRTDatIzlaz.Visible = True
    End If
  End Sub

    Private Sub chkPretrazivanjePoIdentGrupe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPretrazivanjePoIdentGrupe.CheckedChanged
        If chkPretrazivanjePoIdentGrupe.Checked = True Then
            ' The group list is requeried from IdentifikatoriGrupe every time the box is checked,
            ' so newly added groups show up.
            Me.cboIdentGrupe.DataSource = modSmartOffice.SelectResult("Select IDGrupe, NazivGrupe from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
            Me.cboIdentGrupe.DisplayMember = "NazivGrupe"
            Me.cboIdentGrupe.ValueMember = "IDGrupe"
            If cboIdentGrupe.Items.Count > 0 Then
                Me.cboIdentGrupe.Visible = True
                cboIdentGrupe.SelectedIndex = 0
            Else
                CMessageBox.Show(MLString.ml_string(4392, "NEMA DEFINIRANIH IDENTIFIKATORA !"), MLString.ml_string(4393, "POSTAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.cboIdentGrupe.Visible = False
                ' Unchecking here re-enters this handler through the Else branch, which hides the
                ' list again; with no groups defined the option therefore cannot stay on.
                chkPretrazivanjePoIdentGrupe.Checked = False
            End If
        Else
            Me.cboIdentGrupe.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opened from the main window (the program's connection is open), the active connection, its
    ''' MT and operators already exist: the MT/operator page of the first-run wizard is removed and
    ''' the options are read at once. On the first run the wizard starts on the connection page, and
    ''' the next page opens only after a successful test.
    ''' </summary>
    Private Sub frmKonekcija2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UcitajKonekcije()
        If modSmartOffice.myConnection.State = ConnectionState.Open Then
            Dim dtKonekcije As DataTable = TryCast(dgvKonekcije.DataSource, DataTable)
            If dtKonekcije IsNot Nothing Then
                ' Fills the connection fields from the row whose ID matches the active connection;
                ' when no row matches, the fields keep whatever UcitajKonekcije left in them.
                For Each red As DataRow In dtKonekcije.Select("ID=" & IDAktivneKonekcije)
                    nudIDKonekcije.Value = red("ID")
                    ' Concatenating with an empty string turns a database null into empty text.
                    txtNazivKonekcije.Text = "" & red("Naziv")
                    txtServer.Text = "" & red("Server")
                    txtDatabase.Text = "" & red("Baza")
                    txtUser.Text = "" & red("User")
                    txtPassword.Text = "" & red("Zaporka")
                    txtPasswordConfirm.Text = txtPassword.Text
                    ' KonekcijaAuth 1 selects Windows authentication; any other value, including
                    ' an empty one (Val gives 0), selects SQL Server authentication.
                    rbWinAuth.Checked = (Val("" & red("KonekcijaAuth")) = 1)
                    rbSQLServerAuth.Checked = Not rbWinAuth.Checked
                Next
            End If
            ' mConnString is only replaced when ParseValues accepts the fields; otherwise the
            ' existing connection string stays in use.
            If ParseValues() Then mConnString = _ConnectionBuilder.ConnectionString
            KonekcijaOK = True
            TabControl1.TabPages.Remove(TabPage2)
            NapuniOpcije()
            UcitajLogo()
        Else
            btnDalje1.Enabled = False
        End If
    End Sub

    Private Sub UcitajLogo()
        Dim SSQL As String = ""
        Dim cmdSql As New SqlClient.SqlCommand("", modSmartOffice.myConnection)
        Try
            SSQL = "Select Logo from Config"
            cmdSql.CommandText = SSQL
            ' A missing Logo value (no Config row, or one that is not a byte array) ends in
            ' Nothing or an exception, and either way the picture box keeps its current image.
            Dim b As Byte() = cmdSql.ExecuteScalar()
            Dim image As Image = Nothing
            If Not (b Is Nothing) Then
                Using ms As New MemoryStream(b, 0, b.Length)
                    ms.Write(b, 0, b.Length)
                    ms.Position = 0
                    Using tmp As Image = Image.FromStream(ms, True)
                        ' The image is copied into a new Bitmap because an image read from a
                        ' stream needs that stream open for its lifetime, and the stream is
                        ' disposed when the Using block ends.
                        image = New Bitmap(tmp)
                    End Using
                End Using
                picLogo.Image = image
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnPostaviLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostaviLogo.Click

        OpenFileDialog1.Filter = MLString.ml_string(3383, "slike (*.jpg;*.gif)|*.jpg;*.gif")
        OpenFileDialog1.Title = MLString.ml_string(4394, "Odaberite sliku")
        OpenFileDialog1.FileName = ""
        Dim retSelFile As Long = OpenFileDialog1.ShowDialog()
        ' A result of 1 is DialogResult.OK; cancelling the dialog leaves the logo unchanged.
        If retSelFile = 1 Then
            If OpenFileDialog1.CheckFileExists = True And OpenFileDialog1.CheckPathExists = True Then
                ' The chosen path is stored in lblSlika before SpremanjeSlike runs, because
                ' SpremanjeSlike reads the file from that label's text.
                lblSlika.Text = OpenFileDialog1.FileName
                picLogo.Image = New Bitmap(lblSlika.Text)
                SpremanjeSlike()
            End If
        End If

    End Sub

    Private Sub SpremanjeSlike()
        Dim SSQL As String = ""
        Dim b() As Byte = Nothing
        Dim param As New SqlParameter("@ImageData", SqlDbType.Image)

        ' The statement has no WHERE clause, so the same logo is written to every Config row.
        SSQL = "Update Config set Logo = @ImageData"

        ' The bytes saved are the file exactly as it is on disk, not the Bitmap shown on screen,
        ' so the stored format matches the chosen file.
        b = File.ReadAllBytes(lblSlika.Text)
        Dim cmd As New SqlCommand(SSQL, modSmartOffice.myConnection)
        param.Value = b
        cmd.Parameters.Add(param)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnBrisiLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiLogo.Click
        ' The picture and path are cleared before the update, so the screen shows no logo even if
        ' the database update fails.
        picLogo.Image = Nothing
        lblSlika.Text = ""
        Dim cmd As New SqlCommand("Update Config set Logo = 0", modSmartOffice.myConnection)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub chkLogoDok_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLogoDok.CheckedChanged
        ' chkLogoDok, chkLogoDokPlusTekst, chkIspisMemorandum and chkIspisiNazivFirmeNaA4 behave
        ' as one choice: checking any of them clears the other three.
        If chkLogoDok.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDokPlusTekst.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        ' When the last checked box is cleared, chkIspisiNazivFirmeNaA4 is checked again. For
        ' example, unchecking chkLogoDok while it is the only one checked leaves all four false,
        ' so chkIspisiNazivFirmeNaA4 becomes checked and its handler runs once with nothing left
        ' to clear.
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then chkIspisiNazivFirmeNaA4.Checked = True
    End Sub

    Private Sub chkLogoDokPlusTekst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoDokPlusTekst.CheckedChanged
        If chkLogoDokPlusTekst.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDok.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then chkIspisiNazivFirmeNaA4.Checked = True
    End Sub

    Private Sub chkIspisMemorandum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIspisMemorandum.CheckedChanged
        If chkIspisMemorandum.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDok.Checked = False
            chkLogoDokPlusTekst.Checked = False
        End If
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then chkIspisiNazivFirmeNaA4.Checked = True
    End Sub

    Private Sub chkIspisiNazivFirmeNaA4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIspisiNazivFirmeNaA4.CheckedChanged
        If chkIspisiNazivFirmeNaA4.Checked = True Then
            chkLogoDok.Checked = False
            chkLogoDokPlusTekst.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        ' With the other three unchecked, clearing chkIspisiNazivFirmeNaA4 re-checks it right
        ' away, so it can only be turned off by checking one of the others.
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then chkIspisiNazivFirmeNaA4.Checked = True
    End Sub

    Private Sub rbFormulaF734Merge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaF734Merge.CheckedChanged
        ' Acts only on checking: the input file path is emptied and locked, and unchecking leaves
        ' it as it is in this handler.
        If rbFormulaF734Merge.Checked = True Then
            txtRTUlaz.Clear()
            txtRTUlaz.Enabled = False
            btnRTUlaz.Enabled = False

        End If
    End Sub

    Private Sub rbBackOffice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBackOffice.CheckedChanged
        If rbBackOffice.Checked = True Then chkDirektnaKomunikacija.Checked = False
    End Sub

    Private Sub chkDirektnaKomunikacija_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDirektnaKomunikacija.CheckedChanged
        ' While rbBackOffice is checked, any attempt to check this box is undone at once; the
        ' reset raises this handler once more, and the box then stays unchecked.
        If rbBackOffice.Checked = True Then chkDirektnaKomunikacija.Checked = False
    End Sub

 
    Private Sub txtNaziv_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

 
    Private Sub rbCypherlab8200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCypherlab8200.CheckedChanged
        If rbCypherlab8200.Checked = True Then
            gbVerzijaDatalogic.Visible = False
            gbLokacijaRTDatUlaz.Visible = False
            gbLokacijaRTDatIzlaz.Visible = True
            gbPutanjaProgramazaRT.Visible = True
        End If
    End Sub

    Private Sub chkPovezivanjePoduzeca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPovezivanjePoduzeca.CheckedChanged
        If chkPovezivanjePoduzeca.Checked = False Then chkAzurirajPodatkeDrugeDrzave.Checked = False
    End Sub

    Private Sub chkAzurirajPodatkeDrugeDrzave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAzurirajPodatkeDrugeDrzave.CheckedChanged
        ' Checking this box has no lasting effect unless chkPovezivanjePoduzeca is checked, the
        ' same dependency enforced from the other side in the handler above.
        If chkPovezivanjePoduzeca.Checked = False Then chkAzurirajPodatkeDrugeDrzave.Checked = False
    End Sub

    Private Sub rbWin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWin.CheckedChanged
        ' The data source is cleared first because a bound ComboBox does not accept Items.Add,
        ' which the Windows-printer branch below relies on.
        cboPrinteri.DataSource = Nothing

        ' The handler runs when rbWin changes in either direction, but the list it builds follows
        ' rbRaw: with rbRaw checked, printers come from the POSPrinteri table and the second
        ' printer selector is shown.
        If rbRaw.Checked Then
            Try
                'no win printer driver (i.e. exclusive port use
                cboPrinteri.DataSource = modSmartOffice.SelectResult("Select NazivPrintera,IDPrintera from POSPrinteri order by NazivPrintera", Nothing, True)
                cboPrinteri.DisplayMember = "NazivPrintera"
                cboPrinteri.ValueMember = "IDPrintera"
                If cboPrinteri.Items.Count > 0 Then cboPrinteri.SelectedIndex = 0
                lblPOSPrinter.Text = MLString.ml_string(4395, "POS PRINTER TIP - ESC SEQUENCE:")
                lblPOSPrinter2.Visible = True
                cboPrinteri2.Visible = True
            Catch ex As Exception
                CMessageBox.Show(MLString.ml_string(4396, "GREŠKA PRI UČITAVANJU POS PRINTERA.") & vbNewLine & vbNewLine & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Leaves here so the raw-printer list is not overwritten by the installed Windows
            ' printers below.
            Exit Sub
        End If
        Try
            lblPOSPrinter.Text = MLString.ml_string(1115, "POS Printer:")
            lblPOSPrinter2.Visible = False
            cboPrinteri2.Visible = False
            ' Lists the printers installed in Windows by name and selects the first one, if there
            ' is any.
            For Each vItem In PrinterSettings.InstalledPrinters
                cboPrinteri.Items.Add(vItem)
            Next
            If cboPrinteri.Items.Count > 0 Then cboPrinteri.SelectedIndex = 0
        Catch ex As Exception
            CMessageBox.Show(MLString.ml_string(4397, "GREŠKA PRI UČITAVANJU INSTALIRANIH PRINTERA") & vbNewLine & vbNewLine & ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub rbRaw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRaw.CheckedChanged



    End Sub

    Private Sub txtSwift3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSwift3.TextChanged

    End Sub

    Private Sub txtEori_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEori.TextChanged

    End Sub

    Private Sub txtEmail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged

    End Sub

    Private Sub GroupBox15_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox15.Enter

    End Sub

    Private Sub Label22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label22.Click

    End Sub

    Private Sub txtMB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMB.TextChanged

    End Sub

    Private Sub GroupBox9_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox9.Enter

    End Sub

    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub
End Class
