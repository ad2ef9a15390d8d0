' Imports selected sections of data from an Access database file into the current database when
' the user clicks the button. The handler first checks that the current database is the main one
' and that the file path exists. It then opens the shared ADODB connection cnAccess, choosing the
' provider by file extension, and clears every status label and progress bar. Each ticked section
' runs in a fixed order, each behind its own Yes/No confirmation, and each result is shown as OK
' or NOK. Declining any confirmation closes the connection and stops there, while a full run ends
' by resetting three stored settings and calling UpdateBaze.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports ADODB

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

#Region "Naredbe"
    ''' <summary>
    ''' Runs the whole import on one click. Sections run one after another on the UI thread, so the
    ''' form stays busy until the last selected import returns. Sections finished before a cancelled
    ''' confirmation are not rolled back here.
    ''' </summary>
    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click

        ' Master data may only be defined on the main database, so on any other database the
        ' handler shows a message and returns before touching the Access file. DoEvents processes
        ' pending window messages before the early exit.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            My.Application.DoEvents()
            Exit Sub
        End If
        ' Dir returns an empty string when no file matches the text, so a missing or mistyped path
        ' stops the handler before any connection is made. Dir also accepts wildcard patterns, so
        ' such text can pass this check and then fail when it is used as the data source below.
        If Dir(txtLokacijaAccess.Text) = "" Then
            CMessageBox.Show(MLString.ml_string(3911, "Pogrešna putanja access datoteke!"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A new connection object is created on every click and kept in the form-level field
        ' cnAccess. It stays open while all the import functions below run and is closed either at
        ' a cancelled confirmation or at the end.
        cnAccess = New ADODB.Connection

        ' The Try also covers the extension test, so a path too short for Mid, where Len minus 3
        ' gives a start below 1, raises an exception that lands in the same error message as a
        ' failed open.
        Try
            ' Mid takes the last four characters of the path. For example, "C:\data\pos.mdb" has
            ' length 15, so Mid starts at 12 and returns ".mdb". The comparison is case-sensitive,
            ' so ".MDB" takes the ACE branch.
            If Mid(txtLokacijaAccess.Text, Len(txtLokacijaAccess.Text) - 3, 4) = ".mdb" Then
                ' Files ending in ".mdb" open through the Jet 4.0 OLE DB provider. The final -1 is
                ' the ADO unspecified-options value, so the open runs synchronously.
                cnAccess.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtLokacijaAccess.Text & ";Persist Security Info=False;Jet OLEDB:Database Password=<ACCESS_DB_PASSWORD>", "", "", -1)
            Else
                ' Every other extension, for example ".accdb" or an upper-case ".MDB", opens
                ' through the ACE 12.0 provider.
                cnAccess.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtLokacijaAccess.Text & ";Jet OLEDB:Database Password=<ACCESS_DB_PASSWORD>;", "", "", -1)
            End If
        Catch ex As Exception
            ' Any failure in the extension test or the open ends here. cnAccess then holds an
            ' unopened connection object and nothing has been imported.
            CMessageBox.Show(MLString.ml_string(3912, "Greška pri konekciji na access bazu !"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        ' Every status label is cleared so that OK or NOK from an earlier click never remains next
        ' to a section that is not run this time.
        lblArtikli.Text = ""
        lblOdjeli.Text = ""
        lblAdresar.Text = ""
        lblOperateri.Text = ""
        lblNormativi.Text = ""
        lblCjenik.Text = ""
        lblInventure.Text = ""
        lblMedjuskl.Text = ""
        lblMenuDesigner.Text = ""
        lblMT.Text = ""
        lblOtpisi.Text = ""
        lblPovrati.Text = ""
        lblPrimke.Text = ""
        lblRacuni.Text = ""
        lblZapisnici.Text = ""
        lblVrstePlacanja.Text = ""
        lblKalk.Text = ""
        lblKalkVP.Text = ""

        ' The progress bars are also reset to zero before any section starts.
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        ProgressBar3.Value = 0
        ProgressBar4.Value = 0
        ProgressBar5.Value = 0
        ProgressBar7.Value = 0
        ProgressBar8.Value = 0
        ProgressBar9.Value = 0
        ProgressBar10.Value = 0
        ProgressBar11.Value = 0
        ProgressBar12.Value = 0
        ProgressBar13.Value = 0
        ProgressBar14.Value = 0
        ProgressBar15.Value = 0
        ProgressBar16.Value = 0
        ProgressBar17.Value = 0
        ProgressBar18.Value = 0

        ' Each section follows the same pattern: ticked checkbox, confirmation, then the import.
        ' Button2 (No) is the default button, so pressing Enter cancels the run. A No closes and
        ' clears cnAccess and leaves the handler, which also skips the settings reset and
        ' UpdateBaze at the end.
        If chkAdresar.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3913, "OVA PROCEDURA ĆE OBRISATI ADRESAR (PARTNERE) !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            ' The import result is compared to True; anything else, including False, shows NOK.
            If Adresar() = True Then
                lblAdresar.Text = "OK"
            Else
                lblAdresar.Text = "NOK"
            End If
        End If

        ' Articles run after the address book. Their confirmation warns that existing articles
        ' will be deleted.
        If chkArtikli.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3915, "OVA PROCEDURA ĆE OBRISATI ARTIKLE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If Artikli() = True Then
                lblArtikli.Text = "OK"
            Else
                lblArtikli.Text = "NOK"
            End If
        End If

        ' Departments are imported next, behind their own delete warning.
        If chkOdjeli.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3916, "OVA PROCEDURA ĆE OBRISATI ODJELE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If Odjeli() = True Then
                lblOdjeli.Text = "OK"
            Else
                lblOdjeli.Text = "NOK"
            End If
        End If

        ' Employees and operators follow, again with a delete warning.
        If chkOperateri.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3917, "OVA PROCEDURA ĆE OBRISATI DJELATNIKE-OPERATERE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If Operateri() = True Then
                lblOperateri.Text = "OK"
            Else
                lblOperateri.Text = "NOK"
            End If
        End If

        ' Normatives run after articles, departments and operators in this fixed order.
        If chkNormativi.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3918, "OVA PROCEDURA ĆE OBRISATI NORMATIVE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If Normativi() = True Then
                lblNormativi.Text = "OK"
            Else
                lblNormativi.Text = "NOK"
            End If
        End If

        ' The warning for this section names cost centres, consumption taxes and payment points,
        ' so MT covers all three. A single OK or NOK label reports the combined result.
        If chkMjestaTroška.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3919, "OVA PROCEDURA ĆE OBRISATI MJESTA TROŠKA, POREZE NA POTROŠNJU I NAPLATNA MJESTA (BRIVOVIK) !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If MT() = True Then
                lblMT.Text = "OK"
            Else
                lblMT.Text = "NOK"
            End If
        End If

        ' The price list import follows, behind its own delete warning.
        If chkCjenik.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3920, "OVA PROCEDURA ĆE OBRISATI CJENIK !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If Cjenik() = True Then
                lblCjenik.Text = "OK"
            Else
                lblCjenik.Text = "NOK"
            End If
        End If

        ' The menu designer section follows, behind its own delete warning.
        If chkMenuDesigner.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3921, "OVA PROCEDURA ĆE OBRISATI MENU DESIGNER !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If MenuDesigner() = True Then
                lblMenuDesigner.Text = "OK"
            Else
                lblMenuDesigner.Text = "NOK"
            End If
        End If

        ' For bills, the truncate checkbox only chooses which warning is shown: delete existing
        ' bills, or append to them. Its value is not passed to the import calls here.
        If chkRacuni.Checked = True Then
            If chkTruncate.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3922, "OVA PROCEDURA ĆE OBRISATI RAČUNE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3923, "OVA PROCEDURA ĆE NADOPUNITI RAČUNE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If
            ' RacuniMPR runs first and Racuni always runs after it, whatever the first result was.
            ' Both write the same label, so it reflects only Racuni. For example, RacuniMPR False
            ' and Racuni True leaves "OK".
            If RacuniMPR() = True Then
                lblRacuni.Text = "OK"
            Else
                lblRacuni.Text = "NOK"
            End If
            If Racuni() = True Then
                lblRacuni.Text = "OK"
            Else
                lblRacuni.Text = "NOK"
            End If
        End If

        ' Payment types have no append variant and always show the delete warning.
        If chkVrstePlacanja.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3924, "OVA PROCEDURA ĆE OBRISATI VRSTE PLAĆANJA !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If
            If VrstePlacanja() = True Then
                lblVrstePlacanja.Text = "OK"
            Else
                lblVrstePlacanja.Text = "NOK"
            End If
        End If

        ' Receipts use their own truncate checkbox, which picks either the delete warning or the
        ' append warning.
        If chkPrimke.Checked = True Then
            If chkTruncatePrimke.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3925, "OVA PROCEDURA ĆE OBRISATI PRIMKE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3926, "OVA PROCEDURA ĆE NADOPUNITI PRIMKE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If
            If Primke() = True Then
                lblPrimke.Text = "OK"
            Else
                lblPrimke.Text = "NOK"
            End If
        End If

        ' Returns follow the same two-warning pattern, with their own truncate checkbox.
        If chkPovrati.Checked = True Then
            If chkTruncatePovrati.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3927, "OVA PROCEDURA ĆE OBRISATI POVRATE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3928, "OVA PROCEDURA ĆE NADOPUNITI POVRATE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If

            If Povrati() = True Then
                lblPovrati.Text = "OK"
            Else
                lblPovrati.Text = "NOK"
            End If
        End If

        ' Write-offs follow the same pattern, with their own truncate checkbox.
        If chkOtpisi.Checked = True Then
            If chkTruncateOtpisi.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3929, "OVA PROCEDURA ĆE OBRISATI OTPISE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3930, "OVA PROCEDURA ĆE NADOPUNITI OTPISE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If

            If Otpisi() = True Then
                lblOtpisi.Text = "OK"
            Else
                lblOtpisi.Text = "NOK"
            End If
        End If

        ' Inter-warehouse transfers are chosen by chkMedjuskl and chkTruncateMS, and the import
        ' function is named Međuskl with the letter đ.
        If chkMedjuskl.Checked = True Then
            If chkTruncateMS.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3931, "OVA PROCEDURA ĆE OBRISATI MEĐUSKLADIŠNICE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3932, "OVA PROCEDURA ĆE NADOPUNITI MEĐUSKLADIŠNICE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If

            If Međuskl() = True Then
                lblMedjuskl.Text = "OK"
            Else
                lblMedjuskl.Text = "NOK"
            End If

        End If

        ' Inventories follow the same pattern, with their own truncate checkbox.
        If chkInventure.Checked = True Then
            If chkTruncateInv.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3933, "OVA PROCEDURA ĆE OBRISATI INVENTURE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3934, "OVA PROCEDURA ĆE NADOPUNITI INVENTURE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If


            If Inventure() = True Then
                lblInventure.Text = "OK"
            Else
                lblInventure.Text = "NOK"
            End If

        End If

        ' Records (Zapisnici) follow the same pattern, with their own truncate checkbox.
        If chkZapisnici.Checked = True Then

            If chkTruncateZapisnici.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3935, "OVA PROCEDURA ĆE OBRISATI ZAPISNIKE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3936, "OVA PROCEDURA ĆE NADOPUNITI ZAPISNIKE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If

            If Zapisnici() = True Then
                lblZapisnici.Text = "OK"
            Else
                lblZapisnici.Text = "NOK"
            End If

        End If

        ' With truncate ticked, the warning says that both stock and calculations will be deleted.
        ' Otherwise it says both will be appended.
        If chkKreirajKalk.Checked = True Then
            If chkTruncateKalk.Checked = True Then
                If CMessageBox.Show(MLString.ml_string(3937, "OVA PROCEDURA ĆE OBRISATI ZALIHU I KALKULACIJE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            Else
                If CMessageBox.Show(MLString.ml_string(3938, "OVA PROCEDURA ĆE NADOPUNITI KALKULACIJE I ZALIHU !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    cnAccess.Close()
                    cnAccess = Nothing
                    Exit Sub
                End If
            End If


            If Kalkulacije() = True Then
                lblKalk.Text = "OK"
            Else
                lblKalk.Text = "NOK"
            End If
        End If

        ' VP calculations run last and have no truncate option here, so only the append warning is
        ' shown.
        If chkKreirajVPKalk.Checked = True Then
            If CMessageBox.Show(MLString.ml_string(3939, "OVA PROCEDURA ĆE NADOPUNITI VP KALKULACIJE !!!") & vbCrLf & vbCrLf & MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3914, "Import Access"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                cnAccess.Close()
                cnAccess = Nothing
                Exit Sub
            End If

            If KalkulacijeVP() = True Then
                lblKalkVP.Text = "OK"
            Else
                lblKalkVP.Text = "NOK"
            End If
        End If
        ' This point is reached only when no confirmation was declined, whatever OK or NOK results
        ' the sections gave.
        cnAccess.Close()
        cnAccess = Nothing

        ' SaveSetting writes these three values under the "Bratenex" key in the user's VB program
        ' settings in the registry. Each one is reset to "0" only after a full run, never after a
        ' cancelled one.
        SaveSetting("Bratenex", "UpdateImeOperatera", "UpdateImeOperatera", "0")
        SaveSetting("Bratenex", "UpdateKalkDatumZaklj", "UpdateKalkDatumZaklj", "0")
        SaveSetting("Bratenex", "UpdateID", "UpdateID", "0")

        ' UpdateBaze runs only after a full run and after the three settings have been reset, so
        ' it sees those values as "0".
        UpdateBaze(Nothing)

    End Sub

#End Region
End Class
