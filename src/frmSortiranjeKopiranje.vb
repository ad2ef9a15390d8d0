' Copies the Sortiranje rows of a source set, read as text from lblCopyFrom, onto the MT,
' BrBrivovik and sub-number chosen on the form. Loading fills cboMT with active MT rows, and each
' MT change refills cboKasa through PostaviBrivovik. The copy button deletes the target set's
' rows, then inserts the source rows under the target keys, in one transaction on myConnection.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmSortiranjeKopiranje

    Private Sub frmSortiranjeKopiranje_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT" : cboMT.ValueMember = "MT"
        PostaviBrivovik()
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboMT.SelectedIndexChanged
        PostaviBrivovik()
    End Sub
    ''' <summary>
    ''' Any error, such as a query built before cboMT has a selected value, is swallowed, so cboKasa
    ''' keeps its previous list.
    ''' </summary>
    Sub PostaviBrivovik()
        Try
            cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik" : cboKasa.ValueMember = "BrBrivovik" : cboKasa.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

  
    Private Sub btnKopiranjeOpcija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiranjeOpcija.Click
        ' Copying is refused on any database that is not the main one.
        If Not OvaBaza.IsGlavna Then
            Poruka(MLString.ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!")) : Application.DoEvents() : Exit Sub
        End If
        ' lblCopyFrom holds the source set as "MT,BrBrivovik,PodBrBrivovik", for example "5,2,0"; the
        ' target is built the same way so an identical set is refused.
        If lblCopyFrom.Text = (cboMT.SelectedValue & "," & cboKasa.SelectedValue & "," & nudPodBroj.Value).ToString() Then
            Poruka(MLString.ml_string(5675, "Zabranjeno kopiranje - isti parametri !")) : Exit Sub
        End If
        Dim cmd As New SqlCommand("", myConnection)
        Dim sCopyFrom() As String = Split(lblCopyFrom.Text, ",")
        Dim tr As SqlTransaction = Nothing
        Try
            ' The delete and the insert share this command and transaction, so the insert reuses
            ' the three target parameters added for the delete, and a failed insert rolls the
            ' delete back.
            tr = myConnection.BeginTransaction() : cmd.Transaction = tr
            cmd.Parameters.AddWithValue("@MT", cboMT.SelectedValue)
            cmd.Parameters.AddWithValue("@BrBrivovik", cboKasa.SelectedValue)
            cmd.Parameters.AddWithValue("@PodBrBrivovik", nudPodBroj.Value)
            cmd.CommandText = "Delete from Sortiranje where MT=@MT and BrBrivovik=@BrBrivovik and PodbrBrivovik = @PodBrBrivovik"
            cmd.ExecuteNonQuery()
            ' If lblCopyFrom has fewer than three comma parts, the index fails here, inside the
            ' Try, and the delete is rolled back.
            cmd.Parameters.AddWithValue("@MTOd", sCopyFrom(0))
            cmd.Parameters.AddWithValue("@BrBrivovikOd", sCopyFrom(1))
            cmd.Parameters.AddWithValue("@PodBrBrivovikOd", sCopyFrom(2))
            ' With source 5,2,0 and target 7,3,1, each 5,2,0 row is copied as a 7,3,1 row that
            ' keeps its Vrsta, IDOdjela, IDArtikla and RB.
            cmd.CommandText = "Insert into Sortiranje (MT,BrBrivovik,PodBrBrivovik,Vrsta,IDOdjela,IDArtikla,RB) Select @MT,@BrBrivovik,@PodBrBrivovik,Vrsta,IDOdjela,IDArtikla,RB from Sortiranje where MT=@MTOd and BrBrivovik=@BrBrivovikOd and PodbrBrivovik = @PodBrBrivovikOd"
            cmd.ExecuteNonQuery() : tr.Commit() : Poruka(MLString.ml_string(5676, "Podaci kopirani !"))
        Catch ex As Exception
            ' Connection is Nothing once the transaction has completed, so no rollback is tried
            ' after a commit.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
