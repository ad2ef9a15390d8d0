' Copies a calculation's header row from KalkulacijeG and its item rows from KalkulacijeS to
' another MT inside one SQL transaction on a caller-supplied connection. The copy gets the next
' Broj for that MT and year and an ID composed from MT, year and that number. After commit it
' records the new document against the delivery and refreshes the Artikli_Dobavljaci links for the
' supplier. PrikaziBrojDok separately proposes a next document number for an MT and year in a
' connected company, taking the larger of the next calculation number and the next receipt number.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns False without writing anything when the original header or item rows are missing, or
    ''' when an error occurs before commit, after which the transaction is rolled back. Returns True
    ''' once the commit has succeeded, even if a later step fails.
    ''' </summary>
    Private Function KopirajKalkulacijuUDrugeDrzave(ByVal IDOriginalne As Long, ByVal Godina As Integer, ByVal NovoMT As Integer, ByVal Dobavljac As Long, ByVal mRemConn As System.Data.SqlClient.SqlConnection, ByVal IDIsporuke As Long) As Boolean
        Dim mKalk As String = Nothing
        Dim mKalkS As String = Nothing
        Dim NoviBroj As Long = 0
        Dim NovaKalkulacijaID As Long = 0

        Dim DTKalk As New DataTable
        Dim DTKalkS As New DataTable
        Dim cmdKalk As New SqlCommand("", mRemConn)
        Dim readerCmdKalk As System.Data.SqlClient.SqlDataReader
        Dim MyTrans As SqlTransaction = Nothing
        Dim Potvrdjeno As Boolean = False
        Dim RBNovi As Integer
        Dim NoviKalkIDNovi As Long
        Dim CentralaMT As Boolean
        Dim CentralaMT1 As DataTable
        Dim PZ As Integer
        Dim MaxBrojIsporuke As New DataTable

        cmdKalk.Connection = mRemConn

        ' The progress message shown here is closed by poruka_radim(True, "", "") before every
        ' return. DoEvents lets the form repaint before the blocking queries run.
        poruka_radim(False, MLString.ml_string(4236, "KOPIRAM KALKULACIJE NA MT DRUGE DRŽAVE"), "")
        Application.DoEvents()

        ' The original header and items are read before the transaction starts, so these reads
        ' take no locks.
        cmdKalk.CommandText = "Select * from KalkulacijeG where ID=" & IDOriginalne
        readerCmdKalk = cmdKalk.ExecuteReader
        DTKalk.Load(readerCmdKalk)

        If DTKalk.Rows.Count = 0 Then
            DTKalk = Nothing
            Call poruka_radim(True, "", "")
            Return False
        End If

        cmdKalk.CommandText = "Select * from KalkulacijeS where id=" & IDOriginalne & " order by RB"
        readerCmdKalk = cmdKalk.ExecuteReader
        DTKalkS.Load(readerCmdKalk)

        If DTKalkS.Rows.Count = 0 Then
            DTKalkS = Nothing
            Call poruka_radim(True, "", "")
            Return False
        End If

        CentralaMT = False

        ' If NovoMT has no row in MT, CentralaMT stays False.
        CentralaMT1 = SelectResult("Select Centrala from MT where MT=" & NovoMT, Nothing, True)
        If CentralaMT1.Rows.Count > 0 Then
            CentralaMT = CentralaMT1.Rows(0)("Centrala")
        End If

        ' PZ is written to SmartCommStatus of the new header: 2 for a Centrala MT, otherwise 0.
        PZ = 0
        If CentralaMT = True Then
            PZ = 2
        Else
            PZ = 0
        End If

        'pokreni transakciju
        Try
            ' R is fixed at 1 and becomes a single digit between the year and the number in the
            ' new ID.
            Dim R As Integer = 1

            MyTrans = mRemConn.BeginTransaction()
            cmdKalk.Transaction = MyTrans

            ' Read inside the transaction with locks held until commit, so copies to the same MT
            ' and year are numbered one after another. With no calculation yet for this MT and
            ' year, Max returns NULL and numbering starts at 1.
            cmdKalk.CommandText = "Select Max(Broj) as Br from KalkulacijeG WITH (UPDLOCK, HOLDLOCK) where Godina=" & Godina & " and MT=" & NovoMT
            readerCmdKalk = cmdKalk.ExecuteReader
            MaxBrojIsporuke.Load(readerCmdKalk)
            If IsDBNull(MaxBrojIsporuke.Rows(0)("Br")) Then
                NoviBroj = 0
            Else
                NoviBroj = MaxBrojIsporuke.Rows(0)("Br")
            End If

            ' The ID is built from 5-digit MT, 2-digit year, R and a 10-digit number. For example,
            ' NovoMT=42, Godina=2024 and NoviBroj=17 give "00042"&"24"&"1"&"0000000018", which the
            ' Long conversion stores as 422410000000018.
            NoviKalkIDNovi = NovoMT.ToString.PadLeft(5, "0") & Mid(Godina, 3, 2).PadLeft(2, "0") & R & (NoviBroj + 1).ToString.PadLeft(10, "0")

            'insert KalkulacijeG
            mKalk = "SET IDENTITY_INSERT KalkulacijeG ON; " & _
                    "INSERT INTO KalkulacijeG (ID,MT,Godina,Broj,Datum,Dobavljac,VrijediOd,VrijediDo,Napomena,Zakljuceno,Storno,UserOrg,DatumOrg,UserZaklj,DatumZaklj,RealDatumZaklj,SmartCommStatus) " & _
                    " VALUES (" & NoviKalkIDNovi & "," & NovoMT & "," & Godina & "," & NoviBroj + 1 & ",'" & Format(DTKalk.Rows(0).Item("Datum"), "yyyy-MM-dd") & "'," & Dobavljac & ",'" & Format(DTKalk.Rows(0).Item("VrijediOd"), "yyyy-MM-dd") & "','" & Format(DTKalk.Rows(0).Item("VrijediDo"), "yyyy-MM-dd") & "',@Napomena," & IIf(DTKalk.Rows(0).Item("Zakljuceno"), 1, 0) & "," & IIf(DTKalk.Rows(0).Item("Storno"), 1, 0) & ",@UserOrg,'" & Format(DTKalk.Rows(0).Item("DatumOrg"), "yyyy-MM-dd") & "',@UserZaklj,'" & Format(DTKalk.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "','" & Format(DTKalk.Rows(0).Item("RealDatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'," & PZ & "); SET IDENTITY_INSERT KalkulacijeG OFF"

            ' The ID is supplied explicitly, so IDENTITY_INSERT is switched on and off again
            ' within the same batch. Dates are copied from the original as yyyy-MM-dd text,
            ' Zakljuceno and Storno become 1/0, Dobavljac comes from the argument, and UserOrg is
            ' the current gUserName rather than the original author.
            cmdKalk.CommandText = mKalk
            cmdKalk.Parameters.AddWithValue("@Napomena", DTKalk.Rows(0).Item("Napomena").ToString)
            cmdKalk.Parameters.AddWithValue("@UserOrg", gUserName & "")
            cmdKalk.Parameters.AddWithValue("@UserZaklj", DTKalk.Rows(0).Item("UserZaklj").ToString)
            cmdKalk.ExecuteNonQuery()
            ' The parameters are cleared because the same command is reused for the item and link
            ' statements, which do not declare them.
            cmdKalk.Parameters.Clear()

            NovaKalkulacijaID = NoviKalkIDNovi

            'insert KalkulacijeS
            For RBNovi = 0 To DTKalkS.Rows.Count - 1
                ' Items are renumbered RB 1..n in the order read (sorted by original RB), so any
                ' gaps in the original numbering are closed. Numeric values go through their
                ' string form, with commas replaced by dots so a comma decimal separator is valid
                ' in SQL, e.g. 12,5 becomes 12.5.
                mKalkS = "Insert into KalkulacijeS (ID,RB,IDArtikla,ZadnjaCijena,FakturnaCijena,RbtZbroj,RbtOsnovni_P, " & _
                            "RbtOsnovni_KN,RbtDodatni1_P, RbtDodatni1_KN,RbtDodatni2_P, " & _
                            "RbtDodatni2_KN,RbtDodatni3_P, RbtDodatni3_KN,RbtDodatni4_P, " & _
                            "RbtDodatni4_KN,RbtDodatni5_P, RbtDodatni5_KN,UkupniRabat_P, " & _
                            "UkupniRabat_KN,NC,Marza_P,Marza_KN,PDV_ID,PDV_P,PDV_KN,Ambalaza,MPC) " & _
                            "VALUES (" & NovaKalkulacijaID & "," & RBNovi + 1 & "," & DTKalkS.Rows(RBNovi).Item("IDArtikla") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("ZadnjaCijena"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("FakturnaCijena"), ",", ".") & "," & _
                            IIf(DTKalkS.Rows(RBNovi).Item("RbtZbroj"), 1, 0) & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtOsnovni_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtOsnovni_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni1_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni1_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni2_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni2_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni3_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni3_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni4_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni4_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni5_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("RbtDodatni5_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("UkupniRabat_P"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("UkupniRabat_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("NC"), ",", ".") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("Marza_P"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("Marza_KN"), ",", ".") & "," & DTKalkS.Rows(RBNovi).Item("PDV_ID") & "," & _
                            Replace(DTKalkS.Rows(RBNovi).Item("PDV_P"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("PDV_KN"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("Ambalaza"), ",", ".") & "," & Replace(DTKalkS.Rows(RBNovi).Item("MPC"), ",", ".") & ")"

                cmdKalk.CommandText = mKalkS
                cmdKalk.ExecuteNonQuery()
            Next

            ' The commit happens only after every item row is inserted. Potvrdjeno is set right
            ' after so that a later failure skips the rollback and the function still returns
            ' True.
            MyTrans.Commit()
            Potvrdjeno = True

            ' Runs after commit, so a failure here is not undone with the copy. It reaches the
            ' outer Catch, which then returns True.
            Call Spremi_Isporuke_Kreirani_Dokumenti(IDIsporuke, NovoMT, "KAL", NoviKalkIDNovi)

            'napravi Artikli_Dobavljaci zapise, zbog WebSmart-a
            Try
                Dim DTArtikli As New DataTable

                ' Group by yields each article of the new calculation once, so each one gets a
                ' single link.
                cmdKalk.CommandText = "Select KalkulacijeS.IDArtikla from KalkulacijeS where KalkulacijeS.ID=" & NovaKalkulacijaID & " group by IDArtikla"
                readerCmdKalk = cmdKalk.ExecuteReader
                DTArtikli.Load(readerCmdKalk)

                Dim i As Integer
                For i = 0 To DTArtikli.Rows.Count - 1
                    ' Delete-then-insert leaves exactly one Artikli_Dobavljaci row per article and
                    ' supplier, whether or not a link existed before.
                    cmdKalk.CommandText = "DELETE FROM Artikli_Dobavljaci WHERE IDArtikla=" & DTArtikli.Rows(i).Item("IDArtikla") & " AND IDDobavljaca=" & Dobavljac
                    cmdKalk.ExecuteNonQuery()

                    cmdKalk.CommandText = "Insert INTO Artikli_Dobavljaci (IDArtikla, IDDobavljaca) VALUES (" & DTArtikli.Rows(i).Item("IDArtikla") & "," & Dobavljac & ")"
                    cmdKalk.ExecuteNonQuery()
                Next
            Catch ex As Exception
                ' An error in the link update is reported but swallowed. The committed copy stays
                ' in place and the function continues to return True.
                Call poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(4237, "GREŠKA PRI AŽURIRANJU tablice Artikli_Dobavljaci NA MT DRUGE DRŽAVE") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Call poruka_radim(True, "", "")

            Return True
        Catch ex As Exception
            Call poruka_radim(True, "", "")
            ' A transaction that is already committed or rolled back has no Connection, so
            ' Rollback is attempted only while it is still pending.
            If Not Potvrdjeno AndAlso MyTrans IsNot Nothing AndAlso MyTrans.Connection IsNot Nothing Then MyTrans.Rollback()
            XtraMessageBox.Show(MLString.ml_string(4238, "GREŠKA PRI KOPIRANJU KALKULACIJE NA MT DRUGE DRŽAVE") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(4216, "ZAKLJUČENJE ISPORUKE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Returns False for a failure before commit and True for a failure after it.
            Return Potvrdjeno
        End Try
    End Function

    ''' <summary>
    ''' Example: a last calculation number of 17 and a last receipt number of 20 give 18 against 21,
    ''' so 21 is returned. With no documents at all, both helpers return 0 and the result is 1.
    ''' </summary>
    Private Function PrikaziBrojDok(ByVal IDPovezanogPoduzeca As Long, ByVal mMT As Long, ByVal mGodina As Integer) As Long
        Dim BrojKalkulacije As Long = 0
        Dim BrojPrimke As Long = 0
        ' If either helper throws, its number stays 0 and the other number decides the result.
        Try
            BrojKalkulacije = ZadnjaKalk(IDPovezanogPoduzeca, mMT, mGodina) + 1
        Catch ex As Exception

        End Try
        Try
            BrojPrimke = ZadnjaPrimka(IDPovezanogPoduzeca, mMT, mGodina) + 1
        Catch ex As Exception

        End Try

        If BrojKalkulacije < BrojPrimke Then
            Return BrojPrimke
        Else
            Return BrojKalkulacije
        End If
    End Function

    Private Function ZadnjaKalk(ByVal IDPovezanogPoduzeca As Long, ByVal mMT As Long, ByVal mGodina As Integer) As Long
        If Not IsNumeric(mMT) Then Exit Function
        Try
            ' Queries the connected company selected by IDPovezanogPoduzeca. Max returns NULL when
            ' the MT and year have no calculations, which maps to 0. On an exception, Exit
            ' Function returns the Long default, 0.
            Dim tmpDT As DataTable = SelectResultPovezanoPoduzece(IDPovezanogPoduzeca, "Select Max(Broj) as Br from KalkulacijeG where MT=" & mMT & " And Godina = " & mGodina)
            If IsDBNull(tmpDT.Rows(0)("Br")) Then
                Return 0
            Else
                Return tmpDT.Rows(0)("Br")
            End If
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Counts only receipts with VrstaSkladista='T'. Any exception is swallowed, and the function
    ''' then returns 0 because its value is never assigned.
    ''' </summary>
    Public Function ZadnjaPrimka(ByVal IDPovezanogPoduzeca As Long, ByVal mMT As Long, ByVal mGodina As Integer) As Long
        If Not IsNumeric(mMT) Then Exit Function
        Try
            Dim tmpDT As DataTable = SelectResultPovezanoPoduzece(IDPovezanogPoduzeca, "Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='T' and MT=" & mMT & " And Godina = " & mGodina)
            If IsDBNull(tmpDT.Rows(0)("Br")) Then
                ZadnjaPrimka = 0
            Else
                ZadnjaPrimka = tmpDT.Rows(0)("Br")
            End If
            tmpDT = Nothing
        Catch ex As Exception

        End Try
    End Function


End Class
