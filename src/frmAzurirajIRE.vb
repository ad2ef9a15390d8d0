''' <summary>
''' Rebuilds the output invoice register (UreIre rows with Ura = 0) for one chosen MT and year.
''' Loading fills the MT list for the current user, preselects a stored default MT and sets the
''' current year. The update button checks that the document may run on this database and asks for
''' confirmation. It then deletes that MT and year's rows of types 1, 4, 11 and 14, inserts rows
''' built from retail and wholesale invoices, and copies payment totals into Placeno. One SqlCommand
''' on myConnection carries every write, and any exception is shown in a message box.
''' </summary>
Public Class frmAzurirajIRE

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmAzurirajIRE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Lists only MT rows linked to the user through MTOper. When gUserID is 99999999 the OR
        ' makes the condition true, so every MT linked to any operator appears. The GROUP BY
        ' removes repeats when several operators share an MT.
        Me.cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Me.nudGodina.Value = Year(Date.Now)
    End Sub

    Private Sub btnAzuriraj_Click(sender As System.Object, e As System.EventArgs) Handles btnAzuriraj.Click
        ' This check comes before the confirmation prompt, so the user is never asked about a run
        ' that is not allowed.
        If SmijeDOK_NaBazi(CLng(Me.cboMT.SelectedValue), "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3520, "AŽURIRANJE IRE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        poruka_radim(False, "", "")
        Try
            Dim sng_Ukupno As Decimal = 0
            Dim teA As String = ""
            Dim SqlKomanda As New SqlClient.SqlCommand("", myConnection)
            ' A timeout of 0 means the command waits without limit, so a long delete or a long run
            ' of inserts is not cut off.
            SqlKomanda.CommandTimeout = 0
            ' Only rows with Ura = 0 and these four types are removed, so other rows for the MT
            ' and year stay. Types 11 and 14 are deleted here but never recreated by the query
            ' below.
            teA = " DELETE FROM UreIre where MT=" & Me.cboMT.SelectedValue & " and Godina=" & Me.nudGodina.Value & " and ( VrstaDokumenta = 4 or VrstaDokumenta = 14 or VrstaDokumenta = 1 or VrstaDokumenta = 11)" & " and Ura = 0"
            SqlKomanda.CommandText = teA
            SqlKomanda.ExecuteNonQuery()

            ' Retail invoices with a non-zero number become type 4 with no tax. Wholesale ones
            ' count only when closed and not cancelled and become type 1. Their amount is quantity
            ' times price plus tax, so 3 at 10.00 with 2.50 tax gives 37.50, of which 7.50 is tax.
            Dim tbl_tbl As DataTable = SelectResult("Select y.Godina,y.MT,y.DatumFakture,y.Broj,y.Kupac,sum(y.izn) as Izn,y.Napomena, SUM(PDV) as PDV, 4 as VrstaDokumenta from (Select x.Godina,x.MT,x.DatumFakture,x.Broj,x.Kupac,SUM(Izn) as Izn,x.Napomena,0 as PDV from (Select MPRGlava.ID,BrStavke,Godina,MT,DatumFakture,BrojFakture as Broj,Kupac, MPRStavke.Iznos as Izn, MPRGlava.Napomena from MprGlava inner join MPRStavke on MprGlava.ID = MPRStavke.ID Where BrojFakture <> 0 And MPRGlava.MT = " & Me.cboMT.SelectedValue & " And MPRGlava.Godina = " & Me.nudGodina.Value & " Group by MPRGlava.ID, BrStavke,Godina,MT,BrojFakture,DatumFakture,Kupac, MPRGlava.Napomena," & " MPRStavke.Iznos)x" & " group by x.Godina,x.MT,x.DatumFakture,x.Broj,x.Kupac,x.Napomena)y" & " group by y.Godina,y.MT,y.DatumFakture,y.Broj,y.Kupac,y.Napomena" & " union all" & " Select VPRGlava.Godina,VPRGlava.MT,VPRGlava.Datum as DatumFakture, VPRGlava.Broj,VPRGlava.PartnerID as Kupac," & " sum(VPRStavke.Kolicina*VPRStavke.PDVIznos+VPRStavke.FakturnaCijena*VPRStavke.Kolicina) as Izn," & " VPRGlava.Napomena, SUM(VPRStavke.Kolicina*VPRStavke.PDVIznos) as PDV, 1 as VrstaDokumenta" & " from VPRGlava inner join VPRStavke on VPRGlava.ID = VPRStavke.ID" & " where VPRGlava.MT = " & Me.cboMT.SelectedValue & " and Godina = " & Me.nudGodina.Value & " and VPRGlava.Zakljuceno = 1 and VPRGlava.Storno=0" & " group by VPRGlava.Godina,VPRGlava.MT,VPRGlava.Datum, VPRGlava.Broj,VPRGlava.PartnerID,VPRGlava.Napomena" & " order by VrstaDokumenta, Godina, Broj", Nothing, True)
            Dim tbl_tbl1 As DataTable
            For i = 0 To tbl_tbl.Rows.Count - 1
                ' The delete has already cleared these rows, so this lookup only catches repeats
                ' inside the source result. If two invoices share MT, year, Broj and type, only
                ' the first one is inserted.
                tbl_tbl1 = SelectResult("Select * from UreIre where Ura=0 and mt=" & tbl_tbl.Rows(i)("MT") & " and godina=" & tbl_tbl.Rows(i)("Godina") & " and Broj = " & tbl_tbl.Rows(i)("Broj") & " and VrstaDokumenta = " & tbl_tbl.Rows(i)("VrstaDokumenta"), Nothing, True)
                If tbl_tbl1.Rows.Count = 0 Then
                    ' Dospijece gets the invoice date and Placeno starts at 0 until the payment
                    ' pass fills it. Replace turns a comma decimal into a dot for the SQL literal,
                    ' so "37,50" becomes 37.50.
                    SqlKomanda.CommandText = "INSERT INTO UreIre (MT,Ura,Godina,Broj,Partner,Datum,Dospijece,Opis,PDV,Iznos, Placeno,PNB1,BrRacuna,VrstaDokumenta) VALUES (" & tbl_tbl.Rows(i)("MT") & ",0," & tbl_tbl.Rows(i)("Godina") & "," & tbl_tbl.Rows(i)("Broj") & "," & tbl_tbl.Rows(i)("Kupac") & ",'" & Format(tbl_tbl.Rows(i)("DatumFakture"), "yyyy-MM-dd") & "','" & Format(tbl_tbl.Rows(i)("DatumFakture"), "yyyy-MM-dd") & "',@Opis," & Replace(tbl_tbl.Rows(i)("PDV"), ",", ".") & "," & Replace(tbl_tbl.Rows(i)("Izn"), ",", ".") & ",0,'',''," & tbl_tbl.Rows(i)("VrstaDokumenta") & ")"
                    ' The command is reused, so clearing first stops a second @Opis from piling up
                    ' on each pass.
                    SqlKomanda.Parameters.Clear()
                    ' Appending "" turns a DBNull note into an empty string.
                    SqlKomanda.Parameters.AddWithValue("@Opis", CStr(tbl_tbl.Rows(i)("Napomena") & ""))
                    SqlKomanda.ExecuteNonQuery()
                End If
            Next i

            ' Sums payments per type and number. A payment with no matching UreIre row makes the
            ' UPDATE below change nothing.
            tbl_tbl = SelectResult("Select Broj, SUM(Iznos) as Placeno, VrstaDokumenta from Placanja where MT = " & Me.cboMT.SelectedValue & " And Godina = " & Me.nudGodina.Value & " And Ura = 0" & " group by VrstaDokumenta,Broj order by VrstaDokumenta,Broj", Nothing, True)
            For i = 0 To tbl_tbl.Rows.Count - 1
                SqlKomanda.CommandText = ("Update UreIre SET Placeno = " & Replace(tbl_tbl.Rows(i)("Placeno"), ",", ".")) & " where MT = " & Me.cboMT.SelectedValue & " and Godina = " & Me.nudGodina.Value & " and Ura = 0" & " and Broj = " & tbl_tbl.Rows(i)("Broj") & " and VrstaDokumenta = " & tbl_tbl.Rows(i)("VrstaDokumenta")
                SqlKomanda.ExecuteNonQuery()
            Next i

            poruka_radim(True, "", "")
            Poruka(MLString.ml_string(3521, "AŽURIRANJE IRE USPJEŠNO ZAVRŠENO !"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3522, "GREŠKA PRI AŽURIRANJU IRE !") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(3520, "AŽURIRANJE IRE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is shared, so this localizer applies to every DevExpress message box in
        ' the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
