' Restores price-list rows from the archive table CjenikArhiva into Cjenik for a chosen MT and
' Kasa. On load the MT list is filled, the saved default MT is selected, and the Kasa list is then
' built for it. On confirmation, each archived article that is missing from Cjenik gets one row
' copied from its most recently activated archive entry, and that row is marked active.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmVracanjeCjenika
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmVracanjeCjenika_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


       
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)

        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default MT comes from the VB settings store (app "Bratenex", section "OM", key
        ' "DefMT"). Val then CLng turns a stored "12" into 12, and a missing key gives 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Called directly so the Kasa list is filled for the restored MT, rather than relying on
        ' the assignment above having raised the change event.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the Kasa list for the current MT whenever MT changes, and once from Load. Any
    ''' exception is swallowed, so the Kasa list keeps its previous contents.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            ' A failed query gives Nothing, which empties the list.
            If cboKasa.DataSource Is Nothing AndAlso cboMT.SelectedValue IsNot Nothing Then Poruka(MLString.ml_string(3811, "GREŠKA !"))

            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    Private Sub btnPokreni_Click(sender As System.Object, e As System.EventArgs) Handles btnPokreni.Click

        ' Answering No leaves before any query or insert runs.
        If XtraMessageBox.Show(MLString.ml_string(3349, "Jeste li sigurni ?"), MLString.ml_string(5830, "VRAĆANJE CJENIKA IZ ARHIVE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' Grouping yields one row per article that has any archive entry for this MT and Kasa.
        Dim Mocker As DataTable = SelectResult("Select IDArtikla from CjenikArhiva where mt=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " group by IDArtikla", Nothing, True)
        Dim MockerAkt As DataTable = Nothing
        Dim MockerAktArtikli As DataTable = Nothing

        ' One command is reused for every insert, and its parameters are cleared before each one.
        Dim cmdCjenik As New SqlCommand("", myConnection)
        Try

            For i As Integer = 0 To Mocker.Rows.Count - 1
                ' Sorting by DatumAktiviranja descending puts the newest entry in Rows(0). If an
                ' article was archived with activations on two dates, the later one is restored.
                MockerAkt = SelectResult("Select * from CjenikArhiva where mt=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and IDArtikla=" & Mocker.Rows(i)("IDArtikla") & " order by DatumAktiviranja DESC", Nothing, True)
                MockerAktArtikli = SelectResult("Select IDArtikla from Cjenik where mt=" & cboMT.SelectedValue & " and Kasa=" & cboKasa.SelectedValue & " and IDArtikla=" & Mocker.Rows(i)("IDArtikla"), Nothing, True)
                ' Articles already in Cjenik are left untouched, so a second run inserts nothing
                ' for them.
                If MockerAktArtikli.Rows.Count = 0 Then
                    cmdCjenik.CommandText = "INSERT INTO CJENIK (MT,Kasa,IDArtikla,MPC1,MPC2,MPC3,MPC4,MPC5,UserKreiranja,DatumKreiranja,UserAktiviranja,DatumAktiviranja,Aktivan,OtvorenaCijena) VALUES (" & _
                        "@MT,@Kasa,@IDArtikla,@MPC1,@MPC2,@MPC3,@MPC4,@MPC5,@UserKreiranja,@DatumKreiranja,@UserAktiviranja,@DatumAktiviranja,1,@OtvorenaCijena)"
                    cmdCjenik.Parameters.Clear()
                    cmdCjenik.Parameters.AddWithValue("@MT", MockerAkt.Rows(0).Item("MT"))
                    cmdCjenik.Parameters.AddWithValue("@Kasa", MockerAkt.Rows(0).Item("Kasa"))
                    cmdCjenik.Parameters.AddWithValue("@IDArtikla", MockerAkt.Rows(0).Item("IDArtikla"))
                    cmdCjenik.Parameters.AddWithValue("@MPC1", MockerAkt.Rows(0).Item("MPC1"))
                    cmdCjenik.Parameters.AddWithValue("@MPC2", MockerAkt.Rows(0).Item("MPC2"))
                    cmdCjenik.Parameters.AddWithValue("@MPC3", MockerAkt.Rows(0).Item("MPC3"))
                    cmdCjenik.Parameters.AddWithValue("@MPC4", MockerAkt.Rows(0).Item("MPC4"))
                    cmdCjenik.Parameters.AddWithValue("@MPC5", MockerAkt.Rows(0).Item("MPC5"))
                    cmdCjenik.Parameters.AddWithValue("@UserKreiranja", MockerAkt.Rows(0).Item("UserKreiranja"))
                    ' Dates are sent as text in the form "yyyy-MM-dd HH:mm:ss".
                    cmdCjenik.Parameters.AddWithValue("@DatumKreiranja", Format(MockerAkt.Rows(0).Item("DatumKreiranja"), "yyyy-MM-dd HH:mm:ss"))
                    cmdCjenik.Parameters.AddWithValue("@UserAktiviranja", MockerAkt.Rows(0).Item("UserAktiviranja"))
                    cmdCjenik.Parameters.AddWithValue("@DatumAktiviranja", Format(MockerAkt.Rows(0).Item("DatumAktiviranja"), "yyyy-MM-dd HH:mm:ss"))
                    ' Converts the boolean OtvorenaCijena flag to 1 or 0 for the insert.
                    cmdCjenik.Parameters.AddWithValue("@OtvorenaCijena", IIf(MockerAkt.Rows(0).Item("OtvorenaCijena") = True, 1, 0))
                    cmdCjenik.ExecuteNonQuery()
                End If
            Next
            ' Shown only when every article was processed. An exception stops the loop at the
            ' failing article, and the inserts already executed remain, since the command runs
            ' without a transaction.
            Poruka(MLString.ml_string(5831, "CJENIK VRAĆEN !"))

        Catch ex As Exception
            Poruka(MLString.ml_string(5832, "GREŠKA ! - ") & ex.Message)
        End Try

    End Sub
End Class
