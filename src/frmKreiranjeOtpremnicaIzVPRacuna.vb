' Copies wholesale invoices (VprGlava and VprStavke) of one MT and date range into delivery notes
' (OtpremnicaG and OtpremnicaS). Load fills the MT list and default dates, and btnAzuriraj_Click
' does the copy. For each invoice with no note yet, it inserts a numbered note header, reads back
' the new ID, and then writes the invoice items under that ID. A retail price is looked up from
' earlier calculations. If an error occurs, a note that was only partly written is deleted before
' the message is shown.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Public Class frmKreiranjeOtpremnicaIzVPRacuna

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmKreiranjeOtpremnicaIzVPRacuna_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combo shows NazivMT but its SelectedValue is the MT key, which the update uses in
        ' every query.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default range runs from January 1 to the last day of the current month; DaysInMonth
        ' gives 30 for a 30-day month.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, 1, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

        ' A missing stored default gives "0", so Val and CLng turn it into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnAzuriraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzuriraj.Click
        ' When SmijeDOK_NaBazi returns False for the selected MT and "IZLAZ", nothing is written.
        If SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        Dim LastDokID As Long
        Dim cmd As New SqlCommand("", myConnection)
        Dim dt As DataTable, DT1 As DataTable, dt2 As DataTable
        Dim MPC As Decimal = 0
        'Formiram drugi dokument
        Try
            ' The start date is cut to 00:00:00 and the end date to 23:59:59, so both boundary
            ' days are fully included.
            dt = SelectResult("Select * from VprGlava where MT=" & cboMT.SelectedValue & " and Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
            pb1.Visible = True
            pb1.Maximum = dt.Rows.Count
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The bar follows the invoice index, and DoEvents lets the form repaint during the
                ' long loop.
                pb1.Value = i
                Application.DoEvents()
                DT1 = SelectResult("Select * from OtpremnicaG where VPRID=" & dt.Rows(i)("ID"), Nothing, True)
                ' An invoice that already has a note whose VPRID equals its ID is skipped, so
                ' running again creates no duplicates.
                If DT1.Rows.Count = 0 Then
                    DT1 = SelectResult("Select Max(Broj) as Max from OtpremnicaG where MT=" & cboMT.SelectedValue & " and Godina= " & dt.Rows(i)("Godina"), Nothing, True)
                    Dim IDzag As Long
                    ' Max is NULL when the MT and year have no notes yet, so the first note gets
                    ' number 1; with a maximum of 41 the next is 42.
                    If IsDBNull(DT1.Rows(0)("Max")) Then
                        IDzag = 0
                    Else
                        IDzag = DT1.Rows(0)("Max")
                    End If
                    'upisujem zaglavlje
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Napomena", dt.Rows(i)("Napomena").ToString())
                    cmd.Parameters.AddWithValue("@VrstaSkladista", dt.Rows(i)("VrstaSkladista").ToString())
                    ' The header copies the invoice fields. It is marked closed (1), not cancelled
                    ' (0) and automatic (1), and BrojFakture keeps the invoice number. The
                    ' trailing Select in the same batch returns the new row by SCOPE_IDENTITY.
                    cmd.CommandText = "INSERT INTO OtpremnicaG (MT,Godina,Broj,Datum,PartnerID,Napomena,Zakljuceno,Storno,VrstaSkladista,UserOrg,DatumOrg,UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno,Z,RealDatumZaklj,RealDatumStorno,VPRID,BrojFakture,Auto) VALUES(" & dt.Rows(i)("MT") & "," & dt.Rows(i)("Godina") & "," & IDzag + 1 & ",'" & Format(dt.Rows(i)("Datum"), "yyyy-MM-dd HH:mm:ss") & "'," & dt.Rows(i)("PartnerID") & ",@Napomena," & "1,0,@VrstaSkladista," & "'Automatska procedura','" & Format(dt.Rows(i)("DatumOrg"), "yyyy-MM-dd HH:mm:ss") & "'," & "'','" & Format(dt.Rows(i)("DatumLast"), "yyyy-MM-dd HH:mm:ss") & "'," & "'Automatska procedura','" & Format(dt.Rows(i)("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'," & "'','" & Format(dt.Rows(i)("DatumStorno"), "yyyy-MM-dd HH:mm:ss") & "'," & IIf(dt.Rows(i)("ExportZaklj"), 1, 0) & "," & IIf(dt.Rows(i)("ExportStorno"), 1, 0) & "," & dt.Rows(i)("Z") & ",'" & Format(dt.Rows(i)("RealDatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'," & "''," & dt.Rows(i)("ID") & "," & dt.Rows(i)("Broj") & ",1) " & "Select ID,MT,Godina,Broj,Datum,PartnerID,Napomena,Zakljuceno,Storno," & "VrstaSkladista,UserOrg,DatumOrg,UserLast,DatumLast,UserZaklj,DatumZaklj,UserStorno,DatumStorno,ExportZaklj,ExportStorno," & "Z,RealDatumZaklj,RealDatumStorno,VPRID,BrojFakture,Auto From OtpremnicaG where (ID = SCOPE_IDENTITY())"
                    ' ExecuteScalar takes the first column of that row, the new ID. While it stays
                    ' nonzero, the Catch treats this note as incomplete.
                    LastDokID = cmd.ExecuteScalar
                    'zapisujem stavke
                    DT1 = SelectResult("Select * from VprStavke where id=" & dt.Rows(i)("ID"), Nothing, True)
                    For k As Integer = 0 To DT1.Rows.Count - 1
                        ' The price comes from the calculation item with the highest ID for this
                        ' article, among calculations of this MT closed before the invoice was
                        ' closed.
                        dt2 = SelectResult("Select ID,MPC from KalkulacijeS where IDArtikla=" & DT1.Rows(k)("IDArtikla") & " and id in (Select ID from KalkulacijeG where MT=" & cboMT.SelectedValue & " and RealDatumZaklj <'" & Format(dt.Rows(i)("RealDatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "') order by ID DESC", Nothing, True)
                        If dt2.Rows.Count = 0 Then
                            MPC = 0
                        Else
                            MPC = dt2.Rows(0)("MPC")
                        End If

                        ' The same command is reused, so the old parameters must be cleared or
                        ' @Napomena would be added twice.
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@EAN", DT1.Rows(k)("EAN").ToString())
                        cmd.Parameters.AddWithValue("@NazivArtikla", DT1.Rows(k)("NazivArtikla").ToString())
                        cmd.Parameters.AddWithValue("@Napomena", DT1.Rows(k)("Napomena").ToString())
                        cmd.Parameters.AddWithValue("@JMJ", DT1.Rows(k)("JMJ").ToString())
                        ' Numbers become text under the current culture, so a decimal comma is
                        ' replaced by a point for the SQL literal, for example 12,5 becomes 12.5.
                        cmd.CommandText = "INSERT INTO OtpremnicaS(ID,BrStavke,IDArtikla,UnesenaKolicina,UnesenaCijena,UdioJMJ,Kolicina,NC,FakturnaCijena,Rabat,RabatIznos,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,AMbalaza,MPC,VPC,EAN,NazivArtikla,Napomena,JMJ) VALUES (" & LastDokID & "," & DT1.Rows(k)("BrStavke") & "," & DT1.Rows(k)("IDArtikla") & "," & Replace(DT1.Rows(k)("UnesenaKolicina"), ",", ".") & "," & Replace(DT1.Rows(k)("UnesenaCijena"), ",", ".") & "," & Replace(DT1.Rows(k)("UdioJMJ"), ",", ".") & "," & Replace(DT1.Rows(k)("Kolicina"), ",", ".") & "," & Replace(DT1.Rows(k)("NC"), ",", ".") & "," & Replace(DT1.Rows(k)("FakturnaCijena"), ",", ".") & "," & Replace(DT1.Rows(k)("Rabat"), ",", ".") & "," & Replace(DT1.Rows(k)("RabatIznos"), ",", ".") & "," & Replace(DT1.Rows(k)("Marza"), ",", ".") & "," & Replace(DT1.Rows(k)("MarzaIznos"), ",", ".") & "," & DT1.Rows(k)("PDVID") & "," & Replace(DT1.Rows(k)("PDVStopa"), ",", ".") & "," & Replace(DT1.Rows(k)("PDVIznos"), ",", ".") & "," & Replace(DT1.Rows(k)("Ambalaza"), ",", ".") & "," & Replace(MPC, ",", ".") & "," & Replace(DT1.Rows(k)("VPC"), ",", ".") & ",@EAN,@NazivArtikla,@Napomena,@JMJ)"
                        cmd.ExecuteNonQuery()
                    Next
                    ' Resetting the ID marks this note as complete, so a later error does not
                    ' delete it.
                    LastDokID = 0
                End If
            Next
        Catch ex As Exception
            ' Any error stops the remaining invoices. Notes completed before the error stay in the database;
            ' a note whose items were not all written is removed.
            If LastDokID <> 0 Then
                Try
                    cmd.Parameters.Clear()
                    ' Items are deleted before the header in one batch, both matched by the same
                    ' ID.
                    cmd.CommandText = "DELETE FROM OtpremnicaS where ID=@ID DELETE FROM OtpremnicaG where ID=@ID"
                    cmd.Parameters.AddWithValue("@ID", LastDokID)
                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If
            ' A failed cleanup is ignored, so this still shows the original error.
            XtraMessageBox.Show(ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' This runs after success and after a handled error, so the bar is always hidden.
        pb1.Visible = False
    End Sub

End Class
