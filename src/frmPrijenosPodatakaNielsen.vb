Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.IO

''' <summary>
''' Export for Nielsen, in the pattern of frmPrijenosPodatakaQiQo: the retail sales of one cost centre
''' over a period, per day and article, written as a CSV file (code page 1250) into the folder kept
''' in the setting ExportNielsenLokacija. The layout the receiver expects is not known from the
''' program; the file holds the columns of ProdajaPoArtiklima.
''' </summary>
Public Class frmPrijenosPodatakaNielsen

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPrijenosPodatakaNielsen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("select mt,nazivmt from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        txtLokacija.Text = GetSetting("Bratenex", "OM", "ExportNielsenLokacija", mSmartOfficeTalvenor & "\Nielsen")
    End Sub

    ''' <summary>
    ''' Writes the export file into the folder and returns its path, or "" when the period has no
    ''' sales (no file is written then).
    ''' </summary>
    Public Shared Function Izvoz(ByVal MT As Long, ByVal DatumOd As Date, ByVal DatumDo As Date, ByVal Direktorij As String) As String
        Dim dt As DataTable = frmPrijenosPodatakaBoltano.ProdajaPoArtiklima(MT, DatumOd, DatumDo)
        If dt.Rows.Count = 0 Then Return ""
        If Not Directory.Exists(Direktorij) Then Directory.CreateDirectory(Direktorij)
        Dim datoteka As String = Path.Combine(Direktorij, "Nielsen_MT" & MT & "_" & Format(DatumOd, "yyyyMMdd") & "_" & Format(DatumDo, "yyyyMMdd") & ".csv")
        Dim greska As String = ""
        If Not ExportToCSV(datoteka, dt, "Nielsen", greska, System.Text.Encoding.GetEncoding(1250)) Then Throw New IOException(greska)
        Return datoteka
    End Function

    Private Sub btnLokacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLokacija.Click
        Dim fbNewLokacija As New FolderBrowserDialog
        fbNewLokacija.Description = ml_string(5336, "Odaberite direktorij za export...")
        fbNewLokacija.ShowNewFolderButton = True
        ' SO_srv.talvenor marks a server install, where the browser starts at the Remote Desktop
        ' client's C: drive, as in frmPrijenosPodatakaRitam.
        If Dir(mSmartOfficeTalvenor_Def & "\SO_srv.talvenor") <> "" Then
            fbNewLokacija.SelectedPath = "\\tsclient\c"
        Else
            fbNewLokacija.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        End If
        If fbNewLokacija.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLokacija.Text = fbNewLokacija.SelectedPath
        End If
    End Sub

    Private Sub btnPrijenos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrijenos.Click
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        SaveSetting("Bratenex", "OM", "ExportNielsenLokacija", txtLokacija.Text)
        poruka_radim(False, "", "")
        Application.DoEvents()
        Try
            Dim datoteka As String = Izvoz(CLng(cboMT.SelectedValue), dtpOd.Value, dtpDo.Value, txtLokacija.Text)
            poruka_radim(True, "", "")
            If datoteka = "" Then
                XtraMessageBox.Show(ml_string(5341, "Nema prometa za prijenos !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            XtraMessageBox.Show(ml_string(5344, "Prijenos podataka je uspješno završen !") & vbNewLine & datoteka, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5340, "GREŠKA PRI PRIJENOSU PODATAKA !") & vbNewLine & vbNewLine & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

End Class
