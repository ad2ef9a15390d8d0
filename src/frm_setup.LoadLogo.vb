' Settings form that loads the active database connection into its fields, stores and clears a
' company logo in the Config table, deletes operators, and keeps the visible groups and checkboxes
' of the print and terminal options consistent with one another. Load fills the connection grid
' first and then copies the active row into the editors, so those editors and mConnString hold
' values only after that step. The operator delete opens its own connection from mConnString,
' while the logo routines run on the shared myConnection. The print-header checkboxes act as a
' group in which exactly one stays checked.
Imports System.IO
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    Dim cnAcc As New ADODB.Connection
    Dim rs As New ADODB.Recordset
    ''' <summary>
    ''' Holds the connection settings that ParseValues fills; its ConnectionString is copied into
    ''' mConnString only when parsing succeeds.
    ''' </summary>
    Dim _ConnectionBuilder As New SqlConnectionStringBuilder
    ''' <summary>
    ''' Set in Load when the form opens on an already open connection, whether or not ParseValues
    ''' succeeded.
    ''' </summary>
    Dim KonekcijaOK As Boolean = False
    ''' <summary>
    ''' Connection string used by btnBrisiAdmin_Click, which opens its own SqlConnection; it stays
    ''' empty until Load copies it from _ConnectionBuilder.
    ''' </summary>
    Dim mConnString As String = ""
    Dim PostojeMT As Boolean = False
    ''' <summary>
    ''' Cleared after the delete in btnBrisiAdmin_Click, once no operators with AD = 1 are left.
    ''' </summary>
    Dim PostojeOper As Boolean = False
    Dim mUpdateKonekcije As Boolean = False
    Dim mPrinteriLoad As Boolean = False

    Private Sub cboBrojTipki_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBrojTipki.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the combo sends a Tab, so focus moves to the next control in tab
            ' order as if Tab had been pressed.
            System.Windows.Forms.SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboBrojTipki_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBrojTipki.SelectedIndexChanged
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub rbDatalogic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDatalogic.CheckedChanged
        If rbDatalogic.Checked Then
            gbVerzijaDatalogic.Visible = True
        Else
            gbVerzijaDatalogic.Visible = False
        End If
    End Sub

    Private Sub rbZebexPDL20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZebexPDL20.CheckedChanged
        ' This handler also tests rbDatalogic rather than its own button, so the version group
        ' follows the Datalogic choice whichever of the two buttons raised the event.
        If rbDatalogic.Checked Then
            gbVerzijaDatalogic.Visible = True
        Else
            gbVerzijaDatalogic.Visible = False
        End If
    End Sub

    Private Sub btnBrisiAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrisiAdmin.Click
        Dim sql As String = ""
        Dim conn As New SqlConnection(mConnString)
        ' The command is built with an empty text and receives the DELETE statement only after the
        ' user confirms.
        Dim cmd As New SqlCommand(sql, conn)

        Try

            ' Button2 is the default, so pressing Enter answers No and leaves the data untouched.
            If XtraMessageBox.Show(ml_string(3639, "JESTE LI SIGURNI?"), ml_string(4390, "BRISANJE VODITELJA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            conn.Open()
            ' Deletes every operator row with AD = 1, not a single chosen operator.
            sql = "DELETE from Operateri where AD = 1"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            conn.Close()

            ' After the delete the operator editors are emptied and re-enabled so a new operator
            ' can be entered from scratch, starting at the code field.
            nudIDOper.Value = 0
            txtSifra.Clear()
            txtIme.Clear()
            txtUserName.Clear()
            txtPwd.Clear()
            nudKratkaSifra.Value = 0

            txtSifra.Enabled = True
            txtIme.Enabled = True
            nudKratkaSifra.Enabled = True

            PostojeOper = False
            txtSifra.Focus()
        Catch ex As Exception
            ' The connection is closed on failure as well, so an error after Open does not leave
            ' it open.
            conn.Close()
            XtraMessageBox.Show(ml_string(4391, "GREŠKA PRI BRISANJU OPERATERA") & vbCrLf & ex.Message(), ml_string(4390, "BRISANJE VODITELJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub rbArgoxPT90_CheckedChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles rbArgoxPT90.CheckedChanged

        ' Checking this button hides the four terminal-related groups; unchecking it shows all
        ' four again, including the Datalogic version group, whichever terminal type is selected.
        If rbArgoxPT90.Checked Then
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
        If chkPretrazivanjePoIdentGrupe.Checked Then
            ' Groups are read fresh from IdentifikatoriGrupe each time the box is checked, ordered
            ' by ID, so the first item is the lowest IDGrupe.
            cboIdentGrupe.DataSource = SelectResult("Select IDGrupe, NazivGrupe from IdentifikatoriGrupe order by IDGrupe", Nothing, True)
            cboIdentGrupe.DisplayMember = "NazivGrupe"
            cboIdentGrupe.ValueMember = "IDGrupe"
            If cboIdentGrupe.Items.Count > 0 Then
                cboIdentGrupe.Visible = True
                cboIdentGrupe.SelectedIndex = 0
            Else
                XtraMessageBox.Show(ml_string(4392, "NEMA DEFINIRANIH IDENTIFIKATORA !"), ml_string(4393, "POSTAVKE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                cboIdentGrupe.Visible = False
                ' Unchecking here raises this handler again, and that pass takes the Else branch
                ' and hides the combo.
                chkPretrazivanjePoIdentGrupe.Checked = False
            End If
        Else
            cboIdentGrupe.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opened from the main window (the program's connection is open), the active connection, its
    ''' MT and operators already exist: the MT/operator page of the first-run wizard is removed and
    ''' the options are read at once. On the first run the wizard starts on the connection page, and
    ''' the next page opens only after a successful test.
    ''' </summary>
    Private Sub frm_setup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UcitajKonekcije()
        If myConnection.State = ConnectionState.Open Then
            Dim dtKonekcije As DataTable = TryCast(dgvKonekcije.DataSource, DataTable)
            If dtKonekcije IsNot Nothing Then
                ' Filters the grid's table to the active connection ID; if no row matches, the
                ' editors keep their previous contents.
                For Each red As DataRow In dtKonekcije.Select("ID=" & IDAktivneKonekcije)
                    nudIDKonekcije.Value = red("ID")
                    ' Concatenating with an empty string turns DBNull columns into empty text
                    ' instead of raising an error.
                    txtNazivKonekcije.Text = "" & red("Naziv")
                    txtServer.Text = "" & red("Server")
                    txtDatabase.Text = "" & red("Baza")
                    txtUser.Text = "" & red("User")
                    txtPassword.Text = "" & red("Zaporka")
                    txtPasswordConfirm.Text = txtPassword.Text
                    ' Val of "1" gives Windows authentication; "0", empty or any other number
                    ' selects SQL Server authentication.
                    rbWinAuth.Checked = (Val("" & red("KonekcijaAuth")) = 1)
                    rbSQLServerAuth.Checked = Not rbWinAuth.Checked
                Next
            End If
            If ParseValues() Then mConnString = _ConnectionBuilder.ConnectionString
            KonekcijaOK = True
            ' Removing the page takes it out of the tab order, so the user cannot reach it while
            ' the form stays open.
            TabControl1.TabPages.Remove(TabPage2)
            NapuniOpcije()
            UcitajLogo()
        Else
            ' On a first run the Next button stays disabled until the connection test enables it.
            btnDalje1.Enabled = False
        End If
    End Sub

    Private Sub UcitajLogo()
        Dim sql As String = ""
        Dim com As New SqlCommand("", myConnection)

        Try
            sql = "Select Logo from Config"
            com.CommandText = sql
            ' ExecuteScalar returns Nothing when Config has no rows, and DirectCast then yields
            ' Nothing, so no picture is set.
            Dim img As Object = com.ExecuteScalar()

            ' A DBNull or non-binary Logo makes this cast throw; the empty Catch swallows it and
            ' picLogo keeps whatever it showed before.
            Dim adphoto As Byte() = DirectCast(img, Byte())

            Dim oimage As Image = Nothing

            If adphoto IsNot Nothing Then
                Dim ms As New MemoryStream(adphoto, 0, adphoto.Length)
                Using ms
                    ms.Write(adphoto, 0, adphoto.Length)
                    ' The stream is rewound to the start before decoding, because Write leaves the
                    ' position at the end.
                    ms.Position = 0
                    Using tmp As Image = System.Drawing.Image.FromStream(ms, True)
                        ' Copying into a new Bitmap detaches the image from the stream, which is
                        ' disposed when the Using block ends; an image still tied to a disposed
                        ' stream could fail later when drawn.
                        oimage = New Bitmap(tmp)
                    End Using
                End Using
                picLogo.Image = oimage
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnPostaviLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostaviLogo.Click

        OpenFileDialog1.Filter = ml_string(3383, "slike (*.jpg;*.gif)|*.jpg;*.gif")
        OpenFileDialog1.Title = ml_string(4394, "Odaberite sliku")
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both properties are dialog options that make the dialog itself reject nonexistent
            ' paths; with them on, the chosen name refers to an existing file.
            If OpenFileDialog1.CheckFileExists And OpenFileDialog1.CheckPathExists Then
                lblSlika.Text = OpenFileDialog1.FileName

                ' The label doubles as storage for the chosen path, which SpremanjeSlike reads
                ' next to get the file bytes.
                picLogo.Image = New Bitmap(lblSlika.Text)

                SpremanjeSlike()

            End If
        End If

    End Sub

    Private Sub SpremanjeSlike()
        Dim sql As String = ""
        Dim imageData As Byte() = Nothing
        Dim imageParameter As New SqlParameter("@ImageData", SqlDbType.Image)

        ' The statement has no WHERE clause, so every Config row receives the same logo.
        sql = "Update Config set Logo = @ImageData"

        ' The file is read outside the Try, so a read error is not handled here and passes to the
        ' click handler.
        imageData = File.ReadAllBytes(lblSlika.Text)

        Dim cmdFoto As New SqlCommand(sql, myConnection)
        ' The raw file bytes are stored unchanged, in their original JPG or GIF format, and
        ' UcitajLogo decodes them with Image.FromStream.
        imageParameter.Value = imageData
        cmdFoto.Parameters.Add(imageParameter)

        Try
            cmdFoto.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnBrisiLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrisiLogo.Click
        picLogo.Image = Nothing
        lblSlika.Text = ""

        ' Writes the value 0 into Logo for every Config row instead of removing the column value;
        ' UcitajLogo's Catch handles whatever the cast then meets.
        Dim cmdFoto As New SqlCommand("Update Config set Logo = 0", myConnection)

        Try
            cmdFoto.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub chkLogoDok_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoDok.CheckedChanged
        ' The four print-header options form a group: checking one clears the other three. Because
        ' this box is already checked before the others are cleared, their handlers see it as True
        ' and do not re-check the A4 name option while clearing.
        If chkLogoDok.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDokPlusTekst.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        ' If the user unchecks the only checked option, all four are False, so the A4 company-name
        ' option is checked as the fallback. For example, unchecking chkLogoDok alone leaves
        ' chkIspisiNazivFirmeNaA4 checked.
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then
            chkIspisiNazivFirmeNaA4.Checked = True
        End If
    End Sub

    Private Sub chkLogoDokPlusTekst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoDokPlusTekst.CheckedChanged
        If chkLogoDokPlusTekst.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDok.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then
            chkIspisiNazivFirmeNaA4.Checked = True
        End If
    End Sub

    Private Sub chkIspisMemorandum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIspisMemorandum.CheckedChanged
        If chkIspisMemorandum.Checked = True Then
            chkIspisiNazivFirmeNaA4.Checked = False
            chkLogoDok.Checked = False
            chkLogoDokPlusTekst.Checked = False
        End If
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then
            chkIspisiNazivFirmeNaA4.Checked = True
        End If
    End Sub

    Private Sub chkIspisiNazivFirmeNaA4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIspisiNazivFirmeNaA4.CheckedChanged
        If chkIspisiNazivFirmeNaA4.Checked = True Then
            chkLogoDok.Checked = False
            chkLogoDokPlusTekst.Checked = False
            chkIspisMemorandum.Checked = False
        End If
        ' When this box itself is unchecked while the other three are False, it checks itself
        ' again, so it cannot be cleared directly, only by checking another option.
        If chkLogoDok.Checked = False And chkLogoDokPlusTekst.Checked = False And chkIspisMemorandum.Checked = False And chkIspisiNazivFirmeNaA4.Checked = False Then
            chkIspisiNazivFirmeNaA4.Checked = True
        End If
    End Sub

    Private Sub rbFormulaF734Merge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFormulaF734Merge.CheckedChanged
        If rbFormulaF734Merge.Checked = True Then
            txtRTUlaz.Clear()
            ' The input path is cleared and disabled here; nothing in this handler enables it
            ' again when the button is unchecked.
            txtRTUlaz.Enabled = False
            btnRTUlaz.Enabled = False
        End If
    End Sub

    Private Sub rbBackOffice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBackOffice.CheckedChanged
        If rbBackOffice.Checked Then
            chkDirektnaKomunikacija.Checked = False
        End If
    End Sub

    Private Sub chkDirektnaKomunikacija_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDirektnaKomunikacija.CheckedChanged
        ' While BackOffice is selected, any attempt to check direct communication is undone at
        ' once. rbBackOffice_CheckedChanged clears it when BackOffice is first chosen.
        If rbBackOffice.Checked Then
            chkDirektnaKomunikacija.Checked = False
        End If
    End Sub

    Private Sub txtNaziv_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNaziv.TextChanged

    End Sub

    Private Sub rbCypherlab8200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCypherlab8200.CheckedChanged
        If rbCypherlab8200.Checked Then
            ' Unlike the Argox handler, this acts only when the button becomes checked; unchecking
            ' it leaves the group visibility as it was.
            gbVerzijaDatalogic.Visible = False
            gbLokacijaRTDatUlaz.Visible = False
            gbLokacijaRTDatIzlaz.Visible = True
            gbPutanjaProgramazaRT.Visible = True
        End If
    End Sub

    Private Sub chkPovezivanjePoduzeca_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPovezivanjePoduzeca.CheckedChanged
        If chkPovezivanjePoduzeca.Checked = False Then
            chkAzurirajPodatkeDrugeDrzave.Checked = False
        End If
    End Sub

    Private Sub chkAzurirajPodatkeDrugeDrzave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAzurirajPodatkeDrugeDrzave.CheckedChanged
        ' The other-country update option can stay checked only while company linking is checked;
        ' chkPovezivanjePoduzeca_CheckedChanged clears it when linking is turned off.
        If chkPovezivanjePoduzeca.Checked = False Then
            chkAzurirajPodatkeDrugeDrzave.Checked = False
        End If
    End Sub

    'objekt Prima kontrolu koja je okinula event
    Private Sub rbWin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWin.CheckedChanged

        ' The data source is cleared first because a bound ComboBox does not allow Items.Add,
        ' which the Else branch relies on.
        cboPrinteri.DataSource = Nothing

        ' Although this handler is raised by rbWin, it branches on rbRaw: in raw mode the list
        ' comes from the POSPrinteri table, otherwise from the printers installed in Windows.
        If rbRaw.Checked Then
            Try
                cboPrinteri.DataSource = SelectResult("Select NazivPrintera,IDPrintera from POSPrinteri order by NazivPrintera", Nothing, True)
                cboPrinteri.DisplayMember = "NazivPrintera"
                cboPrinteri.ValueMember = "IDPrintera"
                If cboPrinteri.Items.Count > 0 Then
                    cboPrinteri.SelectedIndex = 0
                End If
                lblPOSPrinter.Text = ml_string(4395, "POS PRINTER TIP - ESC SEQUENCE:")
                ' The second printer label and combo are shown only in raw mode, where the first
                ' label names the escape-sequence printer type.
                lblPOSPrinter2.Visible = True
                cboPrinteri2.Visible = True
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(4396, "GREŠKA PRI UČITAVANJU POS PRINTERA.") & vbCrLf & vbCrLf & ex.Message(), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else

            Try
                lblPOSPrinter.Text = ml_string(1115, "POS Printer:")
                lblPOSPrinter2.Visible = False
                cboPrinteri2.Visible = False

                ' Installed printer names are added one by one as plain items, so SelectedValue
                ' holds no separate ID in this mode.
                For Each printername As Object In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cboPrinteri.Items.Add(printername)
                Next
                If cboPrinteri.Items.Count > 0 Then
                    cboPrinteri.SelectedIndex = 0
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ml_string(4397, "GREŠKA PRI UČITAVANJU INSTALIRANIH PRINTERA") & vbCrLf & vbCrLf & ex.Message(), "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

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

    Public Sub New()
        InitializeComponent()
        ' The style is applied after InitializeComponent, so the controls it colours already
        ' exist.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the message localizer
        ' for every DevExpress editor in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
