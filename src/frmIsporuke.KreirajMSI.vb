' Creates intermediate-warehouse issue documents (MSI) from a comma-separated list of delivery
' note IDs, and links each created document to a delivery. KreirajMSI handles one note at a time.
' For each note it opens a transaction on the passed connection, takes the next sequence number
' from ZadnjaMeduskl and builds a numeric key. It then writes one MedjuSklG header and one
' MedjuSklS row per article and commits. Only after the commit does it call
' Spremi_Isporuke_Kreirani_Dokumenti, which writes the link on myConnection, outside that
' transaction.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Records that delivery IDIsporuke produced document IDDok of type VrstaDok at location
    ''' MTKreiranja. Errors are shown to the user and not rethrown, so KreirajMSI still returns True
    ''' when this insert fails.
    ''' </summary>
    Private Sub Spremi_Isporuke_Kreirani_Dokumenti(ByVal IDIsporuke As Long, ByVal MTKreiranja As Long, ByVal VrstaDok As String, ByVal IDDok As Long)
        Dim Sql As String = ""

        Dim SqlCmd As New SqlCommand("", myConnection)

        Try

            Sql = " INSERT INTO Isporuke_Kreirani_Dokumenti (IDIsporuke,MTDok,VrstaDok,IDDok) " & _
            "Values (" & IDIsporuke & "," & MTKreiranja & ",@VrstaDok," & IDDok & ")"
            ' Appending an empty string turns a Nothing VrstaDok into "", so the parameter never
            ' carries a null.
            SqlCmd.Parameters.AddWithValue("@VrstaDok", VrstaDok & "")
            SqlCmd.CommandText = Sql
            SqlCmd.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4231, "GREŠKA PRI SPREMANJU U TABLICU Isporuke_Kreirani_Dokumenti") & vbCrLf & vbCrLf & ex.Message, _
                                ml_string(4206, "ISPORUKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest RBMedjuSkl already used for outgoing (Ulaz=0) type 'T' documents of this
    ''' source location and year, read through the connected company's query helper.
    ''' </summary>
    Private Function ZadnjaMeduskl(ByVal IDPovezanogPoduzeca As Long, ByVal mOtpremno As Long, ByVal mGodina As Integer) As Long
        Dim myTable As DataTable

        Try
            myTable = SelectResultPovezanoPoduzece(IDPovezanogPoduzeca, "Select Max(RBMedjuSkl) as Br from MedjuSklG where Ulaz=0 and VrstaSkladista='T'" _
                                 & " and Otpremno=" & mOtpremno & " And Godina = " & mGodina)
            ' Max over no rows is NULL, so the first number becomes 1. If the query fails, the
            ' error is passed on to the caller.
            If IsDBNull(myTable.Rows(0)("Br")) Then Return 0
            Return myTable.Rows(0)("Br")
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Returns False when the ID list is empty or any step throws. Otherwise it returns True,
    ''' including when some notes were skipped for lack of data. Each note is committed on its own,
    ''' so notes processed before a failing one stay saved.
    ''' </summary>
    Private Function KreirajMSI(ByVal Otpremno As Long, ByVal Datum As DateTime, ByVal mRemConn As SqlConnection, _
          ByVal IDOtpremnice As String, ByVal mIDDrzave As Integer, ByVal mZavisniTrosak As Decimal, _
          ByVal mTecajHRK As Decimal, ByVal mIznosRacuna As Decimal, ByVal mIDPovezanogPoduzeca As Long, _
          ByVal IDIsporuke As Long) As Boolean


        Dim SqlString As String = ""
        Dim SqlComm As New SqlCommand("", mRemConn)
        Dim NewID As Long
        Dim T As SqlTransaction = Nothing
        Dim RBMedjuSklLast As Integer = 0, RBMedjuSkl As Integer, i As Integer
        Dim tblOtpremnice As DataTable, tblOtpremniceS As DataTable
        Dim VPC As Decimal, VPCHRK As Decimal, NC As Decimal, Marza As Decimal, MarzaIznos As Decimal
        Dim PDVStopa As Decimal, PDVIznos As Decimal, PDVID As Integer
        Dim MPC As Decimal, tblMPC As DataTable, Ambalaza As Decimal, tblPDV As DataTable
        Dim Rabat As Decimal, RabatIznos As Decimal
        Dim OtpremnicaDio_ZavisniTrosak As Decimal
        Dim OtpremnicaDio_IznosRacuna As Decimal
        Dim OtpremnicaDio_VPC As Decimal

        Try


            ' RBMedjuSkl stays 1 for the whole run and only appears as a single digit inside the
            ' key.
            NewID = 0 : RBMedjuSklLast = 0 : RBMedjuSkl = 1

            If IDOtpremnice = "" Then
                XtraMessageBox.Show(ml_string(4232, "NE POSTOJE OTPREMNICE"), ml_string(4233, "KREIRANJE MSI S CENTRALE DRUGE DRŽAVE PREMA MT"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Call poruka_radim(False, ml_string(4234, "KREIRAM MSI NA MT DRUGE DRŽAVE"), "")
            Application.DoEvents()

            Dim splOtpremno() As String
            splOtpremno = Split(IDOtpremnice, ",")

            For k As Integer = 0 To splOtpremno.Length - 1


                SqlComm.Connection = mRemConn
                ' A fresh transaction per note means a rollback undoes only the note currently
                ' being processed.
                T = mRemConn.BeginTransaction
                SqlComm.Transaction = T

                ' Trimming lets lists such as "15, 16" parse. A non-numeric entry throws and ends
                ' the run through the catch.
                Dim mIDOtpremnice As Long = Long.Parse(splOtpremno(k).Trim(), Globalization.CultureInfo.InvariantCulture)

                ' The maximum is read again for every note, so each committed header raises the
                ' number given to the next note.
                RBMedjuSklLast = ZadnjaMeduskl(mIDPovezanogPoduzeca, Otpremno, Datum.Year) + 1

                ' The key is Otpremno padded to five digits, then characters 3-4 of the year, then
                ' "0", then RBMedjuSkl, then the sequence number padded to nine characters. For
                ' Otpremno 12 in 2024 it starts "000122401" before the nine-character sequence.
                NewID = (Otpremno.ToString.PadLeft(5, "0"c) & Mid(Datum.Year, 3, 2).PadLeft(2, "0"c) & "0" & RBMedjuSkl.ToString & RBMedjuSklLast.ToString.PadLeft(9, ml_string(174, "0")))

                tblOtpremnice = SelectResultThread("Select * from OtpremnicaG where ID=" & mIDOtpremnice)
                ' Grouping by IDArtikla merges repeated article lines: quantities, rebate amounts
                ' and packaging are summed, while rebate percent, price, EAN and unit take the
                ' maximum.
                tblOtpremniceS = SelectResult(" Select IDArtikla,SUM(Kolicina) as Kolicina,max(Rabat) Rabat" & _
                                      ",sum(RabatIznos) RabatIznos,sum(Ambalaza) Ambalaza,max(VPC) VPC,max(EAN) EAN,max(JMJ) JMJ " & _
                                             " from OtpremnicaS where ID =" & mIDOtpremnice & _
                                             " group by IDArtikla " & " order by IDArtikla", Nothing, True)

                ' A note with no header or no items is rolled back and skipped through the label
                ' rather than reported as an error.
                If tblOtpremnice.Rows.Count = 0 Or tblOtpremniceS.Rows.Count = 0 Then T.Rollback() : GoTo NemaPodataka
                ' IDENTITY_INSERT lets the composite key be stored as the ID. The header is
                ' written already closed (Zakljuceno=1), and its closing timestamps pair the
                ' document date with the current time.
                SqlString = "SET IDENTITY_INSERT MedjuSklG ON; " & _
                            "INSERT INTO MedjuSklG (ID, Otpremno, Dopremno, Godina, RBMedjuSkl, Datum, Ulaz, Napomena," & _
                            " Zakljuceno, Storno, VrstaSkladista, UserOrg, DatumOrg, Z, ExportZaklj, ExportStorno" & _
                            ",SmartCommStatus,UserZaklj,DatumZaklj,RealDatumZaklj) " & _
                            " VALUES (" & NewID & "," & Otpremno & "," & tblOtpremnice.Rows(0)("MTIsporuke") & "," & _
                            Datum.Year & "," & RBMedjuSklLast & ",'" & Format(Datum, "yyyy-MM-dd") & "',0," & _
                            "@Napomena,1,0,'T'," & _
                            "@UserName,'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "',0,0,0,0,@UserName,'" & Format(Datum, "yyyy-MM-dd ") & _
                            Format(Date.Now, "HH:mm:ss") & "','" & Format(Datum, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "'); " & _
                            "SET IDENTITY_INSERT MedjuSklG OFF "

                SqlComm.Parameters.Clear()
                SqlComm.Parameters.AddWithValue("@Napomena", tblOtpremnice.Rows(0)("Napomena").ToString())
                SqlComm.Parameters.AddWithValue("@UserName", gUserName & "")
                SqlComm.CommandText = SqlString
                SqlComm.ExecuteNonQuery()

                ' BrStavke is numbered 1, 2, 3… in IDArtikla order, following the sorted grouped
                ' rows.
                For i = 0 To tblOtpremniceS.Rows.Count - 1
                    VPC = 0 : VPCHRK = 0 : NC = 0 : Rabat = 0 : RabatIznos = 0
                    Marza = 0 : MarzaIznos = 0 : PDVID = 0 : PDVStopa = 0 : PDVIznos = 0
                    Ambalaza = 0 : MPC = 0
                    OtpremnicaDio_ZavisniTrosak = 0 : OtpremnicaDio_IznosRacuna = 0
                    OtpremnicaDio_VPC = 0

                    'cijene iz KalkulacijeS_Drzave za centrale bez PDV-a
                    tblPDV = SelectResultThread(" Select PoreziPDV_Drzave.PDVID,PoreziPDV_Drzave.Stopa from PoreziPDV_Drzave" & _
                                                " inner join Artikli_Drzave" & _
                                                " on PoreziPDV_Drzave.IDDrzave=Artikli_Drzave.IDDrzave and PoreziPDV_Drzave.PDVID=Artikli_Drzave.PDVID" & _
                                                " where Artikli_Drzave.IDArtikla=" & tblOtpremniceS.Rows(i)("IDArtikla") & _
                                                " and Artikli_Drzave.IDDrzave=" & mIDDrzave)
                    tblMPC = SelectResultThread(" Select MPC from KalkulacijeS_Drzave where KalkulacijeS_Drzave.ID in (Select TOP 1 KalkulacijeG.ID from KalkulacijeG inner join KalkulacijeS on Kalkulacijeg.ID=KalkulacijeS.ID" & _
                            " inner join MT on Kalkulacijeg.MT=MT.MT where KalkulacijeS.IDArtikla=" & tblOtpremniceS.Rows(i)("IDArtikla") & _
                            " and MT.Centrala=1" & _
                            " and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" & _
                            " order by KalkulacijeG.Datum desc)" & _
                            " and KalkulacijeS_Drzave.IDDrzave=" & mIDDrzave & _
                            " AND KalkulacijeS_Drzave.IDArtikla=" & tblOtpremniceS.Rows(i)("IDArtikla"))

                    OtpremnicaDio_ZavisniTrosak = mZavisniTrosak
                    OtpremnicaDio_IznosRacuna = mIznosRacuna / nudTecaj.Value
                    ' Note prices, rebates and packaging are divided by mTecajHRK, while the
                    ' invoice amount is divided by the form's nudTecaj value.
                    NC = tblOtpremniceS.Rows(i)("VPC") / mTecajHRK
                    Rabat = tblOtpremniceS.Rows(i)("Rabat")
                    RabatIznos = tblOtpremniceS.Rows(i)("RabatIznos") / mTecajHRK
                    ' If no country retail price or VAT row exists for the article, Rows(0)
                    ' throws, the current note is rolled back and the function returns False.
                    MPC = tblMPC.Rows(0)("MPC")
                    PDVStopa = tblPDV.Rows(0)("Stopa")
                    PDVID = tblPDV.Rows(0)("PDVID")
                    ' VAT is extracted from a gross price: MPC 125 at 25% gives 125 - 100 = 25.
                    PDVIznos = MPC - (MPC / (1 + PDVStopa / 100))
                    Ambalaza = tblOtpremniceS.Rows(i)("Ambalaza") / mTecajHRK
                    ' The dependent cost is shared in proportion to this line's net value against
                    ' the converted invoice amount. With cost 100, a net of 50 and an invoice of
                    ' 1000, the line gets 5, so VPC becomes 55.
                    OtpremnicaDio_VPC = OtpremnicaDio_ZavisniTrosak * (NC - RabatIznos) / OtpremnicaDio_IznosRacuna
                    VPC = NC - RabatIznos + OtpremnicaDio_VPC
                    VPCHRK = VPC * mTecajHRK

                    ' The margin is net retail minus VPC. With MPC 125, no packaging and 25% VAT,
                    ' MarzaIznos is 100 - 55 = 45 and Marza is about 81.82 percent.
                    MarzaIznos = (MPC - Ambalaza) / (1 + PDVStopa / 100) - VPC
                    Marza = MarzaIznos / VPC * 100


                    ' Decimals are turned to text and any comma is swapped for a period, so SQL
                    ' Server receives period-separated numbers whatever the current culture. VPC
                    ' is written both as NC and as VPCInterna.
                    SqlString = "INSERT INTO MedjuSklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, Marza," & _
                      " MarzaIznos, PDVID, PDVStopa, PDVIznos, Ambalaza, MPC, EAN, IDArtiklaUlaz, VPCInterna ) VALUES (" & _
                      NewID & "," & i + 1 & "," & tblOtpremniceS.Rows(i)("IDArtikla") & "," & _
                      Replace(tblOtpremniceS.Rows(i)("Kolicina"), ",", ".") & "," & _
                      Replace(VPC, ",", ".") & "," & _
                      Replace(Marza, ",", ".") & "," & _
                      Replace(MarzaIznos, ",", ".") & "," & _
                      PDVID & "," & Replace(PDVStopa, ",", ".") & "," & Replace(PDVIznos, ",", ".") & "," & _
                      Replace(Ambalaza, ",", ".") & "," & Replace(MPC, ",", ".") & ",@EAN," & _
                      tblOtpremniceS.Rows(i)("IDArtikla") & "," & _
                      Replace(VPC, ",", ".") & _
                      "); SET IDENTITY_INSERT MedjuSklG OFF"

                    SqlComm.Parameters.Clear()
                    SqlComm.Parameters.AddWithValue("@EAN", tblOtpremniceS.Rows(i)("EAN").ToString())
                    SqlComm.CommandText = SqlString
                    SqlComm.ExecuteNonQuery()
                Next
                Call poruka_radim(True, "", "")
                T.Commit()
                ' This runs only after the commit and on a different connection, so a failure here
                ' cannot undo the MSI just written.
                Call Spremi_Isporuke_Kreirani_Dokumenti(IDIsporuke, tblOtpremnice.Rows(0)("MTIsporuke"), "MSI", NewID)
NemaPodataka:
            Next

            Return True

        Catch ex As Exception
            Call poruka_radim(True, "", "")
            ' A committed or rolled-back transaction has no Connection, so the check rolls back
            ' only a note still in progress.
            If T IsNot Nothing AndAlso T.Connection IsNot Nothing Then T.Rollback()
            XtraMessageBox.Show(ml_string(4235, "GREŠKA PRI KREIRANJU MSI ZA DRUGE DRŽAVE") & vbCrLf & vbCrLf & ex.Message, ml_string(4206, "ISPORUKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
End Class
