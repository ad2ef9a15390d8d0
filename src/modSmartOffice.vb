' Holds shared application state as public module fields, plus a set of helpers. The helpers cover
' an RFID number converter with its binary/decimal routines, a one-off switch of sales-article VAT
' from 13% to 25%, small lookups for MT rows, units and document audit info, and a database
' version check that upgrades the schema and records the running application version. Queries go
' through SelectResult or SelectResultThread, and updates go through SqlCommand objects on the
' shared myConnection, so that connection must be open before the update routines run.
' ProvjeriVerziju drives the version check and calls SpremiVerziju only when the stored
' application version is older than the running one.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports SmartOffice.modCommon
Imports DevExpress.Data
Imports DevExpress.Printing.Core
Imports System.Data.OracleClient

Partial Module modSmartOffice

    Public myServerName As String
    Public myDBName As String
    Public myUserName As String
    Public myPwd As String

    '--GLOBAL VARIABLES
    Public gUserName As String
    Public gUserID As Long

    '-- INICIJALIZACIJA
    Public LoadForme As Boolean
    ''' <summary>
    ''' Read once at module initialisation from the running assembly's name.
    ''' </summary>
    Public myEXEname As String = My.Application.Info.AssemblyName

    Public gJezik As Integer = 0  '0 HR, 1 ENG, 2 DEU, 3 ITA

    '-- RESULT DATATABLES
    Public SelectResultDT As DataTable = Nothing

    '-- PODACI O KORISNIKU
    Public mNazivKorisnika As String
    Public mAdresaKorisnika As String
    Public mTelefon As String
    Public mFax As String
    Public mZiro As String
    Public mMB As String
    Public mOIB As String
    Public mMjestoKorisnika As String
    Public mKucniBrojKorisnika As String
    Public OvaBaza As clsOvaBaza
    Public ZadnjiDanLicence As Boolean = False
    Public mSmartOfficeTalvenor As String = "C:\Smart"
    Public mSmartOfficeTalvenor_Def As String = "C:\Smart"
    ''' <summary>
    ''' Shared by every SqlCommand created in this module; it is created unopened, so it must be
    ''' opened elsewhere before provjeriPDV25, ProvjeriVerziju or SpremiVerziju run.
    ''' </summary>
    Public myConnection As New SqlConnection

    Public IDAktivneKonekcije As Integer
    Public IDlicence As Integer


    Public gAdmin As Boolean = False
    Public gUserEmail As String = ""
    Public devexpress_toolbar As Boolean

    Public mUdioJMJTRGPrimka As Boolean = False

    Public mSUSPDV As Integer = 1
    Public mR12 As Integer = 1
    Public Prije_01072013 As Boolean = True

    Public mDrzava As Integer = 0

    Public mIban As String = ""
    Public mSwift As String = ""

    Public mIban2 As String = ""
    Public mSwift2 As String = ""

    Public mIban3 As String = ""
    Public mSwift3 As String = ""

    Public mVrstaNC As Integer = 1

    Public mStanjeArtikala As Integer = 1


    Public mPovezivanjePoduzeca As Boolean = False
    Public mAzurirajMaticneDrugeDrzave As Boolean = False

    '-- LIJEPLJENJE DEVIZNOG VIRMANA
    Public mDevizniRac_Devize As Boolean = False
    Public mEori As String = ""

    '-- SLANJE MAILA
    Public mEmailAdresa As String = ""
    Public mSMTPServerPORT As Integer = 587

    Public mVIIMPORT As New Dictionary(Of String, clsVanjskiInterface)
    Public mVIEXPORT As New Dictionary(Of String, clsVanjskiInterface)


    Public DictPostavkeRadaMT As New Dictionary(Of Long, clsPostavkeRadaMT)

    Public mUpdateDB As Boolean = False
    Public nudSpremanje As Boolean = False

    '************** ORACLE
    Public SelectResultDTORA As DataTable = Nothing
    Public mORAConnectionString As String = ""
    ''' <summary>
    ''' The connection string is copied when the module initialises, while mORAConnectionString is
    ''' still empty, so assigning mORAConnectionString later does not change this connection unless
    ''' its ConnectionString is set again.
    ''' </summary>
    Public mORAConnection As New OracleConnection(mORAConnectionString)
    Public mORAconn As String = "C:\Smart\Conn.ora"

    '************** SLUZBENI COMMERCIAL I R-e LOYALTY CARDS
    Public mSmartLoySRV As Boolean = False
    Public mSmartCommSRV As Boolean = False

    Public mTransaction As SqlTransaction = Nothing


    ''' <summary>
    ''' Reduces a card number to its low 16 bits when the RFIDCitac registry setting is 6 (decimal
    ''' input) or 7 (hexadecimal input); any other setting returns the text unchanged. Example for
    ''' 7: "1A2B3C" is 1715004, whose low 16 bits are 0x2B3C, giving "11068"; for 6, "70000" gives
    ''' 70000 - 65536 = 4464.
    ''' </summary>
    Public Function RFIDConvert(ByVal mTekst As String) As String
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") <> "6" And GetSetting("Bratenex", "OM", "RFIDCitac", "0") <> "7" Then Return mTekst

        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "7" Then
            ' Val on a hex literal treats values above 0x7FFFFFFF as negative, so adding 2^32
            ' restores the unsigned 32-bit value before the bit conversion.
            Dim mHex As Double = Val("&H" & mTekst)
            If mHex < 0 Then mHex += 4294967296.0
            mTekst = mHex
        End If

        mTekst = DecimalToBinary(mTekst)
        ' Padding guarantees at least 16 digits, so the Mid below can always take the rightmost 16
        ' bits; an input of 0 yields sixteen zeros and returns 0.
        mTekst = mTekst.PadLeft(16, "0")

        mTekst = Mid(mTekst, Len(mTekst) - 15, 16)

        mTekst = BinaryToDecimal(mTekst)

        Return mTekst

    End Function

    ''' <summary>
    ''' Builds the binary digits by repeated Mod 2 and integer division, collecting the least
    ''' significant bit first, then reverses the result; the untyped parameter lets numeric strings
    ''' be used through late-bound conversion, and any input of 0 or less returns an empty string.
    ''' </summary>
    Function DecimalToBinary(ByVal input) As String
        Dim returnValue As String = ""
        While (input > 0)
            returnValue = returnValue & (input Mod 2)
            input \= 2
        End While
        Return StrReverse(returnValue)
    End Function

    ''' <summary>
    ''' Walks the characters from right to left and doubles the place value each step; only
    ''' characters equal to 1 add their place value, so "101" gives 1 + 4 = 5.
    ''' </summary>
    Function BinaryToDecimal(ByVal input As String) As Integer
        Dim returnValue As Integer = 0
        Dim multipleValue As Integer = 1
        Dim i As Integer = 0
        Dim inputArray() As Char = input.ToCharArray
        For i = (inputArray.Length - 1) To 0 Step -1
            Dim k As Integer = Val(inputArray(i))
            If k = 1 Then returnValue += (k * multipleValue)
            multipleValue *= 2
        Next
        Return returnValue
    End Function


    ''' <summary>
    ''' Runs only when the Drzava registry setting is not "0". Declining the prompt forces the user
    ''' to type the exact confirmation phrase before the sub exits without changes. A missing 25%
    ''' rate, or any update error, terminates the whole application with End.
    ''' </summary>
    Public Sub provjeriPDV25_01_01_2017()
        'Sub za mikro pdv prelaz 13 na 25
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            Exit Sub
        End If
        ' The join can return the same tax ID once per article, and only the ID in the first row
        ' is replaced below.
        Dim pX As DataTable = SelectResult("select PoreziPDV.ID from Artikli inner join PoreziPDV on artikli.Porez = porezipdv.ID where Artikli.Vrsta <> 1 and porezipdv.Stopa = 13", Nothing, True)
        If pX.Rows.Count > 0 Then
            'ako ima artikala blisko stopi 13 umisto 25
            If moj_msgbox("POREZNA STOPA PRODAJNIH ARTIKALA KOJI SU IMALI STOPU 13% PROMIJENIT ĆE SE U STOPU 25 %" & vbLf & vbLf & "Želite li promijeniti porezne stope ?", "O P R E Z ! ! ! ", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = MsgBoxResult.No Then
                Dim myPitanje As String
                Do
                    ' Repeats until the exact text is typed; cancelling the box returns an empty
                    ' string, so the loop keeps asking.
                    myPitanje = InputBox("Upišite 'NE ŽELIM PROMJENU STOPE' ako ste sigurni da ne želite promjenu porezne stope", "OPREZ !!!")


                Loop Until myPitanje = "NE ŽELIM PROMJENU STOPE"
                Exit Sub

            End If

            Dim myCMD As New SqlCommand("", myConnection)
            Dim pPDV25 As DataTable = SelectResult("select ID from PoreziPDV where Stopa=25", Nothing, True)
            If pPDV25.Rows.Count = 0 Then
                moj_msgbox("NIJE DEFINIRANA POREZNA STOPA OD 25%" & vbLf & vbLf & "U MATIČNIM PODACIMA PRVO MORATE DEFINIRATI POREZNU STOPU 25%!" & vbLf & "Kasa će se ugasiti", "GREŠKA", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End
            Else
                Try
                    'Prodajni artikli
                    myCMD.CommandText = "UPDATE ARTIKLI Set Porez=" & pPDV25.Rows(0).Item("ID") & ", Porez2=" & pPDV25.Rows(0).Item("ID") & " where Vrsta <> 1 and Porez=" & pX.Rows(0).Item("ID")
                    myCMD.ExecuteNonQuery()
                    ' A second statement is needed because Porez2 can hold the 13% rate on
                    ' articles whose Porez has already changed or never had it; both columns are
                    ' set to the 25% ID in each statement.
                    myCMD.CommandText = "UPDATE ARTIKLI Set Porez=" & pPDV25.Rows(0).Item("ID") & ", Porez2=" & pPDV25.Rows(0).Item("ID") & " where Vrsta <> 1 and Porez2=" & pX.Rows(0).Item("ID")
                    myCMD.ExecuteNonQuery()
                    ' Repeats the check without the Vrsta filter, so any remaining 13% articles,
                    ' which can only be of Vrsta 1 after the updates above, trigger the warning
                    ' about services.
                    pX = SelectResult("select PoreziPDV.ID from Artikli inner join PoreziPDV on artikli.Porez = porezipdv.ID where porezipdv.Stopa = 13", Nothing, True)
                    If pX.Rows.Count > 0 Then
                        moj_msgbox("U BAZI JOŠ POSTOJE ODREĐENE USLUGE S POREZNOM STOPOM 13% !!!. " & vbLf & "OSTALI ARTIKLI SU USPJEŠNO AŽURIRANI" & vbLf & vbLf & "PRIJE RADA, PROVJERITE PODATKE !!!", "PROMJENA PDV NA 25%", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Else
                        moj_msgbox("POREZNE STOPE USPJEŠNO PROMJENJENE !!!", "PROMJENA PDV NA 25%", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    End If

                Catch ex As Exception
                    moj_msgbox("GREŠKA PRI PROMJENE POREZNE STOPE !!!" & vbLf & vbLf & ex.Message, "GREŠKA !!!", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    End
                End Try

            End If
        End If
    End Sub

    Public Function my_mt() As DataTable
        ' Returns the distinct MT codes and names linked to the current user through MTOper. When
        ' gUserID is 99999999 the OR condition is true for every row, so every MT that has any
        ' MTOper link is listed.
        Return SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
    End Function

    ''' <summary>
    ''' Returns the unit name for an article ID, or an empty string when the article or its unit is
    ''' not found.
    ''' </summary>
    Public Function daj_jmj_artikla(ByVal idartikla As Long) As String
        Dim tdt As DataTable = SelectResult("select NazivJMJ from Artikli inner join JMJ on Artikli.jmj=JMJ.idjmj where Artikli.id=" & idartikla, Nothing, True)
        If tdt.Rows.Count = 0 Then
            Return ""
        Else
            Return tdt.Rows(0).Item("NazivJMJ")
        End If
    End Function


    ''' <summary>
    ''' Converts a string of 0 and 1 characters to its decimal value by adding 2^(position from the
    ''' right) for each 1; "101" gives 5. Any other character jumps to the error handler, which
    ''' returns an empty string.
    ''' </summary>
    Function BinToDec(ByVal BinNum As String) As String
        Dim I As Integer
        Dim J As Long
        On Error GoTo BinToDec_Error
        For I = Len(BinNum) To 1 Step -1
            If Asc(Mid$(BinNum, I, 1)) < 48 Or Asc(Mid$(BinNum, I, 1)) > 49 Then
                J = ""
                Err.Raise(1002, "BinToDec", "Invalid Input")
            End If

            If Mid$(BinNum, I, 1) And 1 Then
                J = J + 2 ^ (Len(BinNum) - I)
            End If
        Next I

        BinToDec = J
        Exit Function

BinToDec_Error:
        BinToDec = ""
        Exit Function

    End Function

    ''' <summary>
    ''' Rejects any non-digit character by returning an empty string, then tests successive powers
    ''' of two against the value and prepends one digit per bit. For "5": bit 1 set gives "1", bit 2
    ''' clear gives "01", bit 4 set gives "101", and the loop stops at 8 &gt; 5. Both "0" and ""
    ''' return "0".
    ''' </summary>
    Function DecToBin(ByVal DecNum As String) As String
        Dim I As Integer
        Dim J As Long
        DecToBin = ""

        On Error GoTo DecToBin_Error
        For I = 1 To Len(DecNum)
            If Asc(Mid$(DecNum, I, 1)) < 48 Or Asc(Mid$(DecNum, I, 1)) > 57 Then
                DecToBin = ""
                Err.Raise(1010, "DecToBin", "Invalid Input")
            End If
        Next I

        I = 0
        J = Val(DecNum)
        Do
            If J And 2 ^ I Then
                DecToBin = "1" & DecToBin
            Else
                DecToBin = "0" & DecToBin
            End If
            I = I + 1
        Loop Until 2 ^ I > J

        Exit Function

DecToBin_Error:
        DecToBin = ""
        Exit Function
    End Function


    ''' <summary>
    ''' The table name is concatenated into the query, so it must be a document table with the audit
    ''' columns listed. When no row matches, no form is shown.
    ''' </summary>
    Sub INFOdokumenta(ByVal NazivTablice As String, ByVal IDDok As Long)
        Dim myDT As DataTable = SelectResult("Select UserOrg, DatumOrg, UserZaklj, DatumZaklj, UserLast, DatumLast, UserStorno, DatumStorno from " & NazivTablice & " where ID = " & IDDok, Nothing, True)

        If myDT.Rows.Count > 0 Then
            'info 
            frmInfoDokumenta.lblUserOrg.Text = "" & myDT.Rows(0).Item("UserOrg")
            ' Dates whose year is 1900 or earlier leave the label unchanged, so placeholder dates
            ' are not displayed; the "" & prefix on user fields turns DBNull into an empty string.
            If Year(myDT.Rows(0).Item("datumOrg")) > 1900 Then frmInfoDokumenta.lblDatumOrg.Text = Format(myDT.Rows(0).Item("datumOrg"), "dd.MM.yyyy HH:mm:ss")

            frmInfoDokumenta.lblUserLast.Text = "" & myDT.Rows(0).Item("Userlast")
            If Year(myDT.Rows(0).Item("datumlast")) > 1900 Then frmInfoDokumenta.lblDatumLast.Text = Format(myDT.Rows(0).Item("datumLast"), "dd.MM.yyyy HH:mm:ss")

            frmInfoDokumenta.lblUserZaklj.Text = "" & myDT.Rows(0).Item("Userzaklj")
            If Year(myDT.Rows(0).Item("datumZaklj")) > 1900 Then frmInfoDokumenta.lblDatumZaklj.Text = Format(myDT.Rows(0).Item("datumZaklj"), "dd.MM.yyyy HH:mm:ss")

            frmInfoDokumenta.lblUserStorno.Text = "" & myDT.Rows(0).Item("UserStorno")
            If Year(myDT.Rows(0).Item("datumStorno")) > 1900 Then frmInfoDokumenta.lblDatumStorno.Text = Format(myDT.Rows(0).Item("datumStorno"), "dd.MM.yyyy HH:mm:ss")

            frmInfoDokumenta.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Returns Nothing both for an empty GlavnaDB table and after an error, which is reported in a
    ''' message box, so callers must test for Nothing before using rows.
    ''' </summary>
    Public Function GET_GlavnaBaza() As DataTable
        Dim myDT As DataTable = Nothing
        Try
            myDT = SelectResultThread("Select * from GlavnaDB")
            If myDT.Rows.Count = 0 Then
                Return Nothing
            Else
                Return myDT
            End If

        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(6090, "GREŠKA PRI PROVJERI PODATAKA GLAVNE BAZE.") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(6091, "PROVJERA GLAVNEDB"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the MTDozvole rows for the given MT, or Nothing when there are none; errors are
    ''' swallowed silently and also produce Nothing.
    ''' </summary>
    Public Function ProvjeriMTDozvole(ByVal mMT As Long) As DataTable

        Dim myDT As DataTable = Nothing
        Try

            myDT = SelectResultThread("Select * from MTDozvole where MT=" & mMT)
            If myDT.Rows.Count = 0 Then
                Return Nothing
            Else
                Return myDT
            End If

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    Public Sub ProvjeriVerziju(ByVal mServerVer, ByVal mBazaVer)


        Dim ServerMajor As Integer = 0
        Dim ServerMinor As Integer = 0
        Dim ServerBuild As Integer = 0


        ' Adds the DB column with default 0 when it is missing, so the DB comparison below works
        ' on older schemas.
        Dim myCMD As New SqlCommand("if not exists (select column_name from INFORMATION_SCHEMA.columns where TABLE_NAME = 'SmartVerzije' AND COLUMN_NAME = 'DB' )  ALTER TABLE [SmartVerzije] add DB INT not null DEFAULT 0", myConnection)
        myCMD.ExecuteNonQuery()

        Dim mStringa(2) As String
        Dim mydt As DataTable = Nothing
        mydt = modSmartOffice.SelectResult("Select * from SmartVerzije", Nothing, True)
        If mydt.Rows.Count > 0 Then
            ' SO is stored as "major.minor.build"; an empty value is treated as 0.0.0, which
            ' always counts as older than the running application.
            mStringa = Split(mydt.Rows(0).Item("SO"), ".")
            If mStringa(0) = "" Then
                ServerMajor = 0
                ServerMinor = 0
                ServerBuild = 0

            Else
                ServerMajor = mStringa(0)
                ServerMinor = mStringa(1)
                ServerBuild = mStringa(2)
            End If 'If mStringa(0) = "" Then

        End If 'If mydt.Rows.Count > 0 Then


        ' The schema is upgraded when SmartVerzije has no row or the row's DB value is below
        ' db_version; OrElse keeps the column from being read when there are no rows.
        If mydt.Rows.Count = 0 OrElse db_version > mydt.Rows(0).Item("DB") Then
            poruka_radim(False, "Molim pričekajte...", "Ažuriram bazu podataka")

            UpdateBaze(False, Nothing)
            UpdateBazeAccess()

            poruka_radim(True, "", "")
        End If

        ' And binds tighter than Or, so this is a part-by-part comparison: stored 3.4.10 against
        ' application 3.5.0 matches on equal major and smaller minor, while 3.5.0 against 3.5.0
        ' matches nothing.
        If ServerMajor < My.Application.Info.Version.Major Or _
            ServerMajor = My.Application.Info.Version.Major And ServerMinor < My.Application.Info.Version.Minor Or _
            ServerMajor = My.Application.Info.Version.Major And ServerMinor = My.Application.Info.Version.Minor And ServerBuild < My.Application.Info.Version.Build Then

            poruka_radim(False, "Molim pričekajte...", "Ažuriram opcije operatera")

            OpcijeSOSP(Nothing)
            SpremiVerziju(mServerVer, mBazaVer)

            poruka_radim(True, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Writes the running application version into SmartVerzije.SO and also into the registry,
    ''' under a key made from "LastVer" plus both parameters joined together.
    ''' </summary>
    Public Sub SpremiVerziju(ByVal mServerVer, ByVal mBazaVer)


        Dim sSQL As String = ""
        Dim myAzir As New SqlCommand("", myConnection)
        ' A timeout of 0 lets the command run without a time limit.
        myAzir.CommandTimeout = 0

        Try

            Dim mydt As DataTable = Nothing

            Try

                mydt = modSmartOffice.SelectResult("Select * from SmartVerzije", Nothing, True)
                If mydt.Rows.Count > 0 Then
                    ' The UPDATE has no WHERE clause, so SO is overwritten on every row of the
                    ' table.
                    sSQL = "UPDATE SmartVerzije SET SO = '" & (My.Application.Info.Version.Major) & "." & (My.Application.Info.Version.Minor) & "." & (My.Application.Info.Version.Build)
                    sSQL = (sSQL) & "'"
                    myAzir.CommandText = sSQL
                    myAzir.ExecuteNonQuery()
                Else
                    ' With no existing row, one row is inserted, with empty SP, SC and SR values.
                    sSQL = "INSERT INTO SmartVerzije ( SO,SP,SC,SR ) Values ('" & (My.Application.Info.Version.Major) & "." & (My.Application.Info.Version.Minor) & "." & (My.Application.Info.Version.Build)
                    sSQL = sSQL & "','','','')"
                    myAzir.CommandText = sSQL
                    myAzir.ExecuteNonQuery()

                End If

            Catch ex As Exception
                XtraMessageBox.Show((MLString.ml_string(6092, "GREŠKA PRI AŽURIRANJU SmartVerzije !")), MLString.ml_string(6093, "UPDATE BAZE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The registry value is saved even when the database write above failed; only failures
            ' here are swallowed by the outer Catch.
            SaveSetting(My.Application.Info.AssemblyName, "Temp", ("LastVer" & ((mServerVer) & (mBazaVer)).ToString), (My.Application.Info.Version.Major) & "." & (My.Application.Info.Version.Minor) & "." & (My.Application.Info.Version.Build))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the highest Z for the given MT, Kasa and year. MAX always returns one row, holding
    ''' NULL when nothing matches, and that NULL becomes 0, so the first Z of a year is found as 0.
    ''' </summary>
    Public Function Zadnji_ZE(ByVal myMT As Integer, ByVal myBrBrivovik As Integer, ByVal myGodina As Integer) As Long
        Dim dtk As DataTable = SelectResult("SELECT MAX(Z) AS Max FROM MprGlava  WHERE MT = " & myMT & " AND Kasa = " & myBrBrivovik & " and godina=" & myGodina, Nothing, True)
        If IsDBNull(dtk.Rows(0).Item("Max")) Then
            Zadnji_ZE = 0
        Else
            Zadnji_ZE = dtk.Rows(0).Item("Max")
        End If
        Return Zadnji_ZE
    End Function

End Module
