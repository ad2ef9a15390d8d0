' Copies each article's Keub flag, group and subgroup from Artikli_Dodatno into two recipe tables:
' ProizvodnjaS, matched by IDArtikla, and ProizvodnjaN, matched by IDSastojka. The update button
' first asks for confirmation. It then reads the matching rows of one table and runs one
' parameterised UPDATE per article through a single reused SqlCommand on myConnection, then
' repeats this for the other table. Both buttons are disabled while this runs and are re-enabled
' on success or on any exception, and a progress bar follows each pass.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmAzurirajKeubUSastavnicama

    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click

        ' Button2 is the default, so pressing Enter answers No and leaves both tables unchanged.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3523, "KEUB U SASTAVNICAMA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim dt As DataTable
        Dim command As SqlCommand
        Dim sql As String = ""
        ' The command is created once with empty text. Each loop iteration sets the text and
        ' clears the parameters before adding new ones, so the parameter names from the previous
        ' row are not repeated.
        command = New SqlCommand(sql, myConnection)

        Try
            btnAzuriraj.Enabled = False
            btnOdustani.Enabled = False
            ' Grouping leaves one row per article, so each article is updated once however many
            ' recipe lines use it. Articles read are those whose setting flag is 1 or whose
            ' recipe rows still carry the flag, so switched-off articles are cleared too.
            dt = SelectResult("select ProizvodnjaS.IDArtikla,Artikli_Dodatno.Keub,Artikli_Dodatno.GrupaKeub,Artikli_Dodatno.PodgrupaKeub from ProizvodnjaS inner join Artikli_dodatno on ProizvodnjaS.IDArtikla=Artikli_dodatno.IDArtikla where Artikli_Dodatno.Keub = 1 or ProizvodnjaS.Keub = 1 group by ProizvodnjaS.IDArtikla,Artikli_Dodatno.Keub,Artikli_Dodatno.GrupaKeub,Artikli_Dodatno.PodgrupaKeub order by ProizvodnjaS.IDArtikla", Nothing, True)
            ' The bar is rescaled for each pass and Value is set to the row index, so with 5 rows
            ' it steps from 0 to 4 against a Maximum of 5.
            pbAzuriranje.Maximum = dt.Rows.Count
            pbAzuriranje.Value = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                pbAzuriranje.Value = i
                command.Parameters.Clear()
                command.CommandText = "UPDATE ProizvodnjaS SET Keub=@Keub, GrupaKeub = @GrupaKeub, PodgrupaKeub = @PodgrupaKeub where IDArtikla=@IDArtikla"
                ' Writes 0 for articles whose setting flag is off.
                command.Parameters.AddWithValue("@Keub", IIf(CBool(dt.Rows(i).Item("Keub")), 1, 0))
                command.Parameters.AddWithValue("@GrupaKeub", dt.Rows(i).Item("GrupaKeub"))
                command.Parameters.AddWithValue("@PodgrupaKeub", dt.Rows(i).Item("PodgrupaKeub"))
                command.Parameters.AddWithValue("@IDArtikla", dt.Rows(i).Item("IDArtikla"))
                command.ExecuteNonQuery()
            Next

            ' This is the same pass for ingredient rows. The ingredient ID is joined to the
            ' article ID, so an article's settings also apply wherever it appears as an
            ' ingredient.
            dt = SelectResult("select ProizvodnjaN.IDSastojka,Artikli_Dodatno.Keub,Artikli_Dodatno.GrupaKeub,Artikli_Dodatno.PodgrupaKeub from ProizvodnjaN inner join Artikli_dodatno on ProizvodnjaN.IDSastojka=Artikli_dodatno.IDArtikla where Artikli_Dodatno.Keub = 1 or ProizvodnjaN.Keub = 1 group by ProizvodnjaN.IDSastojka,Artikli_Dodatno.Keub,Artikli_Dodatno.GrupaKeub,Artikli_Dodatno.PodgrupaKeub order by ProizvodnjaN.IDSastojka", Nothing, True)
            pbAzuriranje.Maximum = dt.Rows.Count
            pbAzuriranje.Value = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                pbAzuriranje.Value = i
                command.Parameters.Clear()
                command.CommandText = "UPDATE ProizvodnjaN SET Keub=@Keub, GrupaKeub = @GrupaKeub, PodgrupaKeub = @PodgrupaKeub where IDSastojka=@IDSastojka"
                command.Parameters.AddWithValue("@Keub", IIf(CBool(dt.Rows(i).Item("Keub")), 1, 0))
                command.Parameters.AddWithValue("@GrupaKeub", dt.Rows(i).Item("GrupaKeub"))
                command.Parameters.AddWithValue("@PodgrupaKeub", dt.Rows(i).Item("PodgrupaKeub"))
                command.Parameters.AddWithValue("@IDSastojka", dt.Rows(i).Item("IDSastojka"))
                command.ExecuteNonQuery()
            Next

            pbAzuriranje.Value = 0
            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            XtraMessageBox.Show(ml_string(3527, "AŽURIRANJE KEUBA USPJEŠNO IZVRŠENO !"), ml_string(3523, "KEUB U SASTAVNICAMA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' A failure in either pass lands here. The bar and buttons are reset so the user can
            ' run the update again or close the form.
            pbAzuriranje.Value = 0
            dt = Nothing
            btnAzuriraj.Enabled = True
            btnOdustani.Enabled = True
            XtraMessageBox.Show(ml_string(3528, "GREŠKA PRI AŽURIRANJU KEUBA U SASTAVNICAMA."), ml_string(3523, "KEUB U SASTAVNICAMA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static in DevExpress, so this replaces the localizer for every
        ' DevExpress editor in the application, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
