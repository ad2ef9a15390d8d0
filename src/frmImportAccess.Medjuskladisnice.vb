' Copies headers from the Access table MedjusklGlava (through cnAccess) into the SQL Server table
' MedjusklG (through myConnection), each followed by its lines from MedjusklStavke into MedjusklS.
' Headers keep their Access ID, which their lines carry as IDGlave. Each line looks up its article
' in Access Artikli for a tax code and an EAN. The header's VrstaSKL picks the line columns: "U"
' fills entered quantity and price, and any other value fills margin, packaging and retail price.
' After the loop the closing and cancel dates are copied into the Real columns, and the method
' returns True, or False after showing the error.
Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    Private Function Međuskl() As Boolean
        Dim cmd As New SqlClient.SqlCommand("", myConnection)
        rsAccess = New ADODB.Recordset
        ' Rates in percent, indexed by the Porez code of the line's article, so a code outside 0
        ' to 4 throws and the Catch ends the whole import.
        Dim PorezStopa(4) As Decimal
        Dim RSAccessAllTmp As New ADODB.Recordset
        Dim RsAccessAllTmp2 As New ADODB.Recordset
        PorezStopa(0) = 0
        PorezStopa(1) = 22
        PorezStopa(2) = 10
        PorezStopa(3) = 23
        PorezStopa(4) = 25
        Try
            ' When checked, lines are truncated and headers deleted, then the header identity is
            ' reseeded to 0 so generated IDs restart from the bottom.
            If chkTruncateMS.Checked Then
                cmd.CommandText = "TRUNCATE TABLE MedjusklS"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete MedjusklG "
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DBCC CHECKIDENT(MedjusklG, RESEED, 0)"
                cmd.ExecuteNonQuery()
            End If
            Dim Broj As Long = 0
            Me.ProgressBar12.Value = 0
            ' The static cursor is what allows MoveLast and a full RecordCount. Moving to the end
            ' first makes the count cover every row, and an empty table leaves Broj at 0 so the
            ' loop does not run.
            rsAccess.Open("Select * from MedjusklGlava ", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly, -1)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                Broj = rsAccess.RecordCount
                rsAccess.MoveFirst()

            End If
            Me.ProgressBar12.Maximum = Broj
            ' Broj is reused as the loop counter, but the upper bound is evaluated once, before
            ' Broj is overwritten, so a count of 3 runs the body for 0, 1 and 2.
            For Broj = 0 To Broj - 1
                ProgressBar12.Value = Broj
                My.Application.DoEvents()

                ' IDENTITY_INSERT in the same batch keeps the Access ID. Ulaz is 1 only when Vrsta
                ' is 1, and Godina is the year of Datum. DatumOrg and DatumZaklj both get Datum. A
                ' null Z becomes 0 and a null DatumStorna becomes DateSerial(1900, 1, 1). Single
                ' quotes in VrstaSKL and UserStorna are doubled so the literal stays valid.
                cmd.CommandText = "SET IDENTITY_INSERT MedjusklG ON " & _
                "INSERT INTO MedjusklG(ID,Otpremno,Dopremno,Datum,Godina,RBMedjuskl,VrstaSkladista,Ulaz,Zakljuceno,UserOrg,DatumOrg,UserZaklj,DatumZaklj,Z, " & _
                "Storno,DatumStorno, UserStorno)" & _
                " VALUES(" & rsAccess.Fields("ID").Value & "," & rsAccess.Fields("Otpremno").Value & "," & rsAccess.Fields("Dopremno").Value & ",'" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                CDate(rsAccess.Fields("Datum").Value).Year & "," & rsAccess.Fields("Broj").Value & ",'" & Replace("" & rsAccess.Fields("VrstaSKL").Value, "'", "''") & "'," & IIf(rsAccess.Fields("Vrsta").Value = 1, 1, 0) & "," & IIf(rsAccess.Fields("Zakljuceno").Value = True, 1, 0) & ",'" & _
                "Prijenos access','" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "','" & "Prijenos access','" & Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss") & "'," & _
                IIf(IsDBNull(rsAccess.Fields("Z").Value), 0, rsAccess.Fields("Z").Value) & "," & _
                IIf(rsAccess.Fields("Storno").Value = True, 1, 0) & ",'" & Format(IIf(IsDBNull(rsAccess.Fields("DatumStorna").Value), DateSerial(1900, 1, 1), rsAccess.Fields("DatumStorna").Value), "yyyy-MM-dd HH:mm:ss") & "','" & _
                Replace(IIf(IsDBNull(rsAccess.Fields("UserStorna").Value), "", rsAccess.Fields("UserStorna").Value), "'", "''") & "') " & _
                "SET IDENTITY_INSERT MedjusklG OFF "


                cmd.ExecuteNonQuery()
                ' Lines are matched on the header ID and read in BrStavke order. RSAccessAllTmp is
                ' reused for every header, so the Close after the loop is needed before the next
                ' Open.
                RSAccessAllTmp.Open("Select * from MedjusklStavke where id=" & rsAccess.Fields("ID").Value & " order by BrStavke", cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not RSAccessAllTmp.EOF
                    If rsAccess.Fields("VrstaSKL").Value = "U" Then
                        RsAccessAllTmp2.Open("Select * from Artikli where Broj=" & RSAccessAllTmp.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        Dim PorezPC As Integer
                        ' An article missing from Artikli falls back to code 1 and an empty EAN.
                        ' The If() that builds the EAN short-circuits, so Sifra is only read when
                        ' the article was found.
                        If RsAccessAllTmp2.EOF Then
                            PorezPC = 1
                        Else
                            PorezPC = RsAccessAllTmp2.Fields("Porez").Value
                        End If

                        ' Numbers become text in the current culture, so a decimal comma is
                        ' replaced by a dot, e.g. 12,5 becomes 12.5. In this layout
                        ' UnesenaKolicina gets MPC, UnesenaCijena gets NC times MPC, and UdioJMJ
                        ' gets VPC. PDVIznos is NC times the rate over 100, e.g. NC 10 with code 4
                        ' gives 10 * 25 / 100 = 2.5.
                        cmd.CommandText = "INSERT INTO MedjusklS (IDGlave,BrStavke,IDArtikla,UnesenaKolicina,UnesenaCijena,UdioJMJ,Kolicina,NC,PDVID,PDVStopa,PDVIznos,EAN)" & _
                        " VALUES (" & RSAccessAllTmp.Fields("ID").Value & "," & RSAccessAllTmp.Fields("BrStavke").Value & "," & RSAccessAllTmp.Fields("BrojArtikla").Value & "," & Replace(RSAccessAllTmp.Fields("MPC").Value, ",", ".") & "," & _
                                Replace(RSAccessAllTmp.Fields("NC").Value * RSAccessAllTmp.Fields("MPC").Value, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("VPC").Value, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("Kolicina").Value, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("NC").Value, ",", ".") & _
                                "," & PorezPC & "," & PorezStopa(PorezPC) & "," & Replace(RSAccessAllTmp.Fields("NC").Value * PorezStopa(PorezPC) / 100, ",", ".") & _
                                ",'" & "" & If(RsAccessAllTmp2.EOF, "", Replace(Trim(RsAccessAllTmp2.Fields("Sifra").Value), "'", "''")) & "')"

                        cmd.ExecuteNonQuery()
                        RsAccessAllTmp2.Close()
                    Else
                        RsAccessAllTmp2.Open("Select * from Artikli where Broj=" & RSAccessAllTmp.Fields("BrojArtikla").Value, cnAccess, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        Dim PorezPC As Integer
                        If RsAccessAllTmp2.EOF Then
                            PorezPC = 1
                        Else
                            PorezPC = RsAccessAllTmp2.Fields("Porez").Value
                        End If
                        Dim Marza As Decimal
                        ' The margin in percent is (VPC / NC - 1) * 100, e.g. VPC 12 and NC 10
                        ' give 20, and an NC of 0 gives 0 instead of dividing. The Access Marza
                        ' value goes to MarzaIznos, and the Access PDV value is copied as
                        ' PDVIznos.
                        If RSAccessAllTmp.Fields("NC").Value = 0 Then
                            Marza = 0
                        Else
                            Marza = (RSAccessAllTmp.Fields("VPC").Value / RSAccessAllTmp.Fields("NC").Value - 1) * 100
                        End If
                        cmd.CommandText = "INSERT INTO MedjusklS (IDGlave,BrStavke,IDArtikla,Kolicina,NC,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,EAN)" & _
                        " VALUES (" & RSAccessAllTmp.Fields("ID").Value & "," & RSAccessAllTmp.Fields("BrStavke").Value & "," & RSAccessAllTmp.Fields("BrojArtikla").Value & "," & _
                        Replace(RSAccessAllTmp.Fields("Kolicina").Value, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("NC").Value, ",", ".") & "," & _
                        Replace(Marza, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("Marza").Value, ",", ".") & "," & PorezPC & "," & PorezStopa(PorezPC) & "," & Replace(RSAccessAllTmp.Fields("PDV").Value, ",", ".") & "," & _
                        Replace(RSAccessAllTmp.Fields("Ambalaza").Value, ",", ".") & "," & Replace(RSAccessAllTmp.Fields("MPC").Value, ",", ".") & ",'" & _
                        "" & If(RsAccessAllTmp2.EOF, "", Replace(Trim(RsAccessAllTmp2.Fields("Sifra").Value), "'", "''")) & "')"
                        cmd.ExecuteNonQuery()
                        RsAccessAllTmp2.Close()

                    End If
                    RSAccessAllTmp.MoveNext()
                Loop
                RSAccessAllTmp.Close()
                rsAccess.MoveNext()
            Next
            ' Runs once after all headers exist and touches only rows marked with the import user,
            ' so headers created elsewhere keep their Real dates.
            cmd.CommandText = "Update MedjusklG set RealDatumZaklj=DatumZaklj, RealDatumStorno=DatumStorno where UserOrg='Prijenos access'"
            cmd.ExecuteNonQuery()
            Me.ProgressBar12.Value = Me.ProgressBar12.Maximum
            rsAccess.Close()
            Return True
        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Međuskladišnice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If RsAccessAllTmp2.State <> ADODB.ObjectStateEnum.adStateClosed Then RsAccessAllTmp2.Close()
            If RSAccessAllTmp.State <> ADODB.ObjectStateEnum.adStateClosed Then RSAccessAllTmp.Close()
            If rsAccess.State <> ADODB.ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            Return False
        End Try
    End Function

End Class
