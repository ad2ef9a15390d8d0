' Copies the price fields of inbound inter-warehouse document lines for a chosen location (MT).
' Load fills the location combo and preselects a saved default. The update button first checks
' that the document type is allowed on this database and that the fiscal day is open, then asks
' for confirmation. It then walks each MedjusklG header and its MedjusklS lines, writing
' UnesenaCijena, NC and VPCInterna back through one reused command on the shared connection.
Imports DevExpress.XtraEditors

Public Class frmAzurirajMSUlaz

    Private Sub frmAzurirajMSUlaz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The stored default is parsed with Val, so a missing or non-numeric setting falls back to
        ' 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click

        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "ULAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        ' A Nothing result from ZBO_Z is treated as the fiscal day not being open for this
        ' location.
        If ZBO_Z(cboMT.SelectedValue) = Nothing Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        If XtraMessageBox.Show(ml_string(3547, "ŽELITE LI AŽURIRATI NC MEĐUSKLADIŠNIH ULAZA ?"), ml_string(3548, "AŽURIRANJE NC MEĐUSKLADIŠNIH ULAZA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        Dim sUpdate As String = ""

        pbAzuriranje.Visible = True
        pbAzuriranje.Value = 0

        Try

            Dim dt As DataTable
            Dim dt1 As DataTable

            dt = SelectResult("Select * from MedjusklG where Dopremno =" & cboMT.SelectedValue & " and Ulaz=1", Nothing, True)

            If dt.Rows.Count = 0 Then

                Poruka(ml_string(3549, "NE POSTOJE MEĐUSKLADIŠNI ULAZI"))
                pbAzuriranje.Visible = False
                Exit Sub

            End If

            gb1.Enabled = False
            gb2.Enabled = False

            ' The bar is set to i, so it runs from 0 to Count-1 and never reaches Maximum. For
            ' example, 5 headers show 0 through 4.
            pbAzuriranje.Maximum = dt.Rows.Count

            For i As Integer = 0 To dt.Rows.Count - 1

                pbAzuriranje.Value = i

                ' Source lines are fetched by the header's IDOrg value. The update below targets
                ' lines under the header's ID instead.
                dt1 = SelectResult("Select * from MedjusklS where IDGlave=" & dt.Rows(i).Item("IDOrg"), Nothing, True)

                For j As Integer = 0 To dt1.Rows.Count - 1

                    ' Each source line's prices are written to the line under header ID with the
                    ' same article. The source IDArtikla is matched against IDArtiklaUlaz.
                    sUpdate = "Update MedjusklS SET UnesenaCijena=@UnesenaCijena" _
                             + ", NC = @NC" _
                             + ", VPCInterna = @VPCInterna" _
                             + " where IDGlave=@IDGlave" _
                             + " and IDArtiklaUlaz=@IDArtiklaUlaz"

                    cmd.CommandText = sUpdate
                    ' The single command is reused for every line, so its parameters are cleared
                    ' to avoid carrying over the previous row's values.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@UnesenaCijena", dt1.Rows(j).Item("UnesenaCijena"))
                    cmd.Parameters.AddWithValue("@NC", dt1.Rows(j).Item("NC"))
                    cmd.Parameters.AddWithValue("@VPCInterna", dt1.Rows(j).Item("VPCInterna"))
                    cmd.Parameters.AddWithValue("@IDGlave", dt.Rows(i).Item("ID"))
                    cmd.Parameters.AddWithValue("@IDArtiklaUlaz", dt1.Rows(j).Item("IDArtikla"))
                    cmd.ExecuteNonQuery()

                Next

            Next

            pbAzuriranje.Visible = False
            XtraMessageBox.Show(ml_string(3550, "AŽURIRANJE NC ZAVRŠENO"), ml_string(3548, "AŽURIRANJE NC MEĐUSKLADIŠNIH ULAZA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            gb1.Enabled = True
            gb2.Enabled = True

        Catch ex As Exception

            ' No transaction wraps the loop, so lines updated before the exception stay changed.
            ' Only the UI is reset here.
            pbAzuriranje.Value = 0
            pbAzuriranje.Visible = False
            gb1.Enabled = True
            gb2.Enabled = True
            XtraMessageBox.Show(ml_string(3551, "GREŠKA PRI AŽURIRANJU NC MEĐUSKLADIŠNIH ULAZA") + vbNewLine + ex.Message, ml_string(3548, "AŽURIRANJE NC MEĐUSKLADIŠNIH ULAZA"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Replaces the DevExpress localizer globally, which affects every XtraEditors dialog
        ' opened afterwards.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub
End Class
