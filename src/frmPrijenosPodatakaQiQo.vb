' Exports one day's retail receipt lines for the selected MT into a Windows-1250 .rep file inside
' a dated subfolder. On load, the form fills the MT combo, sets the date to the first of the
' current month and restores the export folder from a saved setting. The transfer button asks for
' confirmation and saves the folder setting first. It then queries receipt heads joined with
' items, payments, registers and operators, creates the folder and passes the table to
' ExportToCSV. poruka_radim is called with False before the work and with True on every exit path.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.IO



Public Class frmPrijenosPodatakaQiQo
    ''' <summary>
    ''' Transfer kind passed to the constructor; it appears in the caption and is the suffix of the
    ''' default export folder.
    ''' </summary>
    Dim m_VrstaPrijenosa As String

    Public Sub New(ByVal _vrstaPrijenosa As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        Localizer.Active = New MsgBoxLocalizer
        Me.m_VrstaPrijenosa = _vrstaPrijenosa
    End Sub

    Private Sub frmPrijenosPodatakaQiQo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Prijenos u " + m_VrstaPrijenosa.ToUpper
        'Prvo dohvatimo MT
        Dim dt As DataTable = modSmartOffice.SelectResult("select mt,nazivmt from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Requires the MT table to return at least one row, because index 0 must exist.
        cboMT.SelectedIndex = 0
        'DEF. MJESEC
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        'LOKACIJA
        txtLokacija.Text = GetSetting("Bratenex", "OM", "ExportQiQoLokacija", mSmartOfficeTalvenor & "\" + m_VrstaPrijenosa)
        'Button za prijenos podataka qiqo
        btnPrijenosPodatakaNew.Visible = True
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnLokacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLokacija.Click
        Dim fsf As New System.Windows.Forms.FolderBrowserDialog
        fsf.Description = ml_string(5336, "Odaberite direktorij za export...")
        fsf.ShowNewFolderButton = True 'you want the user to create a new folder to save your file?
        fsf.RootFolder = Environment.SpecialFolder.Desktop 'you probably want to allow the user to start from their desktop
        fsf.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop 'we start from the desktop
        If fsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLokacija.Text = fsf.SelectedPath
        End If
    End Sub

    Private Sub btnPrijenosPodatakaNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrijenosPodatakaNew.Click
        ' Answering No returns before any setting is saved or any query runs.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")

        ' Lets the UI repaint after poruka_radim before the blocking query starts.
        Application.DoEvents()
        Dim dir As String = ""
        dir = txtLokacija.Text
        ' This must run before the export, because the folder and file paths below are read back
        ' from this setting, not from txtLokacija.
        SaveSetting("Bratenex", "OM", "ExportQiQoLokacija", dir)
        Dim stbQuery As New System.Text.StringBuilder
        Try

            Dim dt As DataTable = Nothing
            Dim dtAzuriraniIzlaz As DataTable = Nothing
            Dim stub As String = Nothing
            Dim dr As DataRow = Nothing

            ' Unit price is the line value divided by quantity, after the line discount and then
            ' the header discount. For example, qty 2, mpc 10, popust 10 and header popust 5 give
            ' 17.10 and a price of 8.55. A zero quantity gives price 0 instead of dividing. Taking
            ' MAX(IDPlacanja) per receipt keeps one payment row per receipt, so the join doesn't
            ' duplicate lines. Text columns are trimmed and cut to fixed widths.
            dt = modSmartOffice.SelectResult("SELECT ISNULL(LEFT(LTRIM(a.VanjskiID),6),'') artikl,LEFT(a.Naziv,50) artikl_naziv,CAST(rs.Kolicina AS DECIMAL(7,2)) kolicina,rg.Datum datum, " _
                                             & "case when rs.kolicina<>0 then cast((ROUND(((rs.Kolicina*rs.mpc*(1-(rs.popust/100)))*(1-(rg.popust/100)))/rs.Kolicina,2)) as decimal(5,2)) else 0 " _
                                             & "end cijena ,CAST((rs.Kolicina*rs.mpc*(1-(rs.popust/100)))*(1-(rg.popust/100)) AS DECIMAL(10,2)) vrijednost, " _
                                             & "ISNULL(LEFT(LTRIM(vp.VanjskiID),20),'') sredstvo, ISNULL(LEFT(LTRIM(k.VanjskiID),3),'') pos_br," _
                                             & "ISNULL(LEFT(LTRIM(o.VanjskiID),5),'') konobar_br, LEFT(CAST(rg.BrRacuna AS NVARCHAR(50)),6) racun_br  " _
                                             & "FROM dbo.MPRGlava rg  " _
                                             & "LEFT JOIN dbo.MPRStavke rs ON rg.id=rs.id  " _
                                             & "LEFT JOIN artikli a ON rs.IDArtikla=a.ID  " _
                                             & "LEFT JOIN (SELECT id,MAX(IDPlacanja) idplacanja FROM dbo.MPRPlacanja GROUP BY id) rp ON rg.id=rp.id  " _
                                             & "LEFT JOIN dbo.VrstePlacanja vp ON rp.idplacanja=vp.ID  " _
                                             & "LEFT JOIN brivovik k ON rg.mt=k.mt and rg.Kasa=k.BrBrivovik  " _
                                             & "LEFT JOIN dbo.Operateri o ON rg.Operater=o.ID WHERE rg.MT=" & CLng(cboMT.SelectedValue) _
                                             & " and rg.datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpOd.Value, "yyyy-MM-dd 23:59:59") & "' order by rg.BrRacuna", Nothing, True)

            ' With no rows, no folder or file is created and the busy state is cleared before the
            ' message.
            If dt.Rows.Count < 1 Then
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5341, "Nema prometa za prijenos !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The subfolder is the date in yyyyMMdd form (dots removed) under the saved location;
            ' "\Ritam" is only the fallback default.
            If Not Directory.Exists(GetSetting("Bratenex", "OM", "ExportQiQoLokacija", mSmartOfficeTalvenor & "\Ritam") & "\" & Format(dtpOd.Value, "yyyy.MM.dd").Replace(".", "")) Then
                Directory.CreateDirectory(GetSetting("Bratenex", "OM", "ExportQiQoLokacija", mSmartOfficeTalvenor & "\Ritam") & "\" & Format(dtpOd.Value, "yyyy.MM.dd").Replace(".", ""))
            End If

            ' Always true here, since an empty result already returned above.
            If dt.Rows.Count > 0 Then
                Dim errorMsg As String = ""

                ' The file is named Z99_ plus the same yyyyMMdd stamp plus .rep and is written
                ' with code page 1250. On False, the errorMsg text after the call is shown.
                If ExportToCSV(GetSetting("Bratenex", "OM", "ExportQiQoLokacija", mSmartOfficeTalvenor & "\Ritam") & "\" & Format(dtpOd.Value, "yyyy.MM.dd").Replace(".", "") + "\Z99_" + Format(dtpOd.Value, "yyyy.MM.dd").Replace(".", "") + ".rep", dt, "Z99_" + Format(dtpOd.Value, "yyyy.MM.dd").Replace(".", "") + ".rep", errorMsg, System.Text.Encoding.GetEncoding(1250)) = False Then
                    poruka_radim(True, "", "")
                    XtraMessageBox.Show(ml_string(5342, "GREŠKA PRI EXPORTU U CSV") & vbNewLine & vbNewLine & errorMsg, ml_string(5343, "Prijenos prometa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5344, "Prijenos podataka je uspješno završen !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Query, folder and export exceptions all end here, and the same cleanup runs before
            ' the error message.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5340, "GREŠKA PRI PRIJENOSU PODATAKA !") & vbNewLine & vbNewLine & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
